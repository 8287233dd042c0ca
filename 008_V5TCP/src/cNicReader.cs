/*
 * Collects details of the machine's Ethernet adapters into cNIC objects. The ref overload
 * enumerates the interfaces and returns the count, and the list overload copies its array into a
 * list for callers such as getIPs.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Net.NetworkInformation;

namespace V5TCP
{
    public class cNicReader
    {
        public List<cNIC> getNics()
        {
            List<cNIC> l = new List<cNIC>();
            cNIC[] nics = new cNIC[0];

            if (getNics(ref nics) > 0)
            {
                foreach (cNIC n in nics) l.Add(n);
            }

            return l;
        }

        public int getNics(ref cNIC[] nics)
        {
            int nIdx = -1;
            nics = new cNIC[0];

            IPGlobalProperties properties = IPGlobalProperties.GetIPGlobalProperties();

            NetworkInterface[] n = NetworkInterface.GetAllNetworkInterfaces();

            foreach (NetworkInterface n1 in n)
            {
                IPInterfaceProperties properties1 = n1.GetIPProperties();

                // only ethernet adapters
                if (n1.NetworkInterfaceType.ToString() == "Ethernet")
                {
                    // Only interfaces whose type reads Ethernet reach here, so wireless or
                    // loopback ones never appear. nIdx starts at -1, so the first match lands at
                    // index 0 and the array grows by one per adapter.
                    nIdx += 1;
                    Array.Resize<cNIC>(ref nics, nIdx + 1);
                    nics[nIdx] = new cNIC();
                    nics[nIdx].nic  = n1.Description;
                    nics[nIdx].name = n1.Name;
                    nics[nIdx].type = n1.NetworkInterfaceType.ToString();
                    nics[nIdx].mac  = n1.GetPhysicalAddress().ToString();
                    nics[nIdx].status = n1.OperationalStatus.ToString();

                    foreach (UnicastIPAddressInformation ipa in properties1.UnicastAddresses)
                    {
                        // A dot picks IPv4 addresses. When several exist the last one wins, and an
                        // adapter with none keeps an empty ip.
                        if (ipa.Address.ToString().Contains("."))
                        {
                            nics[nIdx].ip = ipa.Address.ToString();
                        }
                    }

                }
            }

            return nics.Length;
        }
    }
}
