using System;
using System.IO;
using SLPCommon;
using SL_Pro_AC;
using Xunit;

/// <summary>DSNs "nortarel.mdb" and "T5" on SQLite files in one temp folder, for the whole run.</summary>
public class OdbcFixture
{
    public OdbcFixture()
    {
        LocalOdbc.Setup(Tmp.Dir(), Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "schema.sql"));
    }
}

public class ExportTests : IClassFixture<OdbcFixture>
{
    ccGlobal g = new ccGlobal();
    cPref p = new cPref { T5dsn = "T5" };

    public ExportTests(OdbcFixture f)
    {
        LocalOdbc.Exec("nortarel.mdb", "delete from dl_user");
        LocalOdbc.Exec("nortarel.mdb", "delete from dl_machine");
        LocalOdbc.Exec("T5", "delete from esd_status");
        LocalOdbc.Exec("nortarel.mdb", "insert into dl_user values (?, ?, ?, ?, ?, ?, ?, ?, ?, ?)", "E1001", "1001", "Ann", "Lee", "M", "0830", "Assembly", "Day", "G1", "G2");
        LocalOdbc.Exec("nortarel.mdb", "insert into dl_machine values (?, ?)", "127.0.0.1", "Line 1");
        g.appPathTxAccessControl = Tmp.Dir();
    }

    string tx(string pFields)
    {
        string f = g.appPathTxAccessControl + "AC_" + Guid.NewGuid().ToString("N") + ".txt";
        File.WriteAllText(f, "AC|240131070000|1001|" + pFields);
        return Path.GetFileName(f);
    }

    string export()
    {
        new cTEAM5DB(ref g, ref p).export();
        return LocalOdbc.Row("T5", "select * from esd_status");
    }

    [Fact]
    public void ExportWritesStatusRowAndMovesFileToHold()
    {
        LocalOdbc.Exec("T5", "insert into esd_status (esd_iduser, esd_status) values (?, ?)", "E1001", "F");
        p.T5col = "tdt,tid,ln,fn,mn,de,sh,g1,g2,locid,locname";
        string f = tx(V5TCP.V5TCP.enc("dt=240131070000,id2=1001,ip=127.0.0.1,overall=Pass,type=ESD"));
        string row = export();
        Assert.Equal("esd_iduser=E1001\nesd_status=P\nesd_dtexpire=" + new DateTime(2024, 1, 31, 15, 30, 0) + "\nesd_dtlasttest=" + new DateTime(2024, 1, 31, 7, 0, 0) +
            "\nesd_idtest=1001\nesd_namel=Lee\nesd_namef=Ann\nesd_namem=M\nesd_dept=Assembly\nesd_shift=Day\nesd_group1=G1\nesd_group2=G2\nesd_locid=127.0.0.1\nesd_locname=Line 1\n", row);
        Assert.Equal("n=1\n", LocalOdbc.Row("T5", "select count(*) as n from esd_status"));
        Assert.False(File.Exists(g.appPathTxAccessControl + f));
        Assert.True(File.Exists(g.appPathTxAccessControl + "hold/" + f));
    }

    [Fact]
    public void AUserWithoutMiddleInitialIsExportedWhole()
    {
        LocalOdbc.Exec("nortarel.mdb", "update dl_user set user_mi = NULL");
        p.T5col = "mn,de";
        string f = tx(V5TCP.V5TCP.enc("dt=240131070000,id2=1001,overall=Pass,type=ESD"));
        export();
        Assert.Equal("esd_status=P\nesd_dtexpire=" + new DateTime(2024, 1, 31, 15, 30, 0) + "\nesd_namem=\nesd_dept=Assembly\n",
            LocalOdbc.Row("T5", "select esd_status, esd_dtexpire, esd_namem, esd_dept from esd_status"));
        Assert.True(File.Exists(g.appPathTxAccessControl + "hold/" + f));
    }

    [Fact]
    public void AFileStaysUntilItsRowIsWrittenAndReplacesAnOlderCopyInHold()
    {
        string f = tx(V5TCP.V5TCP.enc("dt=240131070000,id2=1001,overall=Pass,type=ESD"));
        p.T5dsn = "NoSuchDsn";
        export();
        Assert.True(File.Exists(g.appPathTxAccessControl + f));
        p.T5dsn = "T5";
        Directory.CreateDirectory(g.appPathTxAccessControl + "hold");
        File.WriteAllText(g.appPathTxAccessControl + "hold/" + f, "older");
        Assert.StartsWith("esd_iduser=E1001\nesd_status=P\n", export());
        Assert.False(File.Exists(g.appPathTxAccessControl + f));
        Assert.StartsWith("AC|", File.ReadAllText(g.appPathTxAccessControl + "hold/" + f));
    }

    [Fact]
    public void AFileWithoutIpGetsNoLocationOfThePreviousFile()
    {
        p.T5col = "locid,locname";
        var t = new cTEAM5DB(ref g, ref p);
        tx(V5TCP.V5TCP.enc("dt=240131070000,id2=1001,ip=127.0.0.1,overall=Pass,type=ESD"));
        t.export();
        tx(V5TCP.V5TCP.enc("dt=240131070000,id2=1001,overall=Pass,type=ESD"));
        t.export();
        Assert.EndsWith("esd_locid=\nesd_locname=\n", LocalOdbc.Row("T5", "select * from esd_status"));
    }

    [Theory]
    [InlineData("overall=Pass,", "P", 15, 30)]
    [InlineData("overall=Fail,", "F", 7, 0)]
    [InlineData("", "N", 7, 0)]
    public void OnlyAPassGetsTheRetestWindow(string pOverall, string pStatus, int pHour, int pMinute)
    {
        tx(V5TCP.V5TCP.enc("dt=240131070000,id2=1001," + pOverall + "type=esd"));
        Assert.StartsWith("esd_iduser=E1001\nesd_status=" + pStatus + "\nesd_dtexpire=" + new DateTime(2024, 1, 31, pHour, pMinute, 0) + "\nesd_dtlasttest=\n", export());
    }

    [Theory]
    [InlineData("dt=240131070000,id2=9999,overall=Pass,type=ESD")] // unknown user
    [InlineData("dt=240131070000,id2=1001,overall=Pass,type=Wrist")] // not an ESD test
    [InlineData(null)] // a field that does not decode
    public void UnmatchedFilesStay(string pPlain)
    {
        string f = tx(pPlain == null ? "not-encrypted" : V5TCP.V5TCP.enc(pPlain));
        Assert.Equal("", export());
        Assert.True(File.Exists(g.appPathTxAccessControl + f));
        Assert.False(Directory.Exists(g.appPathTxAccessControl + "hold"));
    }
}
