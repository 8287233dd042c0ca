/*
 * Holds the settings of one test station and moves them between a preference file on disk,
 * '|'-delimited key=value strings for other programs, and a compact command string for the Xi
 * device. Loading reads the file's lines, joins them with '|' and hands them to parse, which
 * matches each key against the member names of enum p. save, prefSLP and hostString write those
 * same names back, so the enum names are the shared file and string format. updateXi and
 * updateXiSet pack and unpack a 14-character subset of the settings by fixed character positions.
 * The file path chosen by init is state shared with save, and saveCustom switches it for every
 * later save.
 */
using System;
using System.Diagnostics;
using System.IO;
using System.Linq;

namespace SLPCommon
{
    /// <summary>
    /// Public fields are read and written directly by callers. Nothing here validates them except
    /// the clamps and defaults applied in parse, so values outside the ranges noted below pass
    /// straight into the strings this class builds.
    /// </summary>
    public class ccPrefSLPXi
    {
        /// <summary>
        /// Prefix joined straight onto file names with no separator added, so it must end with a
        /// path separator, or be empty to use the working directory.
        /// </summary>
        private string appPath = "";
        /// <summary>
        /// Reads the 'sn' file under appPath anew on every get and returns its whole text
        /// untrimmed, including any line ending. Returns an empty string when the file is absent.
        /// </summary>
        public string smartLogSerialNumber
        {
            get
            {
                if (File.Exists(appPath + "sn"))
                {
                    return File.ReadAllText(appPath + "sn");
                }
                else return "";
            }
        }
        /// <summary>
        /// Holds "True", the text bool.ToString gives. parse compares against it exactly, so "true"
        /// or "1" in a file reads as false.
        /// </summary>
        private string bTrue = true.ToString();
        /// <summary>
        /// Line ending getLine uses on every platform; parse strips it, and the lone CR and ESC
        /// below, out of values.
        /// </summary>
        private string crlf = "\r\n";
        private string esc = ((char)27).ToString();
        private string cr = ((char)13).ToString();
        private string eot = ((char)04).ToString();
        /// <summary>
        /// Path of the file init loads and save writes. init sets it from appPath and isDefault,
        /// and saveCustom switches it.
        /// </summary>
        public string prefFile = "";

        /// <summary>
        /// Chooses between SLPXI.pref and SLPXI.custom.pref in init, so it must be assigned before
        /// init runs, as the two-argument constructor does.
        /// </summary>
        private bool isDefault = true;
        public enum languages { English, Japanese, Spanish, Korean, ChineseSimplified, ChineseTraditional }
        public languages language = languages.English;
        /// <summary>
        /// Set in init by looking for "win" in the lower-cased platform name, so Win32NT gives true
        /// and Unix gives false. Only FileWriteAllText reads it, and the parameterless constructor
        /// leaves it false.
        /// </summary>
        private bool isWindows = false;

        public enum imageScanType { Custom, BarCode, HID }
        public imageScanType imageScan = imageScanType.HID;
        /// <summary>
        /// Stays the default DateTime until parse reads a logDeleteLast entry in yyMMddHHmmss form.
        /// </summary>
        public DateTime logDeleteLast = new DateTime();
        public enum operationModeType { AccessControl, ESDTest, TimeClock }

        public bool acCode = false;
        public bool acESDPassCurrent = true;
        public bool acESDPrompt = true;
        public bool acServerEnabled = false;
        public string acServerIP = "";
        /// <summary>
        /// Integer settings such as this one are read through toInt, so unreadable text in a file
        /// sets them to 0 rather than keeping the declared default.
        /// </summary>
        public int acServerRetryMinutes = 1;
        public string adminBarcode = "";
        public string adminCode = "0"; // Default admin code
        public int adminTimeout = 60; // in seconds
        public bool altTestMode = false;
        public bool barcode = true;
        public bool debugMode = false;
        public bool demoMode = false;
        public bool demoSetDefaults = false;
        public bool demoShowSetup = true;
        public bool dewPoint = false;
        public bool factoryDefaults = true; // true only if this is a recently loaded set from factory
        public bool footPlate = true;
        public string footPlateVer = "";
        public string hlpL = "";
        public string hlpR = "";
        public string hlpW1 = "";
        public string hlpW2 = "";
        public string hlpWRL = "";
        public bool hoursOfOperation = false;
        public string hrDisable = "";
        public string hrEnable = "";
        /// <summary>
        /// Both are read through toInt, so non-numeric text in a file turns either into 0.
        /// </summary>
        public int idLength = 8;
        public int idStart = 1; // 1 based
        public string idSync = "";
        public string imageFootPrompt = "";
        public string imageLeftFail = "";
        public string imageLeftNoTest = "";
        public string imageLeftPass = "";
        public string imageRightFail = "";
        public string imageRightNoTest = "";
        public string imageRightPass = "";
        public string imageScanBarCode = "";
        public string imageScanFile = "";
        public string imageScanHID = "";
        public string imageScanMagStripe = "";
        public string imageSet = "1";
        public string imageWristFail = "";
        public string imageWristNoTest = "";
        public string imageWristPass = "";
        public string imageWristPrompt = "";
        public bool keypad = true;
        public int limitRH = 50;
        public int limitTemp = 70;
        public bool leadZerosRemove = true;
        /// <summary>
        /// Level codes are kept as single characters because updateXi copies each one as one
        /// character into the device string. levFH takes 0 to 3, and the other three are read as
        /// "0" or anything else, as their Ohm properties show.
        /// </summary>
        public string levFH = "1";
        public string levFL = "1";
        public string levWH = "0";
        public string levWL = "1";
        public string locationName = "";
        public int logDays = 7;
        public bool loginTestID = true;
        public bool loginUnknown = false;
        public bool loginUserID = false;
        public int pinDays = 0;
        public int pinRetry = 3;
        public bool netEna = false;
        public string netIPAddress = "";
        public string netMac = "";
        public string netPort = "909";
        public bool netServices = false;
        /// <summary>
        /// Kept as text and copied as one character into updateXi; parse forces it to "1" whenever
        /// footPlate ends up false.
        /// </summary>
        public string noLoginTest = "5";
        /// <summary>
        /// parse falls back to ESDTest for any text it does not recognise.
        /// </summary>
        public operationModeType operationMode = operationModeType.ESDTest;
        public string ohmL = ""; // Result (one leg)
        public string ohmR = ""; // Result (one leg)
        public string ohmW1 = ""; // Result (one leg)
        public string ohmW2 = ""; // Result (one leg)
        public string overallResult = "";
        public bool pinChecking = false;
        /// <summary>
        /// raw, tempLast and rhLast are carried into logString; rhLast is stored under the key
        /// humiditylast.
        /// </summary>
        public string raw = "";
        public string rhLast = "";
        /// <summary>
        /// Written and read under the key screenscapture, which is spelled differently from this
        /// field's name.
        /// </summary>
        public bool screencapture = false;
        public bool tempC = false;
        public int tempFreq = 10;
        public string tempLast = "";
        public int timerLed = 3; // Seconds
        /// <summary>
        /// timerRelay and timerTest are packed as two zero-padded digits and timerLed as a bare
        /// number in updateXi. The 14-character layout therefore holds only while timerLed is 0-9
        /// and the other two are 0-99.
        /// </summary>
        public int timerRelay = 1;
        public int timerTest = 10;
        public bool timeClockCode = false;
        public bool timeClockESDTest = false;
        public bool timeClockIn = true;
        public bool timeClockOut = true;
        /// <summary>
        /// A .NET custom date and time format string, stored and written back unchanged.
        /// </summary>
        public string timeFormat = "ddd dd-MMM-yyyy  hh:mm:ss tt";
        public bool transactionArchive = false;
        /// <summary>
        /// parse caps numeric values above 6 at "6" and forces "1" when footPlate is false.
        /// </summary>
        public string unknownIDTest = "5";
        /// <summary>
        /// Packed as a single character in updateXi, so it must stay 0-9 for the 14-character
        /// layout.
        /// </summary>
        public int volBuz = 3;
        /// <summary>
        /// parse stores an empty value as "?" for these three v5 fields.
        /// </summary>
        public string v5IDMax = "";
        public string v5IDMin = "";
        public string v5SN = "";
        public string winSE655Port = "";
        public string winXiPort = "";
        /// <summary>
        /// Defaults to a Linux serial device path; the two win* port fields are separate and start
        /// empty.
        /// </summary>
        public string xiPort = "/dev/ttyO0";
        public string xiVer = "";

