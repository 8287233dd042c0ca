/*
 * Sends one ping in the constructor with Ping.Send's default options and stores the reply's
 * address, round-trip time and status as text, plus a '\r'-separated summary in dataLines and a
 * one-line summary in dataLine.
 */
using System;
using System.Net.NetworkInformation;

namespace SLPCommon {
  public class ccPing
  {
    public string address = "";
    public string roundTripTime = "";
    public string status = "";
    public string dataLines = "";
    public bool pingable = false;
    public string dataLine = "";

    /// <summary>
    /// No ping is sent; all fields keep their defaults.
    /// </summary>
    public ccPing () {
	}

    public ccPing(string pURL) {
      dataLines = "";

      //This is the default ping. you can also try to ping it with different
      //options. 
      Ping pingSender = new Ping ();

      try {
	    // Any exception here leaves fields not yet set at their defaults and pingable false, with
	    // dataLines replaced by the error text.
	    PingReply reply = pingSender.Send(pURL);
	    address = reply.Address.ToString ();
	    // RoundtripTime is whole milliseconds, so 12 becomes "12.00 ms".
	    roundTripTime = reply.RoundtripTime.ToString("0.00") + " ms"; 
	    status = reply.Status.ToString();
        pingable = (reply.Status == IPStatus.Success) ;

        dataLines = dataLines + "Address=" + address + '\r';
        dataLines = dataLines + "Round Trip Time=" + roundTripTime + '\r';
        dataLines = dataLines + "Status=" + status + '\r';
        dataLine =  status + ", Round Trip Time="+roundTripTime;
      } catch (Exception e) {
        dataLines = "Error: " + e.Message;
      }
    }
  }
}
