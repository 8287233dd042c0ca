namespace SL_Pro_AC
{
    /// <summary>
    /// Export settings the caller hands to cTEAM5DB: ODBC DSN, user and password of the database
    /// that receives esd_status, and the optional columns to fill (tdt, tid, ln, fn, mn, de, sh,
    /// g1, g2, locid, locname).
    /// </summary>
    public class cPref
    {
        public string T5dsn = "";
        public string T5id = "";
        public string T5pw = "";
        public string T5col = "";
    }
}