        /// <summary>
        /// Leaves appPath and prefFile empty and skips loading, so every field keeps its declared
        /// default and isWindows stays false.
        /// </summary>
        public ccPrefSLPXi()
        {
        }
        /// <summary>
        /// Loads SLPXI.pref under pAppPath over the declared defaults.
        /// </summary>
        public ccPrefSLPXi(string pAppPath)
        {
            init(pAppPath);
        }
        public ccPrefSLPXi(string pAppPath, bool pDefault)
        {
            this.isDefault = pDefault;
            init(pAppPath);
        }
        /// <summary>
        /// Loads the file first and then parses pString, so any key present in pString overrides
        /// the value from the file.
        /// </summary>
        public ccPrefSLPXi(string pAppPath, string pString)
        {
            init(pAppPath);
            parse(pString);
        }
        /// <summary>
        /// Reads every line of the preference file and joins the lines with '|', so parse sees the
        /// same form that hostString produces. Any read failure, such as a missing file, is
        /// swallowed, and the defaults stay in place.
        /// </summary>
        private void init(string pAppPath)
        {
            isWindows = Environment.OSVersion.Platform.ToString().ToLower().Contains("win");
            appPath = pAppPath;
            // pAppPath is concatenated directly, so a directory given without a trailing separator
            // merges with the file name.
            if (isDefault) prefFile = appPath + "SLPXI.pref"; else prefFile = appPath + "SLPXI.custom.pref";
            try
            {
                string s = "";
                // Empty lines or lines without '=' become items that parse skips, because they
                // split into a single part.
                foreach (string rS in File.ReadAllLines(prefFile)) s += rS + "|";
                parse(s);
            }
            catch { }
        }

        /// <summary>
        /// True for the four East Asian languages in the enum; false for English and Spanish.
        /// </summary>
        public bool isLanguageAsian
        {
            get {
                switch (language)
                {
                    case languages.Japanese:
                    case languages.Korean:
                    case languages.ChineseSimplified:
                    case languages.ChineseTraditional:
                        return true;
                    default:
                        return false;
                }
            }
        }

        /// <summary>
        /// Returns 0 for any text Convert.ToInt32 rejects, such as an empty string, letters or a
        /// number outside the int range, so callers cannot tell a stored 0 from bad input. For
        /// example, "12" gives 12 and "1.5" gives 0.
        /// </summary>
        private int toInt(string pS)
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
        /// <summary>
        /// Parses the 12-digit yyMMddHHmmss form written by save and hostString, putting "20" in
        /// front of the two-digit year so it lands in the 2000s. Text shorter than 12 characters
        /// throws in Substring, and an impossible part such as month 13 or a non-digit (read as 0)
        /// throws in the DateTime constructor; both cases return the default DateTime.
        /// </summary>
        private DateTime toDateTime(string pS)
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
        /// <summary>
        /// Maps levFH's code to a display label; any code outside "0" to "3", including an empty
        /// one, gives an empty string.
        /// </summary>
        public string levFHOhm
        {
            get {
                switch (levFH)
                {
                    case "0": return "10 MΩ";
                    case "1": return "35 MΩ";
                    case "2": return "100 MΩ";
                    case "3": return "1 GΩ";
                    default: return "";
                }
            }
        }
        /// <summary>
        /// Any code other than "0", including an empty or unexpected one, shows the higher 750 KΩ
        /// label. The same two-way rule holds for levWHOhm and levWLOhm.
        /// </summary>
        public string levFLOhm
        {
            get { return (levFL == "0") ? "100 KΩ" : "750 KΩ"; }
        }
        public string levWHOhm
        {
            get { return (levWH == "0") ? "10 MΩ" : "35 MΩ"; }
        }
        public string levWLOhm
        {
            get { return (levWL == "0") ? "100 KΩ" : "750 KΩ"; }
        }
        /// <summary>
        /// Builds the 14-character settings command in this order: 'U', the four level codes,
        /// timerLed, timerRelay as two digits, volBuz, timerTest as two digits, noLoginTest,
        /// altTestMode as 1/0, then footPlate inverted. With the declared defaults it gives
        /// U0111301310500: U, 0111, 3, 01, 3, 10, 5, 0, 0. updateXiSet reads the same positions
        /// back.
        /// </summary>
        public string updateXi
        {
            get
            {
                return
                    "U" +
                    levWH +
                    levWL +
                    levFH +
                    levFL +
                    timerLed +
                    (timerRelay).ToString("00") +
                    (Convert.ToInt16(volBuz).ToString()) +
                    (Convert.ToInt16(timerTest)).ToString("00") +
                    noLoginTest +
                    ((altTestMode) ? "1" : "0") +
                    ((footPlate) ? "0" : "1")
                ;
            }
        }

