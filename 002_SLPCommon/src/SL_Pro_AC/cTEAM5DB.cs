/*
 * Turns access-control result files into rows of an esd_status table over ODBC. export walks every
 * file in the configured folder and decodes its key=value list. It looks up the user and the
 * machine location through the nortarel.mdb DSN, then, for ESD results, replaces that user's
 * status row in the database named by the preferences. The user object u and the proLocationName
 * field are reset for each file and filled as a side effect by the lookup helpers, so export must
 * run them before it builds the insert. A file that is written successfully is moved to the hold
 * subfolder, and any other file stays where it is.
 */
using System;
using System.IO;
using System.Collections.Generic;
using System.Data;
using System.Linq;
using System.Text;
using System.Data.Odbc;

namespace SL_Pro_AC
{
    /// <summary>
    /// Holds the shared global helper and the preferences passed in by the caller; u is created
    /// fresh for each file inside export.
    /// </summary>
    public class cTEAM5DB
    {
        SLPCommon.ccGlobal g;
        cPref p;
        SLPCommon.ccUser u;

        string sql = "";

        // Constructor
        public cTEAM5DB(ref SLPCommon.ccGlobal pG, ref cPref pP)
        {
            g = pG;
            p = pP;
        }
        /// <summary>
        /// Connection string for writes, built on each use from the DSN, user id and password in
        /// the preferences.
        /// </summary>
        string csExp
        {
            get { return "DSN=" + p.T5dsn + ";Uid=" + p.T5id + ";Pwd=" + p.T5pw + ";"; }
        }
        string csImp
        {
            get { return "DSN=nortarel.mdb;Uid=;Pwd=;"; }
        }
        // Exporter
        public void export()
        {
            try
            {
                // Lists only files directly in the folder; hold is a subfolder, so the files moved
                // there are not listed again.
                string[] files = Directory.GetFiles(g.appPathTxAccessControl);
                foreach (string guestfile in files)
                {
                    try
                    {
                        // A new user object per file keeps values read from one file out of the
                        // next.
                        u = new SLPCommon.ccUser(ref g);

                        string raw = File.ReadAllText(guestfile);
                        string[] fields = raw.Split('|');
                        // The fourth '|'-separated field holds the encoded key=value list. A shorter
                        // file throws, and the catch below skips that file for this run.
                        string decoded = g.dec(fields[3]);
                        string[] entries = decoded.Split(',');

                        bool isEsd = false;
                        string machnID = "";
                        proLocationName = "";
                        string tempOverall = "";
                        foreach (string s in entries)
                        {
                            string[] ss = s.Split('=');
                            // Entries are handled in file order. An entry without '=' throws on
                            // ss[1] and skips the whole file, and an unknown key is ignored. A
                            // repeated id2 or ip entry repeats the lookup, and the later one wins.
                            switch (ss[0])
                            {
                                case "dt":
                                    u.etdt = g.sToDt(ss[1]);
                                    break;
                                case "id2":
                                    u.uid2 = ss[1];
                                    // The user lookup and the location lookup use the local nortarel.mdb
                                    // DSN, while writes go to the configured DSN in csExp.
                                    sqlReadUser("select * from dl_user where user_id2 = ?", u.uid2);
                                    break;
                                case "ip":
                                    machnID = ss[1];
                                    proLocationName = sqlReadProLocation("select loc from dl_machine where nid = ?", machnID);
                                    break;
                                case "overall":
                                    // Only the first character of the value is kept, so "Pass" is
                                    // stored as "P".
                                    tempOverall = ss[1][0].ToString(); // Pass/Fail status is stored in this Overall column
                                    break;
                                case "type":
                                    isEsd = (ss[1].ToLower() == "esd");
                                    break;
                            }
                        }

                        // Needs both a user found by sqlReadUser and a type of esd; any other file
                        // is left in the folder.
                        if ((u.uid != "") && (isEsd))
                        {
                            if(tempOverall=="")
                                tempOverall = "N";
                            // A pass expires after the user's auto-fail period. eret holds hours
                            // in its first two characters and minutes in the next two, so "0830"
                            // with a test at 09:15 gives 17:45. Any other status expires at the
                            // test time itself. An eret shorter than four characters throws and
                            // skips the file.
                            DateTime dtExpire = (tempOverall == "P") ? u.etdt.AddHours((double)g.toInt(u.eret.Substring(0, 2))).AddMinutes((double)g.toInt(u.eret.Substring(2, 2))) : u.etdt;
                            // Remove existing record
                            sqlExe("delete from esd_status where esd_iduser = ?", u.uid);
                            // Insert new record
                            sql = "insert into esd_status (esd_iduser, esd_status, esd_dtexpire";
                            if (p.T5col.Contains("tdt")) sql += ", esd_dtlasttest";
                            if (p.T5col.Contains("tid")) sql += ", esd_idtest";
                            if (p.T5col.Contains("ln")) sql += ", esd_namel";
                            if (p.T5col.Contains("fn")) sql += ", esd_namef";
                            if (p.T5col.Contains("mn")) sql += ", esd_namem";
                            if (p.T5col.Contains("de")) sql += ", esd_dept";
                            if (p.T5col.Contains("sh")) sql += ", esd_shift";
                            if (p.T5col.Contains("g1")) sql += ", esd_group1";
                            if (p.T5col.Contains("g2")) sql += ", esd_group2";
                            if (p.T5col.Contains("locid")) sql += ", esd_locid";
                            if (p.T5col.Contains("locname")) sql += ", esd_locname";
                            sql += ") ";
                            // Values are added in exactly the order the column names were appended
                            // above, since the ? markers are filled by position.
                            List<string> values = new List<string>();
                            values.Add(u.uid);
                            values.Add(tempOverall);
                            values.Add(dtExpire.ToString("yyyy-MM-dd HH:mm:ss"));
                            if (p.T5col.Contains("tdt")) values.Add(u.etdt.ToString("yyyy-MM-dd HH:mm:ss"));
                            if (p.T5col.Contains("tid")) values.Add(u.uid2);
                            if (p.T5col.Contains("ln")) values.Add(u.ln);
                            if (p.T5col.Contains("fn")) values.Add(u.fn);
                            if (p.T5col.Contains("mn")) values.Add(u.mn);
                            if (p.T5col.Contains("de")) values.Add(u.dept);
                            if (p.T5col.Contains("sh")) values.Add(u.shift);
                            if (p.T5col.Contains("g1")) values.Add(u.g1);
                            if (p.T5col.Contains("g2")) values.Add(u.g2);
                            if (p.T5col.Contains("locid")) values.Add(machnID);
                            if (p.T5col.Contains("locname")) values.Add(proLocationName);
                            // Adds one ? marker per value, so the three base columns plus tdt and
                            // ln give five markers.
                            sql += "values (" + string.Join(", ", values.Select(v => "?")) + ")";
                            // ExecuteNonQuery must report exactly one row. If the insert fails, the
                            // file is kept in place and read again on the next run.
                            if (sqlExe(sql, values.ToArray()))
                            {
                                // Move to a "hold" folder so that they don't get processed again
                                string destdir = g.appPathTxAccessControl + "hold";
                                if (!Directory.Exists(destdir))
                                    Directory.CreateDirectory(destdir);
                                FileInfo guest = new FileInfo(guestfile);
                                // File.Copy replaces a file of the same name already in hold.
                                File.Copy(guestfile, destdir + @"\" + guest.Name, true);
                                File.Delete(guestfile);
                            }
                        }
                    }
                    catch { }
                }
            }
            catch { }
        }
        void addParams(OdbcCommand pCmd, string[] pArgs)
        {
            for (int i = 0; i < pArgs.Length; i++)
                pCmd.Parameters.AddWithValue("@p" + i, pArgs[i] ?? "");
        }
        /// <summary>
        /// Runs a statement on the export DSN and returns true only when exactly one row is
        /// affected; zero or several rows, or any exception, give false. export ignores this result
        /// for the delete, so a user with no earlier row is still inserted.
        /// </summary>
        bool sqlExe(string pSql, params string[] pArgs)
        {
            try
            {
                OdbcCommand objc = new OdbcCommand(pSql);
                addParams(objc, pArgs);
                using (var conn = new OdbcConnection(csExp))
                {
                    objc.Connection = conn;
                    conn.Open();
                    return (objc.ExecuteNonQuery() == 1);
                }
            }
            catch { }

            return false;
        }
        /// <summary>
        /// Set by the ip entry of each file and read when the insert is built; export clears it at
        /// the start of each file.
        /// </summary>
        string proLocationName = "";
        /// <summary>
        /// Returns the first column of the first row from the nortarel.mdb DSN, or an empty string
        /// when there is no row or the query fails.
        /// </summary>
        string sqlReadProLocation(string pSql, params string[] pArgs)
        {
            try
            {
                OdbcCommand objc = new OdbcCommand(pSql);
                addParams(objc, pArgs);
                using (OdbcConnection conn = new OdbcConnection(csImp))
                {
                    objc.Connection = conn;
                    conn.Open();
                    using (OdbcDataReader r = objc.ExecuteReader())
                    {
                        if (r.Read())
                        {
                            return r[0].ToString();
                        }
                    }
                }
            }
            catch { }
            return "";
        }
        /// <summary>
        /// Fills u from the first matching dl_user row and reports whether a user was found.
        /// </summary>
        bool sqlReadUser(string pSql, params string[] pArgs)
        {
            // Cleared first so that a missing row or a failed query leaves uid empty, which export
            // treats as no user.
            u.uid = "";

            try
            {
                OdbcCommand objc = new OdbcCommand(pSql);
                addParams(objc, pArgs);
                using (OdbcConnection conn = new OdbcConnection(csImp))
                {
                    objc.Connection = conn;
                    conn.Open();
                    using (OdbcDataReader r = objc.ExecuteReader())
                    {
                        if (r.Read())
                        {
                            // A NULL column is read as an empty string.
                            u.uid = r[r.GetOrdinal("user_id")].ToString();
                            u.fn = r[r.GetOrdinal("user_fn")].ToString();
                            u.ln = r[r.GetOrdinal("user_ln")].ToString();
                            u.mn = r[r.GetOrdinal("user_mi")].ToString();
                            u.eret = r[r.GetOrdinal("user_auto_fail")].ToString();
                            u.dept = r[r.GetOrdinal("dept")].ToString();
                            u.shift = r[r.GetOrdinal("shift")].ToString();
                            u.g1 = r[r.GetOrdinal("group1")].ToString();
                            u.g2 = r[r.GetOrdinal("group2")].ToString();
                        }
                    }
                }
            }
            catch { }

            return (u.uid != "");
        }
    }
}
