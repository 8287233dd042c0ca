using System;

namespace SLPCommon
{
    /// <summary>
    /// One user as cTEAM5DB reads it from dl_user and a transaction file.
    /// </summary>
    public class ccUser
    {
        ccGlobal g;
        public string uid = "";
        public string uid2 = "";
        public string fn = "";
        public string ln = "";
        public string mn = "";
        public string eret = "";
        public string dept = "";
        public string shift = "";
        public string g1 = "";
        public string g2 = "";
        public DateTime etdt = new DateTime();

        public ccUser(ref ccGlobal pG)
        {
            g = pG;
        }
    }
}