        // Update the settings based on the Xi set string
        public void updateXiSet(string pS)
        {
            // A string that is not exactly 14 characters is ignored without changing anything. The
            // first character is never checked, so any leading character is accepted.
            if (pS.Length != 14) return;
            // Zero-based character positions match updateXi: 1-4 are the level codes, 5 is
            // timerLed, 6-7 timerRelay, 8 volBuz, 9-10 timerTest, 11 noLoginTest, 12 altTestMode
            // and 13 footPlate.
            levWH = pS.Substring(1, 1);
            levWL = pS.Substring(2, 1);
            levFH = pS.Substring(3, 1);
            levFL = pS.Substring(4, 1);
            // Numeric parts go through toInt, so a non-digit character becomes 0 instead of
            // failing.
            timerLed = toInt(pS.Substring(5, 1));
            timerRelay = toInt(pS.Substring(6, 2));
            volBuz = toInt(pS.Substring(8, 1));
            timerTest = toInt(pS.Substring(9, 2));
            // Unlike parse, nothing here forces noLoginTest to "1" when footPlate comes back
            // false.
            noLoginTest = pS.Substring(11, 1);
            altTestMode = pS.Substring(12, 1) == "1";
            // "0" sets footPlate true, mirroring updateXi; any other character sets it false.
            footPlate = pS.Substring(13, 1) == "0";
        }

        /// <summary>
        /// Joins the four hlp values, the four trimmed ohm readings, the four level codes, raw,
        /// tempLast and rhLast into 15 comma-separated fields in a fixed order. Values are not
        /// quoted, so a comma inside one would shift every later column.
        /// </summary>
        public string logString
        {
            get { 
                return (
                    hlpW1 + "," +
                    hlpW2 + "," +
                    hlpL + "," +
                    hlpR + "," +
                    ohmW1.Trim() + "," +
                    ohmW2.Trim() + "," +
                    ohmL.Trim() + "," +
                    ohmR.Trim() + "," +
                    levWH + "," +
                    levWL + "," +
                    levFH + "," +
                    levFL + "," +
                    raw + "," +
                    tempLast + "," +
                    rhLast
                );
            }
        }

