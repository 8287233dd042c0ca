// Stand-in for the Smartlog/V5 tester devices and the access-control server, which are not here.
// This file: the state that one tester (a node, 00-63, on a shared line) keeps and the commands it
// answers from that state. SmartlogStub.cs holds the line framing and the transports (TCP, the
// access-control port, the serial pseudo-terminal) and the program's Main.
//
// TO ADD A COMMAND: add one entry to Node.Commands below. The key is the command text as sent (after
// ESC, before CR); the handler gets the node and the rest of the text, and returns the reply without
// CR, or null for no reply. The longest key a command starts with wins ("P?" before "P").
using System;
using System.Collections.Generic;

namespace Smartlog
{
    /// <summary>One tester: its settings, ID table, transactions, serial number, search range and clock.</summary>
    public class Node
    {
        public readonly int Number;
        public string Firmware = "5.10";                 // for a version command
        public TimeSpan ClockOffset = TimeSpan.Zero;     // device clock = PC clock + offset (for a time command)
        public string IdStart = "02", IdLength = "08";
        public string RelayTime = "030", DefaultTest = "048", PinEnabled = "N", PinRetries = "3";
        public string TimeClock = "N", MemoryFullMode = "0", IdMin = "1", IdMax = "999999999";
        public string SerialNumber, LastSync;
        public string Baud = "9600";                    // kept only so that a master reset can set it back
        public readonly List<string> Ids = new List<string>();          // entries: ID + 3-digit test code
        public readonly List<string> Transactions = new List<string>(); // ID + yyMMddHHmmss + 2-digit result code
        public int IdCursor, TransactionCursor;                          // next entry that P / X hand out

        public DateTime Clock => DateTime.Now + ClockOffset;

        /// <summary>A node starts with a serial number from its number, a last sync a day ago and three IDs
        /// (wrist, footwear, both) that each have one passed test an hour apart.</summary>
        public Node(int number)
        {
            Number = number;
            SerialNumber = "9010000000" + number.ToString("00");
            LastSync = Clock.AddDays(-1).ToString("yyMMddHHmmss");
            string[] tests = { "048", "066", "129" }, results = { "11", "41", "55" };
            for (int k = 0; k < 3; k++)
            {
                string id = (number * 100 + k + 1).ToString().PadLeft(int.Parse(IdLength), '0');
                Ids.Add(id + tests[k]);
                Transactions.Add(id + Clock.AddHours(k - 3).ToString("yyMMddHHmmss") + results[k]);
            }
        }

        /// <summary>"Value given: store it; reply with the value now stored" for the settable values.</summary>
        static string Setting(ref string field, string value, int maxLength = int.MaxValue)
        {
            if (value != "") field = value.Length > maxLength ? value.Substring(0, maxLength) : value;
            return field;
        }

        /// <summary>Master reset: the factory values that LandaLin's dlg_master_reset lists (V3 and V4/5); ID table and
        /// transactions erased.</summary>
        public string MasterReset(bool keepBaud)
        {
            bool v3 = Firmware.StartsWith("3");
            if (!keepBaud) Baud = "9600";
            DefaultTest = v3 ? "192" : "199"; RelayTime = v3 ? "020" : "000";
            IdStart = "01"; IdLength = "08"; PinEnabled = "N"; TimeClock = "N";
            Ids.Clear(); Transactions.Clear(); IdCursor = TransactionCursor = 0;
            return Ids.Count.ToString("0000");
        }

        static string Next(List<string> list, ref int cursor) => cursor < list.Count ? list[cursor++] : "E";

        public static readonly Dictionary<string, Func<Node, string, string>> Commands = new Dictionary<string, Func<Node, string, string>>
        {
            // settings (queries)
            ["J"] = (n, a) => n.IdStart + n.IdLength,          // ID start and length, e.g. "0208"
            ["T2"] = (n, a) => Setting(ref n.RelayTime, a, 3),  // relay time: "005" = 0.5 s, else 2 digits of seconds + "0"; "T2050" sets it
            ["I"] = (n, a) => Setting(ref n.DefaultTest, a, 3), // default test code, e.g. "048"; "I129" sets it
            ["F?"] = (n, a) => n.PinEnabled,                    // PIN enabled "Y"/"N"
            ["FC?"] = (n, a) => n.PinRetries,                   // PIN retries "0"-"9" (0 = disabled)
            ["C?"] = (n, a) => n.TimeClock,                     // time clock enabled "Y"/"N"
            ["E?"] = (n, a) => n.MemoryFullMode,                // memory-full mode
            // settings set by LandaLin's Setup page: the letter and the new value, answered with the value now stored
            ["F"] = (n, a) => Setting(ref n.PinEnabled, a, 1),      // "FY" / "FN"
            ["FC"] = (n, a) => Setting(ref n.PinRetries, a, 1),     // "FC3"
            ["C"] = (n, a) => Setting(ref n.TimeClock, a, 1),       // "CY" / "CN"
            ["E"] = (n, a) => Setting(ref n.MemoryFullMode, a, 1),  // "E0" / "E1"
            ["MR"] = (n, a) => n.MasterReset(a == "K"),             // master reset ("MRK" keeps the baud rate), answers the ID count
            // settable values: "G" asks, "G901000000007" sets and answers the stored value
            ["G"] = (n, a) => Setting(ref n.SerialNumber, a, 12),   // serial number, 12 digits
            ["Q"] = (n, a) => Setting(ref n.LastSync, a),           // last sync, yyMMddHHmmss
            ["WN?"] = (n, a) => n.IdMin,
            ["WN"] = (n, a) => Setting(ref n.IdMin, a),             // minimum search ID
            ["WX?"] = (n, a) => n.IdMax,
            ["WX"] = (n, a) => Setting(ref n.IdMax, a),             // maximum search ID
            // ID table
            ["P?"] = (n, a) => n.Ids.Count.ToString("0000"),        // number of IDs
            ["P"] = (n, a) => Next(n.Ids, ref n.IdCursor),          // next ID entry, "E" past the last one
            ["B"] = (n, a) => { n.IdCursor = n.TransactionCursor = 0; return null; }, // end of query, no reply
            ["L"] = (n, a) =>                                       // L + ID + test code: add or replace, answer the count
            {
                if (a.Length > 3) { n.Ids.RemoveAll(e => e.Substring(0, e.Length - 3) == a.Substring(0, a.Length - 3)); n.Ids.Add(a); }
                return n.Ids.Count.ToString("0000");
            },
            ["LE"] = (n, a) => { if (a != "") return Commands["L"](n, "E" + a); n.Ids.Clear(); n.IdCursor = 0; return n.Ids.Count.ToString("0000"); },  // a bare "LE" erases the ID table; "LE2024036" adds ID E2024
            ["K"] = (n, a) => { n.Ids.RemoveAll(e => e.Substring(0, e.Length - 3) == a); return n.Ids.Count.ToString("0000"); }, // K + ID: delete it, answer the count
            // transactions
            ["X"] = (n, a) => Next(n.Transactions, ref n.TransactionCursor),     // next transaction, "E" past the last
            ["R"] = (n, a) => { n.Transactions.Clear(); n.TransactionCursor = 0; return n.Transactions.Count.ToString("0000"); }, // clear transactions
            // version and time commands: add here (state: Firmware, Clock/ClockOffset)
            ["V?"] = (n, a) => n.Firmware,                          // firmware version, e.g. "5.10" (LandaLin)
            ["D?"] = (n, a) => n.Clock.ToString("yyMMddHHmmss"),    // device clock, yyMMddHHmmss (LandaLin)
        };
    }
}
