using System;
using System.Data.Odbc;
using System.IO;
using System.Linq;

/// <summary>
/// Points the DSNs "nortarel.mdb" and "T5" at SQLite files in one folder: writes an odbc.ini there
/// (driver "SQLite3" from libsqliteodbc, registered in /etc/odbcinst.ini), makes unixODBC read it
/// through ODBCINI, and creates the tables of schema.sql in both databases.
/// </summary>
public static class LocalOdbc
{
    public static void Setup(string pDir, string pSchemaFile)
    {
        Directory.CreateDirectory(pDir);
        string ini = Path.Combine(pDir, "odbc.ini");
        File.WriteAllText(ini,
            "[nortarel.mdb]\nDriver=SQLite3\nDatabase=" + Path.Combine(pDir, "nortarel.db") + "\n\n" +
            "[T5]\nDriver=SQLite3\nDatabase=" + Path.Combine(pDir, "t5.db") + "\n");
        Environment.SetEnvironmentVariable("ODBCINI", ini);
        foreach (string dsn in new[] { "nortarel.mdb", "T5" })
            foreach (string s in File.ReadAllText(pSchemaFile).Split(';'))
                if (s.Replace("\r", "").Split('\n').Any(l => l.Trim() != "" && !l.Trim().StartsWith("--")))
                    Exec(dsn, s);
    }

    /// <summary>Runs one statement with positional '?' parameters on a DSN.</summary>
    public static int Exec(string pDsn, string pSql, params object[] pArgs)
    {
        using (var conn = new OdbcConnection("DSN=" + pDsn + ";"))
        using (var cmd = new OdbcCommand(pSql, conn))
        {
            foreach (object a in pArgs) cmd.Parameters.AddWithValue("?", a);
            conn.Open();
            return cmd.ExecuteNonQuery();
        }
    }

    /// <summary>Reads the first row of a query as "column=value" lines.</summary>
    public static string Row(string pDsn, string pSql, params object[] pArgs)
    {
        using (var conn = new OdbcConnection("DSN=" + pDsn + ";"))
        using (var cmd = new OdbcCommand(pSql, conn))
        {
            foreach (object a in pArgs) cmd.Parameters.AddWithValue("?", a);
            conn.Open();
            using (var r = cmd.ExecuteReader())
            {
                if (!r.Read()) return "";
                string s = "";
                for (int i = 0; i < r.FieldCount; i++) s += r.GetName(i) + "=" + r[i] + "\n";
                return s;
            }
        }
    }
}