        /// <summary>
        /// Builds the settings as '|'-separated key=value pairs in the form parse accepts. It
        /// leaves out the live readings, logDeleteLast, footPlateVer, the network and port fields
        /// and the v5 fields, but it does include the demo settings that hostString omits.
        /// </summary>
        public string prefSLP
        {
            get
            {
                string sTemp = "";
                // The order of these calls is the order of pairs in the output. parse does not
                // depend on that order, but a later duplicate key wins.
                sTemp += hostStringAdd(p.acCode, this.acCode);
                sTemp += hostStringAdd(p.acESDPassCurrent, this.acESDPassCurrent);
                sTemp += hostStringAdd(p.acESDPrompt, this.acESDPrompt);
                sTemp += hostStringAdd(p.acServerEnabled, this.acServerEnabled);
                sTemp += hostStringAdd(p.acServerIP, this.acServerIP);
                sTemp += hostStringAdd(p.acServerRetryMinutes, this.acServerRetryMinutes);
                sTemp += hostStringAdd(p.adminBarcode, this.adminBarcode);
                sTemp += hostStringAdd(p.adminCode, this.adminCode);
                sTemp += hostStringAdd(p.adminTimeout, this.adminTimeout);
                sTemp += hostStringAdd(p.altTestMode, this.altTestMode);
                sTemp += hostStringAdd(p.barcode, this.barcode);
                sTemp += hostStringAdd(p.debugMode, this.debugMode);
                sTemp += hostStringAdd(p.demoMode, this.demoMode);
                sTemp += hostStringAdd(p.demoSetDefaults, this.demoSetDefaults);
                sTemp += hostStringAdd(p.demoShowSetup, this.demoShowSetup);
                sTemp += hostStringAdd(p.dewPoint, this.dewPoint);
                sTemp += hostStringAdd(p.factoryDefaults, this.factoryDefaults);
                sTemp += hostStringAdd(p.footPlate, this.footPlate);
                sTemp += hostStringAdd(p.hoursOfOperation, this.hoursOfOperation);
                sTemp += hostStringAdd(p.hrDisable, this.hrDisable);
                sTemp += hostStringAdd(p.hrEnable, this.hrEnable);
                sTemp += hostStringAdd(p.idLength, this.idLength);
                sTemp += hostStringAdd(p.idStart, this.idStart);
                sTemp += hostStringAdd(p.idSync, this.idSync);
                sTemp += hostStringAdd(p.imageScan, this.imageScan);
                sTemp += hostStringAdd(p.imageScanFile, this.imageScanFile);
                sTemp += hostStringAdd(p.imageSet, this.imageSet);
                sTemp += hostStringAdd(p.keypad, this.keypad);
                sTemp += hostStringAdd(p.language, this.language);
                sTemp += hostStringAdd(p.leadZerosRemove, this.leadZerosRemove);
                sTemp += hostStringAdd(p.limitRH, this.limitRH);
                sTemp += hostStringAdd(p.limitTemp, this.limitTemp);
                sTemp += hostStringAdd(p.levFH, this.levFH);
                sTemp += hostStringAdd(p.levFL, this.levFL);
                sTemp += hostStringAdd(p.levWH, this.levWH);
                sTemp += hostStringAdd(p.levWL, this.levWL);
                sTemp += hostStringAdd(p.locationName, this.locationName);
                sTemp += hostStringAdd(p.logDays, this.logDays);
                sTemp += hostStringAdd(p.loginTestID, this.loginTestID);
                sTemp += hostStringAdd(p.loginUserID, this.loginUserID);
                sTemp += hostStringAdd(p.loginUnknown, this.loginUnknown);
                sTemp += hostStringAdd(p.netServices, this.netServices);
                sTemp += hostStringAdd(p.noLoginTest, this.noLoginTest);
                sTemp += hostStringAdd(p.operationMode, this.operationMode);
                sTemp += hostStringAdd(p.pinDays, this.pinDays);
                sTemp += hostStringAdd(p.pinChecking, this.pinChecking);
                sTemp += hostStringAdd(p.pinRetry, this.pinRetry);
                sTemp += hostStringAdd(p.screenscapture, this.screencapture);
                // Passing tempC and tempFreq already converted selects the string overload; the
                // text is the same as the object overload would give.
                sTemp += hostStringAdd(p.tempC, this.tempC.ToString());
                sTemp += hostStringAdd(p.tempFreq, this.tempFreq.ToString());
                sTemp += hostStringAdd(p.timeClockCode, this.timeClockCode);
                sTemp += hostStringAdd(p.timeClockESDTest, this.timeClockESDTest);
                sTemp += hostStringAdd(p.timeClockIn, this.timeClockIn);
                sTemp += hostStringAdd(p.timeClockOut, this.timeClockOut);
                sTemp += hostStringAdd(p.timeFormat, this.timeFormat);
                sTemp += hostStringAdd(p.timerLed, this.timerLed);
                sTemp += hostStringAdd(p.timerRelay, this.timerRelay);
                sTemp += hostStringAdd(p.timerTest, this.timerTest);
                sTemp += hostStringAdd(p.transactionArchive, this.transactionArchive);
                sTemp += hostStringAdd(p.unknownIDTest, this.unknownIDTest);
                sTemp += hostStringAdd(p.volBuz, this.volBuz);
                // TrimEnd drops the '|' left after the final pair, and any further trailing '|',
                // so the result never ends with a separator.
                return sTemp.TrimEnd('|');
            }
        }
        /// <summary>
        /// Uses the same '|'-separated key=value form as prefSLP and adds humiditylast,
        /// logDeleteLast and tempLast. With pBClient true it also adds the network address fields
        /// and the port and version fields. A value containing '|' or '=' would be split or cut
        /// short by parse, so such text cannot round-trip.
        /// </summary>
        public string hostString(bool pBClient)
        {
            string sTemp = "";
            sTemp += hostStringAdd(p.acCode, this.acCode);
            sTemp += hostStringAdd(p.acESDPassCurrent, this.acESDPassCurrent);
            sTemp += hostStringAdd(p.acESDPrompt, this.acESDPrompt);
            sTemp += hostStringAdd(p.acServerEnabled, this.acServerEnabled);
            sTemp += hostStringAdd(p.acServerIP, this.acServerIP);
            sTemp += hostStringAdd(p.acServerRetryMinutes, this.acServerRetryMinutes);
            sTemp += hostStringAdd(p.adminBarcode, this.adminBarcode);
            sTemp += hostStringAdd(p.adminCode, this.adminCode);
            sTemp += hostStringAdd(p.adminTimeout, this.adminTimeout);
            sTemp += hostStringAdd(p.altTestMode, this.altTestMode);
            sTemp += hostStringAdd(p.debugMode, this.debugMode);
            sTemp += hostStringAdd(p.barcode, this.barcode);
            sTemp += hostStringAdd(p.dewPoint, this.dewPoint);
            sTemp += hostStringAdd(p.factoryDefaults, this.factoryDefaults);
            sTemp += hostStringAdd(p.footPlate, this.footPlate);
            sTemp += hostStringAdd(p.hoursOfOperation, this.hoursOfOperation);
            sTemp += hostStringAdd(p.hrDisable, this.hrDisable);
            sTemp += hostStringAdd(p.hrEnable, this.hrEnable);
            sTemp += hostStringAdd(p.humiditylast, this.rhLast);
            sTemp += hostStringAdd(p.idLength, this.idLength);
            sTemp += hostStringAdd(p.idStart, this.idStart);
            sTemp += hostStringAdd(p.idSync, this.idSync);
            sTemp += hostStringAdd(p.imageScan, this.imageScan);
            sTemp += hostStringAdd(p.imageScanFile, this.imageScanFile);
            sTemp += hostStringAdd(p.imageSet, this.imageSet);
            sTemp += hostStringAdd(p.keypad, this.keypad);
            sTemp += hostStringAdd(p.language, this.language);
            sTemp += hostStringAdd(p.leadZerosRemove, this.leadZerosRemove);
            sTemp += hostStringAdd(p.limitRH, this.limitRH);
            sTemp += hostStringAdd(p.limitTemp, this.limitTemp);
            sTemp += hostStringAdd(p.levFH, this.levFH);
            sTemp += hostStringAdd(p.levFL, this.levFL);
            sTemp += hostStringAdd(p.levWH, this.levWH);
            sTemp += hostStringAdd(p.levWL, this.levWL);
            sTemp += hostStringAdd(p.locationName, this.locationName);
            sTemp += hostStringAdd(p.logDays, this.logDays);
            // Written in the same 12-digit form that toDateTime reads back.
            sTemp += hostStringAdd(p.logDeleteLast, this.logDeleteLast.ToString("yyMMddHHmmss"));
            sTemp += hostStringAdd(p.loginTestID, this.loginTestID);
            sTemp += hostStringAdd(p.loginUserID, this.loginUserID);
            sTemp += hostStringAdd(p.loginUnknown, this.loginUnknown);
            sTemp += hostStringAdd(p.netServices, this.netServices);
            // winXiPort is emitted here and again in the second client block. parse keeps the last
            // occurrence, and both carry the same value.
            if (pBClient)
            {
                sTemp += hostStringAdd(p.netIPAddress, this.netIPAddress);
                sTemp += hostStringAdd(p.netMac, this.netMac);
                sTemp += hostStringAdd(p.netPort, this.netPort);
                sTemp += hostStringAdd(p.winXiPort, this.winXiPort);
            }
            sTemp += hostStringAdd(p.noLoginTest, this.noLoginTest);
            sTemp += hostStringAdd(p.operationMode, this.operationMode);
            sTemp += hostStringAdd(p.pinDays, this.pinDays);
            sTemp += hostStringAdd(p.pinChecking, this.pinChecking);
            sTemp += hostStringAdd(p.pinRetry, this.pinRetry);
            sTemp += hostStringAdd(p.screenscapture, this.screencapture);
            sTemp += hostStringAdd(p.tempLast, this.tempLast);
            sTemp += hostStringAdd(p.tempC, this.tempC.ToString());
            sTemp += hostStringAdd(p.tempFreq, this.tempFreq.ToString());
            sTemp += hostStringAdd(p.timeClockCode, this.timeClockCode);
            sTemp += hostStringAdd(p.timeClockESDTest, this.timeClockESDTest);
            sTemp += hostStringAdd(p.timeClockIn, this.timeClockIn);
            sTemp += hostStringAdd(p.timeClockOut, this.timeClockOut);
            sTemp += hostStringAdd(p.timeFormat, this.timeFormat);
            sTemp += hostStringAdd(p.timerLed, this.timerLed);
            sTemp += hostStringAdd(p.timerRelay, this.timerRelay);
            sTemp += hostStringAdd(p.timerTest, this.timerTest);
            sTemp += hostStringAdd(p.transactionArchive, this.transactionArchive);
            sTemp += hostStringAdd(p.unknownIDTest, this.unknownIDTest);
            sTemp += hostStringAdd(p.volBuz, this.volBuz);
            // Second client-only block, placed after volBuz, carrying the port names and xiVer.
            if (pBClient)
            {
                sTemp += hostStringAdd(p.winXiPort, this.winXiPort);
                sTemp += hostStringAdd(p.winSE655Port, this.winSE655Port);
                sTemp += hostStringAdd(p.xiPort, this.xiPort);
                sTemp += hostStringAdd(p.xiVer, this.xiVer);
            }
            return sTemp.TrimEnd('|');
        }

