/*
 * Gives callers one set of static calls (copen, csend, crec and cclose) that talk to a device over
 * either a serial port or TCP, choosing the path by whether the port string holds a dot. The
 * choice sits in the static isIP flag, and the open port or socket lives in static fields, so the
 * process has one active connection at a time. csend and crec work only after a successful copen.
 * Each call leaves its outcome or a diagnostic in the static err string, which cerror reads back.
 * The class also lists local Ethernet IPv4 addresses, checks address strings, wraps the cipher
 * class, and reads and writes values under one registry subkey of the local machine hive.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Text;
using System.IO.Ports;
using System.Threading;
using System.Net;
using System.Net.NetworkInformation;
using System.Net.Sockets;
using Microsoft.Win32;


namespace V5TCP
{
    public class V5TCP
    {
        /// <summary>
        /// Several calls clear this on entry, so cerror reflects the latest call; crec and ipRec
        /// also fill it on success, so non-empty text does not by itself mean failure.
        /// </summary>
        private static string err = "";
        private static SerialPort sp;
        /// <summary>
        /// ESC character (code 27); ipSend uses it to spot one command form.
        /// </summary>
        private static string esc = (Convert.ToChar(27)).ToString();
        /// <summary>
        /// Carriage return (code 13); crec and ipRec treat it as the end of a reply and strip it
        /// from the result.
        /// </summary>
        private static string cr = (Convert.ToChar(13)).ToString();
        /// <summary>
        /// Deadline shared by crec and ipRec, set afresh on each call.
        /// </summary>
        private static DateTime dtEnd;
        /// <summary>
        /// Set by copen; it decides whether csend, crec and cclose go to the socket or to the
        /// serial port.
        /// </summary>
        private static bool isIP = false;
        private static Socket sockV5;
        private static IPEndPoint ipeV5;
        /// <summary>
        /// Single cipher instance behind enc and dec.
        /// </summary>
        private static cCipher ciph = new cCipher();

        /// <summary>
        /// Subkey path under the local machine hive used by all registry methods; initReg must set
        /// it before any of them is called.
        /// </summary>
        public string keyName;

        // returns dll version
        public static string ver()
        {
            return "3.03";
        }

        // returns last error message
        public static string cerror()
        {
            return err;
        }

        // encrypt plaintext
        public static string enc(string pS)
        {
            return ciph._enc(pS);  
        }

        // decrypt ciphertext
        public static string dec(string pS)
        {
            return ciph._dec(pS);
        }

        // composite open      IP or COM ::: COM1, COM2 etc.
        public static bool copen(string pPort)
        {
            err = "";

            // Port names such as COM1 have no dot, so any dot sends the string down the IP path.
            if (pPort.Contains('.'))
            {
                isIP = true;
                return ipOpen(pPort);
            }
            isIP = false;

            // If already open and same port - leave. Otherwise close.
            try
            {
                if (sp != null && sp.PortName != pPort)
                {
                    sp.Close();
                    sp = null;
                }
            } catch (Exception e)
            {
                err = e.Message;
            }

            // Init new comms port.
            try
            {
                // A null port here means none existed or one of another name was just dropped, so
                // a fresh one is built with fixed settings: 9600 baud, odd parity, 7 data bits,
                // two stop bits, and reads waiting at most 2000 ms.
                if (sp == null)
                {
                    sp = new SerialPort(pPort, 9600, System.IO.Ports.Parity.Odd, 7, StopBits.Two);
                    sp.ReadTimeout = 2000;
                }
            } catch (Exception e)
            {
                err = e.Message;
                return false;
            }

            // Now open the port
            try
            {
                // An already open port of the same name counts as success without being reopened.
                if (sp.IsOpen)
                {
                    return true;
                }
            } catch (Exception e)
            {
                err = e.Message;
                return false;
            }
           
            try
            {
                sp.Open();
            } catch (Exception e)
            {
                err = e.Message;
                return false;
            }

            return true;
        }

        // composite close
        public static bool cclose()
        {
            // Every failure on the IP path is swallowed, so this branch always returns true.
            if (isIP)
            {
                try
                {
                    ipClose();
                }
                catch { }
                return true;
            }

            // The port object is kept after closing, so a later copen with the same name reopens
            // it instead of building a new one.
            if (sp == null) return true;
            try
            {
                sp.Close();
            } catch (Exception e)
            {
                err = e.Message;
                return false;
            }

            return true;
        }

        // composite send
        public static bool csend(string pSnd)
        {
            if (isIP) return ipSend(pSnd);

            try
            {
                // Pending input is thrown away before writing, so the next crec sees only data
                // that arrives after this send.
                sp.DiscardOutBuffer();
                sp.DiscardInBuffer();
            }
            catch { }
            try
            {
                sp.Write(pSnd);
            } catch (Exception e)
            {
                err = e.Message;
                return false;
            }
            return true;
        }

        // Return string read
        public static string crec(int pTimeout)
        {
            err = "";
            if (isIP) return ipRec(pTimeout);

            // Polls every 100 ms until a carriage return arrives or pTimeout ms pass; for example,
            // pTimeout 2000 gives about 20 polls. On timeout the partial text is still returned,
            // so an empty or cut-off string, not an exception, signals a missing reply.
            dtEnd = DateTime.Now.AddMilliseconds(pTimeout);
            string s = "";

            try
            {
                while (DateTime.Now < dtEnd)
                {
                    if (sp.BytesToRead > 0)
                    {
                        s += sp.ReadExisting();
                        if (s.Contains(cr))
                        {
                            // Records the byte count, port and timeout even on success.
                            err = s.Length.ToString() + " bytes rec|port=" + sp.PortName + "|timeout=" + pTimeout.ToString();
                            return s.Replace(cr, "");
                        }
                    }
                    Thread.Sleep(100);
                }

            } catch (Exception e)
            {
                err = e.Message;
                return "";
            }
            err = s.Length.ToString() + " bytes rec|port=" + sp.PortName + "|timeout=" + pTimeout.ToString();
            return s.Replace(cr,"");
        }

        // Open a socket through IP communication
        private static bool ipOpen(string pIP)
        {
            err = "";

            // Already have a socket open so close it.
            if (sockV5 != null) ipClose();

            try
            {
                sockV5 = new Socket(AddressFamily.InterNetwork, SocketType.Stream, ProtocolType.Tcp);
                // The device is reached on TCP port 2101; IPAddress.Parse throws on a malformed
                // address, and that lands in the catch with false.
                ipeV5 = new IPEndPoint(IPAddress.Parse(pIP), 2101);

                SocketAsyncEventArgs readEvent = new SocketAsyncEventArgs();
                readEvent.RemoteEndPoint = ipeV5;
                
                // The connect runs in the background; the loop below polls Connected every 100 ms
                // for up to 1000 ms, and a connect that takes longer reports false.
                sockV5.ConnectAsync(readEvent);

                if (!sockV5.Connected)
                {
                    DateTime dtLimit = DateTime.Now.AddMilliseconds(1000);
                    while (DateTime.Now < dtLimit)
                    {
                        if (sockV5.Connected) break;
                        Thread.Sleep(100);
                    }
                }
                if (!sockV5.Connected) return false;

            } catch (Exception e)
            {
                err = "ipOpen\n" + e.Message;
                return false;
            }
            return (sockV5.Connected);
        }

        // Close the ip socket
        private static bool ipClose()
        {
            err = "";
            try
            {
                // Errors from both steps are ignored, so closing a half-open or already disposed
                // socket still returns true.
                sockV5.Disconnect(false);
            } catch { }
            try
            {
                sockV5.Dispose();
            } catch { }
            return true;
        }

        // Send data through ip socket
        private static bool ipSend(string pS)
        {
            err = "";
            // Any payload containing ESC followed by S is replaced entirely by ESC S00; other text
            // goes out unchanged as ASCII.
            if (pS.Contains(esc + "S")) pS = esc + "S00";
            try
            {
                if (!sockV5.Connected)
                {
                    err = "ipSend|NOT Connected";
                    return false;
                }
            } catch (Exception e)
            {
                err = err + "ipSend:isconnected\n" + e.Message;
                return false;
            }

            try
            {
                sockV5.Send(Encoding.ASCII.GetBytes(pS));
            } catch (Exception e)
            {
                err = err + "ipSend:send\n" + e.Message;
                return false;
            }             
            return true;
        }

        // Receive data through ip socket
        private static string ipRec(int pTimeout)
        {
            err = "";
            int bytes;
            string recvData = "";
            byte[] bytesReceived = new byte[0];

            dtEnd = DateTime.Now.AddMilliseconds(pTimeout);
            try
            {
                while (DateTime.Now < dtEnd)
                {
                    // Only bytes already queued are read, with the buffer resized to that count;
                    // polling every 50 ms stops at the first carriage return or at the deadline.
                    bytes = sockV5.Available;
                    if (bytes > 0)
                    {
                        Array.Resize<byte>(ref bytesReceived, bytes);
                        bytes = sockV5.Receive(bytesReceived);
                        // Each read appends its size to err, building a trail of read counts.
                        err = err + "iprec|bytes=" + bytes.ToString();
                        if (bytes > 0)
                        {
                            recvData += Encoding.ASCII.GetString(bytesReceived, 0, bytes);
                        }

                        if (recvData.Contains(cr)) return recvData.Replace(cr, "");
                    }
                    Thread.Sleep(50);
                }
            } catch (Exception e)
            {
                err = "ipRec\n" +  e.Message;
                return "";
            }

            // On timeout err is overwritten with the total length, and any partial text is
            // returned without carriage returns.
            err = recvData.Length.ToString() + " bytes received";
            return recvData.Replace(cr, "");
        }

        // Comma concatenated string of all local IP addresses
        public static string getIPs()
        {
            string s = "";
            List<cNIC> nics;
            cNicReader nicR = new cNicReader();

            try
            {
                // Each Ethernet adapter adds its last IPv4 address, or an empty entry if it has
                // none; TrimEnd drops trailing commas, so no adapters give an empty string, and an
                // exception keeps whatever was gathered so far.
                nics = nicR.getNics();
                foreach (cNIC n in nics)
                {
                    s = s + n.ip + ",";
                }
            } catch
            {
            }

            return s.TrimEnd(',');
        }

        // Return true if ip is a valid IP address
        public static bool isIPValid(string pIP)
        {
            // Requires a dot and exactly four dot-separated parts before parsing, so three-part
            // forms are rejected before Parse sees them.
            if (!(pIP.Contains('.'))) return false;

            string[] per = pIP.Split('.');
            if (per.Length != 4) return false;
            
            try
            {
                IPAddress ipx = IPAddress.Parse(pIP);
            } 
            catch
            {
                return false;
            }
            return true;
        }

        // opens a socket to Ver2 ac controller to cause it to close its ip server. 
        // This allows server restart in OCX mode..
        public static bool acserverclose(string pIP)
        {
            try
            {
                // Connects to port 908, sends the text close, and swallows every failure, so the
                // true result says nothing about whether the controller got the request.
                Socket sockX = new Socket(AddressFamily.InterNetwork, SocketType.Stream, ProtocolType.Tcp);
                IPEndPoint ipeX = new IPEndPoint(IPAddress.Parse(pIP), 908);
                sockX.Connect(ipeX);
                sockX.Send(Encoding.ASCII.GetBytes("close"));
            } 
            catch
            {
            }
            return true;
        }

        // set reg key name
        public void initReg(string pKeyName)
        {
            keyName = pKeyName;
        }

        // return true if pKey result matches passed parameter
        public bool rCheck(string pKey, string pVal)
        {
            // Compares case-insensitively; a missing key or value reads as an empty string, so
            // checking against an empty pVal is true when nothing is stored.
            return (rGet(pKey).ToLower() == pVal.ToLower());
        }

        // returns the result of pKey's return from registry
        public string rGet(string pKey)
        {
            // Opened read-only; a missing subkey or value yields an empty string rather than null.
            RegistryKey rk = Registry.LocalMachine.OpenSubKey(keyName, false);
            if (rk == null) return "";
            object o = rk.GetValue(pKey);
            if (o == null) return "";
            return o.ToString();
        }

        // returns the int conversion of rGet()
        public int rGetInt(string pKey)
        {
            string s = rGet(pKey);
            // Empty, which is also what a missing value gives, maps to 0; any other non-numeric
            // text makes Convert.ToInt32 throw to the caller.
            if (s == "") return 0;
            return Convert.ToInt32(s);
        }

        // set the value of pKey to pVal
        public void rSet(string pKey, string pVal)
        {
            // Opened writable and created when absent; the value is always stored as a string,
            // which rGetInt later converts.
            RegistryKey rk = Registry.LocalMachine.OpenSubKey(keyName, true);
            if (rk == null) {
                rk = Registry.LocalMachine.CreateSubKey(keyName);
            }
            rk.SetValue(pKey, pVal);
            rk.Close();
        }

    }
}
