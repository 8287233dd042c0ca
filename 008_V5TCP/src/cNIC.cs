/*
 * Holds the description, name, type, status, MAC and IP of one adapter as filled by cNicReader,
 * and renders them as an aligned text block with CRLF line ends.
 */
using System;

namespace V5TCP
{
    public class cNIC
    {
        private string cr = "\r\n";
        public string nic   = "";
        public string name  = "";
        public string type  = "";
        public string status = "";
        public string mac   = "";
        public string ip    = "";

        public cNIC()
        {
            
        }

        public string getNicSummary()
        {
            string s = "";

            // Long descriptions wrap once: a 50-character one shows 35 characters on the NIC line
            // and the last 15 on an indented line below.
            if (nic.Length > 35)
            {
                s = s + "  NIC: " + nic.Substring(0,35) + cr;
                s = s + "         " + nic.Substring(35) + cr;
            } else
            {
                s = s + "  NIC: " + nic + cr;
            }

            s = s + "   Name: " + name + cr;
            s = s + "   Type: " + type + cr;
            s = s + " Status: " + status + cr;
            s = s + "    MAC: " + mac + cr;
            s = s + "Address: " + ip;

            return s;
        }
    }
}