        /// <summary>
        /// Relies on ToString for the value: bools give "True" or "False" and enums give their
        /// member names, the exact text parse compares against. A null value would throw here,
        /// while the string overload below treats null as empty under string concatenation.
        /// </summary>
        private string hostStringAdd(p pP,object pV)
        {
            return (pP.ToString() + "=" + pV.ToString() + "|");
        }
        private string hostStringAdd(p pP, string pV)
        {
            return (pP.ToString() + "=" + pV + "|");
        }
        /// <summary>
        /// Gives the enum member's name, which is the key text parse matches each item against.
        /// </summary>
        private string ps(p pP)
        {
            return (pP.ToString());
        }

        /// <summary>
        /// Member names are the keys in the preference files and host strings, matched
        /// case-sensitively by parse. Renaming a member stops existing files from loading that
        /// setting. Member order carries no meaning, because only the names are written.
        /// </summary>
        public enum p
        {
            acCode, acESDPassCurrent, acESDPrompt, acServerEnabled, acServerIP, acServerRetryMinutes, acVerifyMode,
            adminBarcode, adminCode, adminTimeout,
            altTestMode, barcode, debugMode,
            demoMode, demoSetDefaults, demoShowSetup, dewPoint,
            factoryDefaults, footPlate, footPlateVer, hoursOfOperation,
            hrDisable, hrEnable, humiditylast, idLength, idStart, idSync, imageScan, imageScanFile, imageScanBarCode, imageScanHID, imageSet,
            keypad, language,
            limitTemp, limitRH, leadZerosRemove, levFH, levFL, levWH, levWL,
            locationName, logBarcode, logCom, logNet,
            logDays, logDeleteLast,
            loginTestID, loginUserID, loginUnknown,
            netEna, netIPAddress, netMac, netPort, netServices,
            noLoginTest, operationMode,
            pinDays, pinChecking, pinRetry,
            screenscapture, smartLogSerialNumber,
            tempLast, tempC, tempFreq, timeClockCode, timeClockESDTest, timeClockIn, timeClockOut,
            timeFormat, timerLed, timerRelay, timerTest, transactionArchive, unknownIDTest,
            v5IDMax, v5IDMin, v5SN, volBuz, volSpk,
            winXiPort, winSE655Port,
            xiPort, xiVer         
        };

