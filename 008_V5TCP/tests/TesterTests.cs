using System;
using System.Diagnostics;
using System.IO;
using System.Threading;
using Xunit;
using L = V5TCP.V5TCP;

[assembly: CollectionBehavior(DisableTestParallelization = true)]

/// <summary>The tester stand-in on loopback: testers 00 and 01 on 127.0.0.8:2101 (the port copen uses),
/// the access-control server on 127.0.0.8:908, and a serial line (pseudo-terminal) in the temp folder.
/// 127.0.0.8 keeps these ports apart from a stand-in someone runs on 127.0.0.1.</summary>
public class Tester : IDisposable
{
    public const string Ip = "127.0.0.8";
    public readonly Smartlog.Bus Bus = new Smartlog.Bus(new[] { 0, 1 });
    public readonly string Pty = Path.Combine(Path.GetTempPath(), "ttySL-v5tcp-" + Process.GetCurrentProcess().Id);
    public Tester()
    {
        Bus.ListenTcp(Ip, 2101);
        Bus.ListenAcServer(Ip, 908);
        Bus.OpenPty(Pty);
    }
    public void Dispose() => Bus.Dispose();
}

[CollectionDefinition("tester")] public class TesterCollection : ICollectionFixture<Tester> { }

[Collection("tester")]
public class TesterTests
{
    const string Esc = "\x1b", Cr = "\r";
    readonly Tester tester;
    public TesterTests(Tester t) { tester = t; }

    static string Ask(string command)
    {
        Assert.True(L.csend(Esc + command + Cr), L.cerror());
        return L.crec(2000);
    }
    static void Select(string node) { L.csend(Esc + "S" + node); Thread.Sleep(200); }

    [Fact]
    public void CopenCsendCrecTalkToTheTesterOverTcp()
    {
        Assert.True(L.copen(Tester.Ip), L.cerror());
        Select("00");
        Assert.Equal("4711", Ask("WN4711"));
        Assert.Equal("4711", Ask("WN?"));
        Assert.Equal("4711", tester.Bus.Nodes[0].IdMin);
        Assert.StartsWith("iprec|bytes=", L.cerror());
        L.cclose();
    }

    [Fact]
    public void CrecGivesNothingWhenNoTesterAnswersAndCerrorSaysSo()
    {
        Assert.True(L.copen(Tester.Ip));
        Assert.Equal("", Ask("G"));                    // no tester selected yet
        Assert.Equal("0 bytes received", L.cerror());
        L.cclose();
    }

    [Fact]
    public void CcloseEndsTheConnectionAndCerrorTellsWhySendFails()
    {
        Assert.True(L.copen(Tester.Ip));
        Assert.True(L.cclose());
        Assert.False(L.csend(Esc + "G" + Cr));
        Assert.Equal("ipSend|NOT Connected", L.cerror());
    }

    [Fact]
    public void CopenFailsWhereNothingListens()
    {
        Assert.False(L.copen("127.0.0.9"));                               // no tester on 127.0.0.9:2101
        Assert.False(L.copen(Path.Combine(Path.GetTempPath(), "no-such-tty")));
        Assert.NotEqual("", L.cerror());
    }

    [Fact]
    public void AcservercloseMakesTheServerDropItsTesterConnections()
    {
        Assert.True(L.copen(Tester.Ip));
        int before = tester.Bus.CloseRequests;
        Assert.True(L.acserverclose(Tester.Ip));
        for (int i = 0; i < 50 && tester.Bus.CloseRequests == before; i++) Thread.Sleep(100);
        Assert.Equal(before + 1, tester.Bus.CloseRequests);
        Select("00");
        L.csend(Esc + "G" + Cr);
        Assert.Equal("", L.crec(1000));
        L.cclose();
    }

    /// <summary>Serial copen (9600 7O2) on the stand-in's pseudo-terminal: Mono's SerialPort opens a pty only with
    /// stubs/ttyshim.c preloaded (stubs/Smartlog/ttyshim.targets does that for this test host).</summary>
    [Fact]
    public void CopenOpensASerialPortByName()
    {
        Assert.True(L.copen(tester.Pty), L.cerror());
        Select("01");
        Assert.Equal(tester.Bus.Nodes[1].SerialNumber, Ask("G"));
        Assert.Equal("13 bytes rec|port=" + tester.Pty + "|timeout=2000", L.cerror());
        L.cclose();
    }

    [Fact]
    public void CcloseClosesASerialSessionAfterATcpOne()
    {
        Assert.False(L.copen("127.0.0.9"));
        Assert.True(L.copen(tester.Pty), L.cerror());
        Assert.True(L.cclose());
        Assert.False(L.csend(Esc + "G" + Cr));
    }
}
