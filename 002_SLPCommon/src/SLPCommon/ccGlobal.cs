using System;
using System.IO;

namespace SLPCommon
{
    /// <summary>
    /// Shared paths, constants and conversions handed by reference to ccIPList, ccUser and cTEAM5DB.
    /// </summary>
    public class ccGlobal
    {
        /// <summary>Application folder, ending in a separator.</summary>
        public string appPath = AppDomain.CurrentDomain.BaseDirectory.TrimEnd(Path.DirectorySeparatorChar) + Path.DirectorySeparatorChar;
        /// <summary>Folder of the access-control transaction files that cTEAM5DB.export reads, ending in a separator.</summary>
        public string appPathTxAccessControl;
        public string bTrue = true.ToString();
        public string crlf = "\r\n";

        public ccGlobal()
        {
            appPathTxAccessControl = appPath + "TxAccessControl" + Path.DirectorySeparatorChar;
        }

        /// <summary>Decrypts the encoded field of a transaction file with the V5TCP cipher.</summary>
        public string dec(string pS)
        {
            return V5TCP.V5TCP.dec(pS);
        }

        /// <summary>Reads 12-digit yyMMddHHmmss text (years as 20yy); any error gives default(DateTime).</summary>
        public DateTime sToDt(string pS)
        {
            try
            {
                return (new DateTime(
                    toInt("20" + pS.Substring(0, 2)),
                    toInt(pS.Substring(2, 2)),
                    toInt(pS.Substring(4, 2)),
                    toInt(pS.Substring(6, 2)),
                    toInt(pS.Substring(8, 2)),
                    toInt(pS.Substring(10, 2))
                ));
            }
            catch { return new DateTime(); }
        }

        /// <summary>Returns 0 for null, empty or non-numeric text.</summary>
        public int toInt(string pS)
        {
            try
            {
                return (Convert.ToInt32(pS));
            }
            catch
            {
                return 0;
            }
        }
    }
}