        /// <summary>
        /// Splits on '|' and then splits each item on '='. The part before the first '=' is the
        /// key, and only the text between the first and second '=' is the value, trimmed and
        /// stripped of CR and ESC. Keys are tested in a fixed chain, and the first match assigns
        /// the value and moves to the next item. Unknown keys, items without '=', and items whose
        /// handling throws are skipped one at a time without stopping the rest.
        /// </summary>
        public void parse(string pS)
        {
            /*
             * # Adding an item
             * - Add to public variables
             * - Add to enum
             * - Add to parse if lines()
             **/
            int ln = 0;
            foreach (string lS in pS.Split('|')) // Line == "ln"
            {
                ln++;
                try
                {
                    string[] s = lS.Split('=');
                    if (s.Length > 1)
                    {
                        string a1 = s[0];
                        // Trim already removes surrounding CR and LF; the replaces also remove
                        // them, and ESC, from inside the value.
                        string a2 = s[1].Trim();
                        a2 = a2.Replace(cr, "");
                        a2 = a2.Replace(crlf, "");
                        a2 = a2.Replace(esc, "");
                        // Each bool key sets false, not its default, when the value is anything
                        // but "True"; a key that is absent keeps the current value.
                        if (a1 == ps(p.acCode)) { acCode = a2 == bTrue; continue; }
                        if (a1 == ps(p.acESDPassCurrent)) { acESDPassCurrent = a2 == bTrue; continue; }
                        if (a1 == ps(p.acESDPrompt)) { acESDPrompt = a2 == bTrue; continue; }
                        if (a1 == ps(p.acServerEnabled)) { acServerEnabled = a2 == bTrue; continue; }
                        if (a1 == ps(p.acServerIP)) { acServerIP = a2; continue; }
                        if (a1 == ps(p.acServerRetryMinutes)) { acServerRetryMinutes = toInt(a2); continue; }
                        if (a1 == ps(p.adminBarcode)) { adminBarcode = a2; continue; }
                        if (a1 == ps(p.adminCode)) { adminCode = a2; continue; }
                        if (a1 == ps(p.adminTimeout)) { adminTimeout = toInt(a2); continue; }
                        if (a1 == ps(p.altTestMode)) { altTestMode = a2 == bTrue; continue; }
                        if (a1 == ps(p.barcode)) { barcode = a2 == bTrue; continue; }
                        if (a1 == ps(p.debugMode)) { debugMode = a2 == bTrue; continue; }
                        if (a1 == ps(p.demoMode)) { demoMode = a2 == bTrue; continue; }
                        if (a1 == ps(p.demoSetDefaults)) { demoSetDefaults = a2 == bTrue; continue; }
                        if (a1 == ps(p.demoShowSetup)) { demoShowSetup = a2 == bTrue; continue; }
                        if (a1 == ps(p.dewPoint)) { dewPoint = (a2 == bTrue ? true : false); continue; }
                        if (a1 == ps(p.factoryDefaults)) { factoryDefaults = a2 == bTrue; continue; }
                        if (a1 == ps(p.footPlate)) { footPlate = a2 == bTrue; continue; }
                        if (a1 == ps(p.footPlateVer)) { footPlateVer = a2; continue; }
                        if (a1 == ps(p.hoursOfOperation)) { hoursOfOperation = a2 == bTrue; continue; }
                        if (a1 == ps(p.hrDisable)) { hrDisable = a2; continue; }
                        if (a1 == ps(p.hrEnable)) { hrEnable = a2; continue; }
                        if (a1 == ps(p.humiditylast)) { rhLast = a2; continue; }
                        if (a1 == ps(p.idLength)) { idLength = toInt(a2); continue; }
                        if (a1 == ps(p.idStart)) { idStart = toInt(a2); continue; }
                        if (a1 == ps(p.idSync)) { idSync = a2; continue; }
                        // An unrecognised imageScan value leaves the current setting unchanged.
                        if (a1 == ps(p.imageScan)) {
                            if (a2 == (imageScanType.BarCode).ToString()) { imageScan = imageScanType.BarCode; continue; }
                            if (a2 == (imageScanType.Custom).ToString()) { imageScan = imageScanType.Custom; continue; }
                            if (a2 == (imageScanType.HID).ToString()) { imageScan = imageScanType.HID; continue; }
                            continue;
                        }
                        if (a1 == ps(p.imageScanFile)) { imageScanFile = a2; continue; }
                        if (a1 == ps(p.imageScanBarCode)) { imageScanBarCode = a2; continue; }
                        if (a1 == ps(p.imageScanHID)) { imageScanHID = a2; continue; }
                        if (a1 == ps(p.imageSet)) { imageSet = a2; continue; }
                        if (a1 == ps(p.keypad)) { keypad = a2 == bTrue; continue; }
                        if (a1 == ps(p.limitRH)) { limitRH = toInt(a2); continue; }
                        if (a1 == ps(p.limitTemp)) { limitTemp = toInt(a2); continue; }
                        // Language is matched by enum name. An unknown name matches none of these
                        // lines and leaves language unchanged.
                        if (a1 == ps(p.language) && a2 == (languages.English).ToString()) { language = languages.English; continue; }
                        if (a1 == ps(p.language) && a2 == (languages.Japanese).ToString()) { language = languages.Japanese; continue; }
                        if (a1 == ps(p.language) && a2 == (languages.Spanish).ToString()) { language = languages.Spanish; continue; }
                        if (a1 == ps(p.language) && a2 == (languages.ChineseSimplified).ToString()) { language = languages.ChineseSimplified; continue; }
                        if (a1 == ps(p.language) && a2 == (languages.ChineseTraditional).ToString()) { language = languages.ChineseTraditional; continue; }
                        if (a1 == ps(p.language) && a2 == (languages.Korean).ToString()) { language = languages.Korean; continue; }
                        if (a1 == ps(p.leadZerosRemove)) { leadZerosRemove = a2 == bTrue; continue; }
                        if (a1 == ps(p.locationName)) { locationName = a2; continue; }
                        if (a1 == ps(p.levFH)) { levFH = a2; continue; }
                        if (a1 == ps(p.levFL)) { levFL = a2; continue; }
                        if (a1 == ps(p.levWH)) { levWH = a2; continue; }
                        if (a1 == ps(p.levWL)) { levWL = a2; continue; }
                        if (a1 == ps(p.logDays)) { logDays = toInt(a2); continue; }
                        // A malformed timestamp resets logDeleteLast to the default DateTime
                        // instead of keeping the old value.
                        if (a1 == ps(p.logDeleteLast)) { logDeleteLast = this.toDateTime(a2); continue; }
                        if (a1 == ps(p.loginTestID)) { loginTestID = a2 == bTrue; continue; }
                        if (a1 == ps(p.loginUserID)) { loginUserID = a2 == bTrue; continue; }
                        if (a1 == ps(p.loginUnknown)) { loginUnknown = a2 == bTrue; continue; }
                        if (a1 == ps(p.netServices)) { netServices = a2 == bTrue; continue; }
                        // Any text other than AccessControl or TimeClock, including an empty
                        // value, selects ESDTest.
                        if (a1 == ps(p.operationMode))
                        {
                            operationMode = (a2 == operationModeType.AccessControl.ToString()) ? operationModeType.AccessControl :
                                (a2 == operationModeType.TimeClock.ToString()) ? operationModeType.TimeClock :
                                operationModeType.ESDTest;
                            continue;
                        }
                        if (a1 == ps(p.pinDays)) { this.pinDays = toInt(a2); continue; }
                        if (a1 == ps(p.pinChecking)) { this.pinChecking = a2 == bTrue; continue; }
                        if (a1 == ps(p.pinRetry)) { pinRetry = toInt(a2); continue; }
                        if (a1 == ps(p.netEna)) { netEna = a2 == bTrue; continue; }
                        if (a1 == ps(p.netIPAddress)) { netIPAddress = a2; continue; }
                        if (a1 == ps(p.netMac)) { netMac = a2; continue; }
                        if (a1 == ps(p.netPort)) { netPort = a2; continue; }
                        if (a1 == ps(p.noLoginTest)) { noLoginTest = a2; continue; }
                        if (a1 == ps(p.screenscapture)) { screencapture = a2 == bTrue; continue; }
                        if (a1 == ps(p.timeClockCode)) { timeClockCode = a2 == bTrue; continue; }
                        if (a1 == ps(p.timeClockESDTest)) { timeClockESDTest = a2 == bTrue; continue; }
                        if (a1 == ps(p.timeClockIn)) { timeClockIn = a2 == bTrue; continue; }
                        if (a1 == ps(p.timeClockOut)) { timeClockOut = a2 == bTrue; continue; }
                        if (a1 == ps(p.tempLast)) { tempLast = a2; continue; }
                        if (a1 == ps(p.tempC)) { tempC = a2 == bTrue; continue; }
                        if (a1 == ps(p.tempFreq)) { tempFreq = toInt(a2); continue; }
                        if (a1 == ps(p.timeFormat)) { timeFormat = a2; continue; }
                        if (a1 == ps(p.timerLed)) { timerLed = toInt(a2); continue; }
                        if (a1 == ps(p.timerRelay)) { timerRelay = toInt(a2); continue; }
                        if (a1 == ps(p.timerTest)) { timerTest = toInt(a2); continue; }
                        if (a1 == ps(p.transactionArchive)) { transactionArchive = a2 == bTrue; continue; }
                        // Values numerically above 6 are stored as "6", so "9" becomes "6".
                        // Non-numeric text gives toInt 0 and is stored unchanged.
                        if (a1 == ps(p.unknownIDTest))
                        {
                            if (toInt(a2) > 6) a2 = (6).ToString();
                            unknownIDTest = a2;
                            continue;
                        }
                        if (a1 == ps(p.volBuz)) { volBuz = toInt(a2); continue; }
                        // An empty value is stored as "?", so a later save writes "?" for these
                        // three fields rather than an empty value.
                        if (a1 == ps(p.v5IDMax)) { v5IDMax = (a2 == "") ? "?" : a2; continue; }
                        if (a1 == ps(p.v5IDMin)) { v5IDMin = (a2 == "") ? "?" : a2; continue; }
                        if (a1 == ps(p.v5SN)) { v5SN = (a2 == "") ? "?" : a2; continue; }
                        if (a1 == ps(p.winXiPort)) { winXiPort = a2; continue; }
                        if (a1 == ps(p.winSE655Port)) { winSE655Port = a2; continue; }
                        if (a1 == ps(p.xiPort)) { xiPort = a2; continue; }
                        if (a1 == ps(p.xiVer)) { xiVer = a2; continue; }
                    }
                }
                catch { }
            } // End foreach
            // Runs after every item has been read, so footPlate=False anywhere in the input forces
            // unknownIDTest and noLoginTest to "1" regardless of their own entries. It also
            // applies when footPlate was already false from an earlier load and this input does
            // not mention it.
            if (!footPlate)
            {
                unknownIDTest = (1).ToString();
                noLoginTest = (1).ToString();

            }
        }

