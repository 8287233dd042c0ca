using System;
using System.IO;
using SLPCommon;
using Xunit;

[assembly: CollectionBehavior(DisableTestParallelization = true)]

static class Tmp
{
    /// <summary>A fresh folder ending in a separator.</summary>
    public static string Dir()
    {
        string d = Path.Combine(Path.GetTempPath(), "slpc-" + Guid.NewGuid().ToString("N")) + Path.DirectorySeparatorChar;
        Directory.CreateDirectory(d);
        return d;
    }
}

public class PrefTests
{
    [Fact]
    public void LoadsPrefAndCustomPrefFromAppFolder()
    {
        string dir = Tmp.Dir();
        File.WriteAllLines(dir + "SLPXI.pref", new[] { "adminCode=1234", "levFH=2", "language=Korean", "logDeleteLast=240131083000", "unknownIDTest=9" });
        File.WriteAllLines(dir + "SLPXI.custom.pref", new[] { "adminCode=99" });
        var p = new ccPrefSLPXi(dir);
        Assert.Equal(("1234", "2", true, new DateTime(2024, 1, 31, 8, 30, 0), "6"), (p.adminCode, p.levFH, p.isLanguageAsian, p.logDeleteLast, p.unknownIDTest));
        Assert.Equal("99", new ccPrefSLPXi(dir, false).adminCode);
    }

    [Fact]
    public void SaveAndSaveCustomWriteFilesThatLoadBack()
    {
        string dir = Tmp.Dir();
        var p = new ccPrefSLPXi(dir);
        p.adminCode = "55"; p.footPlate = false; p.logDeleteLast = new DateTime(2025, 2, 3, 4, 5, 6);
        p.save();
        var q = new ccPrefSLPXi(dir);
        Assert.Equal(("55", false, "1", p.logDeleteLast), (q.adminCode, q.footPlate, q.noLoginTest, q.logDeleteLast));
        p.adminCode = "66";
        p.saveCustom();
        Assert.Equal(("66", "55"), (new ccPrefSLPXi(dir, false).adminCode, new ccPrefSLPXi(dir).adminCode));
    }

    [Fact]
    public void ParseAndHostString()
    {
        var p = new ccPrefSLPXi();
        p.parse("adminCode=7|operationMode=TimeClock|imageScan=BarCode|noLoginTest=4|barcode=true|netPort=1000|junk|xiVer=a=b");
        Assert.Equal(("7", ccPrefSLPXi.operationModeType.TimeClock, ccPrefSLPXi.imageScanType.BarCode, "4", false, "1000", "a"),
            (p.adminCode, p.operationMode, p.imageScan, p.noLoginTest, p.barcode, p.netPort, p.xiVer));
        // Without a foot plate both test counts are forced to "1".
        p.parse("footPlate=False|noLoginTest=4|unknownIDTest=3");
        Assert.Equal(("1", "1"), (p.noLoginTest, p.unknownIDTest));
        Assert.DoesNotContain("netPort=", p.hostString(false));
        Assert.Contains("|netPort=1000|", p.hostString(true));
        p.logDeleteLast = new DateTime(2024, 1, 31, 8, 30, 0);
        var q = new ccPrefSLPXi();
        q.parse(p.hostString(true));
        Assert.Equal((p.hostString(true), p.logDeleteLast), (q.hostString(true), q.logDeleteLast));
    }

    [Fact]
    public void UpdateXiAndItsReply()
    {
        var p = new ccPrefSLPXi();
        Assert.Equal("U0111301310500", p.updateXi);
        p.updateXiSet("U1023502415311");
        Assert.Equal(("1", "0", "2", "3", 5, 2, 4, 15, "3", true, false),
            (p.levWH, p.levWL, p.levFH, p.levFL, p.timerLed, p.timerRelay, p.volBuz, p.timerTest, p.noLoginTest, p.altTestMode, p.footPlate));
        Assert.Equal("U1023502415311", p.updateXi);
        p.updateXiSet("U0000");
        Assert.Equal("U1023502415311", p.updateXi);
    }

