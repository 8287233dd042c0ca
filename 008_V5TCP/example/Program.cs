// Example: calls the V5TCP library against the tester stand-in (stubs/Smartlog).
// Usage: mono V5TCPExample.exe [IP address or serial port]   (default 127.0.0.1, the stand-in's TCP side;
//        a serial port such as /tmp/ttySL0 needs LD_PRELOAD=.../ttyshim.so under Mono)
using System;
using System.Threading;

static class Program
{
    static int Main(string[] args)
    {
        string esc = "\x1b", cr = "\r";
        string port = args.Length > 0 ? args[0] : "127.0.0.1";
        Console.WriteLine("V5TCP " + V5TCP.V5TCP.ver());

        if (!V5TCP.V5TCP.copen(port))
        {
            Console.WriteLine("copen(" + port + ") failed: " + V5TCP.V5TCP.cerror());
            return 1;
        }
        V5TCP.V5TCP.csend(esc + "S00");          // select tester 00 (no reply)
        Thread.Sleep(200);
        V5TCP.V5TCP.csend(esc + "G" + cr);       // ask for its serial number
        Console.WriteLine("G (serial number) -> " + V5TCP.V5TCP.crec(2000));
        V5TCP.V5TCP.csend(esc + "P?" + cr);      // ask for the number of IDs it holds
        Console.WriteLine("P? (ID count) -> " + V5TCP.V5TCP.crec(2000));
        V5TCP.V5TCP.cclose();

        string secret = V5TCP.V5TCP.enc("tester 00");
        Console.WriteLine("enc(\"tester 00\") -> " + secret);
        Console.WriteLine("dec(...) -> " + V5TCP.V5TCP.dec(secret));
        return 0;
    }
}