        //=== Save =============================================================
        public string errLine(Exception x)
        {
            // Frame 0 of the exception's stack trace is the method that threw. GetFileLineNumber
            // gives 0 when no debug symbols are available, and CRs in the message become '|'.
            try
            {
                System.Diagnostics.StackTrace st = new System.Diagnostics.StackTrace(x, true);
                System.Diagnostics.StackFrame sf = st.GetFrame(0);
                return "Line:" + sf.GetFileLineNumber().ToString() + ": Error:" + x.Message.Replace('\r', '|');
            }
            catch
            {
                // Falls back to the bare message if building the trace line fails, for example
                // when the trace has no frames.
                return x.Message;
            }
        }

        /// <summary>
        /// Switches prefFile to the custom file for the life of this object, so every later save
        /// also writes SLPXI.custom.pref.
        /// </summary>
        public void saveCustom()
        {
            prefFile = appPath + "SLPXI.custom.pref";
            save("");
        }
        /// <summary>
        /// Same as save(string) called with an empty argument.
        /// </summary>
        public void save()
        {
            save("");
        }
        /// <summary>
        /// The new text is written beside the old file first, and the old file is replaced only
        /// when that write succeeds, so a failed write keeps the settings on disk. pCallFrom is
        /// not used.
        /// </summary>
        public void save(string pCallFrom)
        {
            // Writes one CRLF-terminated key=value line per setting, which init reads back line by
            // line. Unlike prefSLP, this includes the network fields, the ports, footPlateVer,
            // imageScanBarCode, imageScanHID and the v5 fields.
            string sTemp = "";
            sTemp += getLine(p.acCode, this.acCode);
            sTemp += getLine(p.acESDPassCurrent, this.acESDPassCurrent);
            sTemp += getLine(p.acESDPrompt, this.acESDPrompt);
            sTemp += getLine(p.acServerEnabled, this.acServerEnabled);
            sTemp += getLine(p.acServerIP, this.acServerIP);
            sTemp += getLine(p.acServerRetryMinutes, this.acServerRetryMinutes);
            sTemp += getLine(p.adminBarcode, this.adminBarcode);
            sTemp += getLine(p.adminCode, this.adminCode);
            sTemp += getLine(p.adminTimeout, this.adminTimeout);
            sTemp += getLine(p.altTestMode, this.altTestMode);
            sTemp += getLine(p.barcode, this.barcode);
            sTemp += getLine(p.debugMode, this.debugMode);
            sTemp += getLine(p.demoMode, this.demoMode);
            sTemp += getLine(p.demoSetDefaults, this.demoSetDefaults);
            sTemp += getLine(p.demoShowSetup, this.demoShowSetup);
            sTemp += getLine(p.dewPoint, this.dewPoint);
            sTemp += getLine(p.factoryDefaults, this.factoryDefaults);
            sTemp += getLine(p.footPlate, this.footPlate);
            sTemp += getLine(p.footPlateVer, this.footPlateVer);
            sTemp += getLine(p.hoursOfOperation, this.hoursOfOperation);
            sTemp += getLine(p.hrDisable, this.hrDisable);
            sTemp += getLine(p.hrEnable, this.hrEnable);
            sTemp += getLine(p.humiditylast, this.rhLast);
            sTemp += getLine(p.idLength, this.idLength);
            sTemp += getLine(p.idStart, this.idStart);
            sTemp += getLine(p.idSync, this.idSync);
            sTemp += getLine(p.imageScan, this.imageScan);
            sTemp += getLine(p.imageScanFile, this.imageScanFile);
            sTemp += getLine(p.imageScanBarCode, this.imageScanBarCode);
            sTemp += getLine(p.imageScanHID, this.imageScanHID);
            sTemp += getLine(p.imageSet, this.imageSet);
            sTemp += getLine(p.operationMode, this.operationMode);
            sTemp += getLine(p.keypad, this.keypad);
            sTemp += getLine(p.language, this.language);
            sTemp += getLine(p.leadZerosRemove, this.leadZerosRemove);
            sTemp += getLine(p.locationName, this.locationName);
            sTemp += getLine(p.limitRH, this.limitRH);
            sTemp += getLine(p.limitTemp, this.limitTemp);
            sTemp += getLine(p.levFH, this.levFH);
            sTemp += getLine(p.levFL, this.levFL);
            sTemp += getLine(p.levWH, this.levWH);
            sTemp += getLine(p.levWL, this.levWL);
            sTemp += getLine(p.logDays, this.logDays);
            // Saved in the 12-digit form that toDateTime parses on load.
            sTemp += getLine(p.logDeleteLast, this.logDeleteLast.ToString("yyMMddHHmmss"));
            sTemp += getLine(p.loginTestID, this.loginTestID);
            sTemp += getLine(p.loginUserID, this.loginUserID);
            sTemp += getLine(p.loginUnknown, this.loginUnknown);
            sTemp += getLine(p.netEna, this.netEna);
            sTemp += getLine(p.netIPAddress, this.netIPAddress);
            sTemp += getLine(p.netMac, this.netMac);
            sTemp += getLine(p.netPort, this.netPort);
            sTemp += getLine(p.netServices, this.netServices);            
            sTemp += getLine(p.pinDays, this.pinDays);
            sTemp += getLine(p.pinChecking, this.pinChecking);
            sTemp += getLine(p.pinRetry, this.pinRetry);
            sTemp += getLine(p.screenscapture, this.screencapture);
            sTemp += getLine(p.timeClockCode, this.timeClockCode);
            sTemp += getLine(p.timeClockESDTest, this.timeClockESDTest);
            sTemp += getLine(p.timeClockIn, this.timeClockIn);
            sTemp += getLine(p.timeClockOut, this.timeClockOut);
            sTemp += getLine(p.tempLast, this.tempLast);
            sTemp += getLine(p.tempC, this.tempC);
            sTemp += getLine(p.tempFreq, this.tempFreq);
            sTemp += getLine(p.unknownIDTest, this.unknownIDTest);
            sTemp += getLine(p.noLoginTest, this.noLoginTest);
            sTemp += getLine(p.timeFormat, this.timeFormat);
            sTemp += getLine(p.timerLed, this.timerLed);
            sTemp += getLine(p.timerRelay, this.timerRelay);
            sTemp += getLine(p.transactionArchive, this.transactionArchive);
            sTemp += getLine(p.timerTest, this.timerTest);
            sTemp += getLine(p.v5IDMax, this.v5IDMax);
            sTemp += getLine(p.v5IDMin, this.v5IDMin);
            sTemp += getLine(p.v5SN, this.v5SN);
            sTemp += getLine(p.volBuz, this.volBuz);
            sTemp += getLine(p.winXiPort, this.winXiPort);
            sTemp += getLine(p.winSE655Port, this.winSE655Port);
            sTemp += getLine(p.xiPort, this.xiPort);
            sTemp += getLine(p.xiVer, this.xiVer);
            // FileWriteAllText also reports failure when the new file is missing or empty, so an
            // empty write never replaces the existing settings.
            if (!FileWriteAllText(prefFile + ".new", sTemp)) return;
            // File.Move throws when the target already exists, so the old file is deleted first.
            if (System.IO.File.Exists(prefFile))
            {
                System.IO.File.Delete(prefFile);
            }
            System.IO.File.Move(prefFile + ".new", prefFile);
        }
        /// <summary>
        /// Object overload: bools and enums turn into the names parse expects. The string overload
        /// below skips that conversion and treats null as empty.
        /// </summary>
        private string getLine(p pP, object pVal)
        {
            return pP.ToString() + "=" + pVal.ToString() + crlf;
        }
        private string getLine(p pP, string pVal)
        {
            return pP.ToString() + "=" + pVal + crlf;
        }

        /// <summary>
        /// Returns true only when the write succeeds, the file exists with at least one byte, and,
        /// off Windows, the sync command can be started; any exception gives false. Process.Start
        /// does not wait for sync to finish, so the flush may still be running when this returns.
        /// </summary>
        public bool FileWriteAllText(string pFile, string pData)
        {
            try
            {
                File.WriteAllText(pFile, pData);
            }
            catch
            {
                return (false);
            }
            if (!File.Exists(pFile)) return false;
            if (new FileInfo(pFile).Length < 1) return false;
            try
            {
                if (!isWindows)
                    Process.Start("sync", "");
            }
            catch
            {
                return (false);
            }
            return (true);
        }


    }
}