    [Fact]
    public void LevelLabels()
    {
        var p = new ccPrefSLPXi();
        string labels(string fh) { p.levFH = fh; return p.levFHOhm; }
        Assert.Equal(new[] { "10 MΩ", "35 MΩ", "100 MΩ", "1 GΩ", "" }, new[] { labels("0"), labels("1"), labels("2"), labels("3"), labels("9") });
        p.levFL = "0"; p.levWH = "0"; p.levWL = "0";
        Assert.Equal(("100 KΩ", "10 MΩ", "100 KΩ"), (p.levFLOhm, p.levWHOhm, p.levWLOhm));
        p.levFL = "1"; p.levWH = ""; p.levWL = "2";
        Assert.Equal(("750 KΩ", "35 MΩ", "750 KΩ"), (p.levFLOhm, p.levWHOhm, p.levWLOhm));
    }

    [Fact]
    public void LogString()
    {
        var p = new ccPrefSLPXi { hlpW1 = "P", hlpW2 = "F", hlpL = "L", hlpR = "R", ohmW1 = " 1M ", ohmW2 = "2M ", ohmL = " 3M", ohmR = "4M", raw = "RAW", tempLast = "71", rhLast = "40" };
        Assert.Equal("P,F,L,R,1M,2M,3M,4M,0,1,1,1,RAW,71,40", p.logString);
    }
}

public class IPListPingTests
{
    [Fact]
    public void IPListEditsAndSaves()
    {
        var g = new ccGlobal { appPath = Tmp.Dir() };
        var l = new ccIPList(ref g, true);
        l.add("10.0.0.2", true); l.add("10.0.0.1", false); l.add("10.0.0.2", false);
        Assert.Equal((2, 1), (l.count, l.countSelected));
        l.set("10.0.0.2", false);
        Assert.Equal(new[] { "10.0.0.1", "10.0.0.2" }, l.ips.ToArray());
        Assert.Equal(0, l.countSelected);
        l.add("10.0.0.3", true); l.add("10.0.0.4", true);
        l.delSelected();
        l.del("10.0.0.1");
        l.add("10.0.0.0", true);
        Assert.True(l.save());
        Assert.Equal("10.0.0.2,False\r\n10.0.0.0,True\r\n", File.ReadAllText(g.appPath + "ips.pref"));
        var r = new ccIPList(ref g, true);
        Assert.Equal(new[] { "10.0.0.0", "10.0.0.2" }, r.ips.ToArray());
        Assert.Equal(new[] { true, false }, r.selected.ToArray());
        r.clear();
        Assert.Equal((0, 0), (r.count, r.countSelected));
    }

    [Fact]
    public void IPListLineWithoutCommaLoadsUnselected()
    {
        var g = new ccGlobal { appPath = Tmp.Dir() };
        File.WriteAllLines(g.appPath + "ips.pref", new[] { "10.0.0.1,True", "10.0.0.2", "10.0.0.3,True" });
        var l = new ccIPList(ref g, true);
        Assert.Equal(new[] { true, false, true }, l.selected.ToArray());
        Assert.Equal(2, l.countSelected);
    }

    [Fact]
    public void IPListSortKeepsEachFlagWithItsAddress()
    {
        var g = new ccGlobal();
        var l = new ccIPList(ref g, false);
        l.add("10.0.0.3", true); l.add("10.0.0.2", false); l.add("10.0.0.1", true);
        l.sort();
        Assert.Equal(new[] { "10.0.0.1", "10.0.0.2", "10.0.0.3" }, l.ips.ToArray());
        Assert.Equal(new[] { true, false, true }, l.selected.ToArray());
    }

    [Fact]
    public void PingLoopback()
    {
        var p = new ccPing("127.0.0.1");
        Assert.True(p.pingable, p.dataLines);
        Assert.Equal(("127.0.0.1", "Success"), (p.address, p.status));
        Assert.EndsWith(" ms", p.roundTripTime);
        Assert.Equal("Success, Round Trip Time=" + p.roundTripTime, p.dataLine);
    }
}
