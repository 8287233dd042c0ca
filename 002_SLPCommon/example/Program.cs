using System;
using System.IO;
using SLPCommon;
using SL_Pro_AC;

/// <summary>
/// Example: one ESD test transaction for user E1001 is exported into esd_status.
/// Usage: mono SLPCommonExample.exe [work folder]
/// </summary>
class Program
{
    static void Main(string[] args)
    {
        string dir = args.Length > 0 ? Path.GetFullPath(args[0]) : Path.Combine(Path.GetTempPath(), "slpcommon-example");
        LocalOdbc.Setup(dir, Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "schema.sql"));
        LocalOdbc.Exec("nortarel.mdb", "delete from dl_user");
        LocalOdbc.Exec("nortarel.mdb", "insert into dl_user values (?, ?, ?, ?, ?, ?, ?, ?, ?, ?)",
            "E1001", "1001", "Ann", "Lee", "M", "0830", "Assembly", "Day", "G1", "G2");
        LocalOdbc.Exec("nortarel.mdb", "delete from dl_machine");
        LocalOdbc.Exec("nortarel.mdb", "insert into dl_machine values (?, ?)", "127.0.0.1", "Line 1");

        ccGlobal g = new ccGlobal();
        g.appPathTxAccessControl = Path.Combine(dir, "tx") + Path.DirectorySeparatorChar;
        Directory.CreateDirectory(g.appPathTxAccessControl);
        // A transaction file: '|'-separated, field 4 holds the V5TCP-encrypted key=value list.
        string now = DateTime.Now.ToString("yyMMddHHmmss");
        string file = "AC_" + now + ".txt";
        File.WriteAllText(g.appPathTxAccessControl + file, "AC|" + now + "|1001|" +
            V5TCP.V5TCP.enc("dt=" + now + ",id2=1001,ip=127.0.0.1,overall=Pass,type=ESD"));

        cPref p = new cPref { T5dsn = "T5", T5col = "tdt,tid,ln,fn,mn,de,sh,g1,g2,locid,locname" };
        new cTEAM5DB(ref g, ref p).export();

        Console.Write(LocalOdbc.Row("T5", "select * from esd_status where esd_iduser = ?", "E1001"));
        Console.WriteLine("moved to hold: " + File.Exists(Path.Combine(g.appPathTxAccessControl, "hold", file)));
    }
}
