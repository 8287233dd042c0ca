' Collects a snapshot of the running machine (processes, memory, drives, user roles, processors,
' OS, serial ports, network addresses, time zone, a registry round-trip and license registry keys)
' into four grids, and can copy them into a report. _init formats the grids once and calls
' _getProcesses. _getProcesses clears all four grids, fills ProcessGrid first and then derives the
' summary and memory-in-use figures from ProcessGrid's rows, so the process listing must come
' before those sections. Almost every section sits in a Try that discards errors, so a failing
' section simply leaves its rows out. btnRpt_Click copies the grids into a seven-column grid for
' the report dialog.
Imports System.IO
Imports System.Net
Imports Microsoft.VisualBasic.ApplicationServices
Imports System.ComponentModel


Public Class uc_sysck

    ''' <summary>
    ''' Set True at the end of _init even when the setup Try failed, so a failed first load is not
    ''' retried by later _init calls.
    ''' </summary>
    Public _isloaded As Boolean = False

    ''' <summary>
    ''' Caret-separated strings give the column keys that _setVal, _colResize and _colAlign later
    ''' use, optionally followed by a matching caret-separated list of header texts.
    ''' </summary>
    Public Sub _init()
        Try
            If _isloaded Then Exit Sub

            SystemGrid._formatGrid("typ^itm^val")
            SystemGrid._colHeadVis(False)
            SystemGrid._footSet(False)


            DetailGrid._formatGrid("typ^itm^val")
            DetailGrid._colHeadVis(False)
            DetailGrid._footSet(False)
            DetailGrid._colAlign("val", DataGridViewContentAlignment.MiddleRight)

            ProcessGrid._formatGrid("proc^id^mem^hndls^threads^resp^mmod", "Process^ID^Memory^Handles^Threads^Responding^Process Name")
            ProcessGrid._footSet(False)

            ProcessSummaryGrid._formatGrid("pcnt^hcnt^tcnt^rcnt", "Process Count^Handle Count^Thread Count^Not Responding")
            ProcessSummaryGrid._colResize("pcnt", 120)
            ProcessSummaryGrid._colResize("hcnt", 120)
            ProcessSummaryGrid._colResize("tcnt", 120)
            ProcessSummaryGrid._footSet(False)

            ' Must run before the "Windows Shared" rows below, because _getProcesses clears
            ' DetailGrid and would wipe them.
            _getProcesses()


            Dim key As Microsoft.Win32.RegistryKey
            ' Opened read-only. If the key is missing, key is Nothing and the next line throws
            ' into the outer Catch, which skips the remaining setup, though _isloaded still
            ' becomes True.
            key = My.Computer.Registry.LocalMachine.OpenSubKey("SYSTEM\CurrentControlSet\Control\Session Manager\SubSystems", False)

            ' The value is split on single spaces. A token such as "Key=Value" becomes the row
            ' "Windows Shared", "Key", "Value". A token without "=" has no index 1, throws, and is
            ' skipped by the inner Try.
            Dim values() As String = key.GetValue("Windows").ToString().Split(" "c)
            key.Close()
            Dim s As String


            For Each s In values
                Try
                    DetailGrid._add(New String() {"Windows Shared", s.Split("="c)(0), s.Split("="c)(1)})
                Catch ex As Exception
                End Try
            Next
            ' Resets the last column to left alignment after the rows are added.
            DetailGrid.dg.Columns(DetailGrid.dg.ColumnCount - 1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft

        Catch ex As Exception

        End Try
        _isloaded = True
    End Sub


    Public Sub SaveSettings()
    End Sub


    ''' <summary>
    ''' Fills every grid in a fixed order; later sections read values that earlier ones stored. The
    ''' busy monitor is opened first, and _monClose at the end sits outside every Try so it still
    ''' runs when sections fail.
    ''' </summary>
    Private Sub _getProcesses()
        Try
            Dim procList As String
            Dim count As Integer
            Dim curProcess As Process
            Dim tmpi As Long


            MainForm.Waiter._mon("Reading System Information")

            SystemGrid._clearData()
            DetailGrid._clearData()
            ProcessGrid._clearData()
            ProcessSummaryGrid._clearData()

            count = 0
            tmpi = 0
            procList = ""
            Dim ports As String() = {}

            ProcessGrid._clearData()
            Try
                ' _add returns the new row index, which each _setVal uses. Only MainModule has its
                ' own Try (some processes refuse access and show "?"). Any other property that
                ' throws ends the loop, keeping the rows added so far and skipping the sort.
                For Each curProcess In Process.GetProcesses

                    count = ProcessGrid._add()
                    ProcessGrid._setVal("proc", count, curProcess.ProcessName)
                    ProcessGrid._setVal("id", count, curProcess.Id)
                    ProcessGrid._setVal("mem", count, curProcess.WorkingSet64)
                    ProcessGrid._setVal("threads", count, curProcess.Threads.Count)
                    ProcessGrid._setVal("hndls", count, curProcess.HandleCount)
                    Try
                        ProcessGrid._setVal("mmod", count, curProcess.MainModule.FileName)
                    Catch ex As Exception
                        ProcessGrid._setVal("mmod", count, "?")
                    End Try
                    ' The "Yes"/"No" text is what the not-responding total later tests by looking
                    ' for "N".
                    ProcessGrid._setVal("resp", count, IIf(curProcess.Responding, "Yes", "No"))

                Next

                ' Sorts on column 0, which is "proc" because it is first in the format string, so
                ' rows are listed by process name.
                ProcessGrid.dg.Sort(ProcessGrid.dg.Columns(0), System.ComponentModel.ListSortDirection.Ascending)
            Catch ex As Exception
            End Try

            ' -------- process totals
            Try
                ProcessSummaryGrid._clearData()
                ' The summary grid holds a single row, index 0, which all four totals write to.
                ProcessSummaryGrid._add()
                ProcessSummaryGrid._setVal("pcnt", 0, ProcessGrid._rowCount.ToString)


                Try
                    tmpi = 0
                    ' count is reused as the row index. A cell that fails conversion to Long is
                    ' skipped, so the total covers only readable rows. Formatting with "0,0" turns
                    ' 45321 into "45,321".
                    For count = 0 To ProcessGrid._rowCount - 1
                        Try
                            tmpi += ProcessGrid._getValue("hndls", count)
                        Catch ex As Exception
                        End Try
                    Next
                Catch ex As Exception
                End Try
                ProcessSummaryGrid._setVal("hcnt", 0, tmpi.ToString("0,0"))

                Try
                    tmpi = 0
                    For count = 0 To ProcessGrid._rowCount - 1
                        Try
                            tmpi += ProcessGrid._getValue("threads", count)
                        Catch ex As Exception
                        End Try
                    Next
                Catch ex As Exception
                End Try
                ProcessSummaryGrid._setVal("tcnt", 0, tmpi.ToString("0,0"))

                Try
                    tmpi = 0
                    For count = 0 To ProcessGrid._rowCount - 1
                        Try
                            ' Adds 1 for each "No" cell. For example, three "No" rows and forty
                            ' "Yes" rows give "3".
                            tmpi += IIf(ProcessGrid._getValue("resp", count).ToString.Contains("N"), 1, 0)
                        Catch ex As Exception
                        End Try
                    Next
                    ProcessSummaryGrid._setVal("rcnt", 0, tmpi.ToString("0"))
                Catch ex As Exception
                End Try

            Catch ex As Exception
            End Try
            ' -------- process totals ended


            ' ================== MEMORY PHYSICAL 
            Dim tmpMphyNotfree As Long = 0
            Dim tmpMphyIsFree As Long = 0
            Dim tmpC As String
            Try
                ' "In Use" is the sum of the working sets of the listed processes, not a figure
                ' reported by the OS. It therefore depends on ProcessGrid already being filled.
                For count = 0 To ProcessGrid._rowCount - 1
                    Try
                        tmpMphyNotfree += ProcessGrid._getValue("mem", count)
                    Catch ex As Exception
                    End Try
                Next
                DetailGrid._add(New String() {"Memory Physical", "In Use", tmpMphyNotfree.ToString("0,0")})
            Catch ex As Exception
            End Try


            Try
                tmpMphyIsFree = My.Computer.Info.AvailablePhysicalMemory
                Dim tmpMphyTotal As Long = My.Computer.Info.TotalPhysicalMemory
                ' The "0,000" format pads to at least four digits with grouping.
                DetailGrid._add(New String() {"Memory Physical", "Total", tmpMphyTotal.ToString("0,000")})
                ' Gives "0%" when the total is below 1, so there is no division by zero. For
                ' example, 2,000,000,000 available of 8,000,000,000 gives "25.0 %".
                DetailGrid._add(New String() {"Memory Physical", "% Free", IIf(tmpMphyTotal < 1, "0%", ((tmpMphyIsFree / tmpMphyTotal) * 100).ToString("0.0") + " %")})
            Catch ex As Exception
            End Try
            ' VIRTUAL MEMORY
            ' ===================
            Dim tmpMVisFree As Long = 0

            Try
                tmpMVisFree = My.Computer.Info.AvailableVirtualMemory
                Dim tmpMVTotal As Long = My.Computer.Info.TotalVirtualMemory
                DetailGrid._add(New String() {"Memory Virtual", "Total", tmpMVTotal.ToString("0,0")})
                tmpC = ""
                ' A total below 1 shows "0%" with the raw in-use and free values appended. The
                ' same text is the fallback if the division or formatting throws.
                If tmpMVTotal < 1 Then
                    Try
                        tmpC = "0%, mu=" + tmpMphyNotfree.ToString + ", mv=" + tmpMVisFree.ToString
                    Catch ex As Exception
                    End Try
                Else
                    Try
                        tmpC = ((tmpMVisFree / tmpMVTotal) * 100).ToString("0.0") + " %"
                    Catch ex As Exception
                        tmpC = "0%, mu=" + tmpMphyNotfree.ToString + ", mv=" + tmpMVisFree.ToString
                    End Try
                End If

                DetailGrid._add(New String() {"Memory Virtual", "% Free", tmpC})
            Catch ex As Exception
            End Try

            '--------------------
            ' DRIVES
            '--------------------
            Try
                tmpi = 0
                procList = ""
                Dim drvLow As String = ""
                ' Only drives reporting IsReady are counted. "C:\" is stored as "C:". A drive is
                ' low when free/total is under 0.05: for example, 4 GB free of 100 GB gives 0.04,
                ' so it is listed. Low drive names are joined with no separator.
                For Each di As IO.DriveInfo In My.Computer.FileSystem.Drives

                    If di.IsReady = True Then
                        tmpi += 1
                        procList = procList + Replace(di.Name, "\", "") + ", "
                        If (di.AvailableFreeSpace / di.TotalSize) < 0.05 Then
                            drvLow = drvLow + Replace(di.Name, "\", "")
                        End If
                    End If
                Next

                DetailGrid._add(New String() {"Drives", "Available", tmpi.ToString})
                ' Drops the trailing ", ". With no ready drive, procList is empty and Left gets -2
                ' and throws, so the Names and "> 95% Full" rows are skipped.
                DetailGrid._add(New String() {"Drives", "Names", Microsoft.VisualBasic.Left(procList, procList.Length - 2)})
                If drvLow = "" Then
                    drvLow = "0"
                End If
                DetailGrid._add(New String() {"Drives", "> 95% Full", drvLow})

            Catch ex As Exception
            End Try


            '--------------------
            ' USER                
            '--------------------
            SystemGrid._add(New String() {"User", "Name", My.User.Name})
            SystemGrid._add(New String() {"User", "Role", getUserRoles()})


            '---------------------
            ' Computer
            '---------------------
            SystemGrid._add(New String() {"Computer", "Name", My.Computer.Name})


            '
            ' PROCESSOR DETAIL
            '
            Try
                Dim procInfo As String = ""
                Dim loop1 As Integer = 0

                ' Probes processor subkeys 0 through 3 only, so at most four processors are
                ' listed. GetValue gives Nothing for a missing subkey, and that index is passed
                ' over.
                Do Until loop1 > 3
                    procInfo = CType(My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\HARDWARE\DESCRIPTION\System\CentralProcessor\" + loop1.ToString, "ProcessorNameString", Nothing), String)

                    If procInfo IsNot Nothing Then
                        ' Collapses runs of spaces in the name string to single spaces.
                        Do While procInfo.Contains("  ")
                            procInfo = procInfo.Replace("  ", " ")
                        Loop
                        ' The label is loop1 plus one, so subkey 0 is shown as processor 1.
                        SystemGrid._add("Processor", loop1 + (1).ToString, procInfo)
                    End If

                    procInfo = ""
                    loop1 = loop1 + 1
                Loop
            Catch ex As Exception
            End Try


            '--------------
            'OS
            Dim osDetail As String = ""
            ' Each OS piece has its own Try. A failing piece adds nothing, including its " / "
            ' separator, and the rest are still appended.
            Try
                osDetail = My.Computer.Info.OSVersion
            Catch ex As Exception
            End Try

            Try
                osDetail = osDetail + " / " + My.Computer.Info.OSFullName.ToString
            Catch ex As Exception
            End Try

            Try
                osDetail = osDetail + " / " + My.Computer.Info.OSPlatform
            Catch ex As Exception
            End Try

            Try
                SystemGrid._add(New String() {"OS", "Ver/Name/Type", osDetail})
            Catch ex As Exception
            End Try


            'COM
            '-----
            Try
                tmpi = 0
                procList = ""

                ' With no serial ports this becomes ReDim ports(-1), an empty array, giving "Count
                ' = 0" and an empty list.
                ReDim ports(My.Computer.Ports.SerialPortNames.Count - 1)
                Dim curPort As String

                For Each curPort In My.Computer.Ports.SerialPortNames
                    ' Port names are turned into two-digit numbers so the string sort below orders
                    ' them numerically: COM10 and COM3 (Mono: /dev/ttyS10, /dev/ttyS3) become "10" and
                    ' "03" and sort as 03, 10. A name that is not "COM" or "/dev/ttyS" plus digits
                    ' makes CInt throw, and the whole COM Ports row is skipped.
                    ports(tmpi) = CInt(curPort.Replace("COM", "").Replace("/dev/ttyS", "")).ToString("00")
                    tmpi = tmpi + 1
                Next

                tmpi = 0

                System.Array.Sort(ports)

                For Each curPort In ports
                    tmpi = tmpi + 1
                    If procList = "" Then
                        procList = procList + curPort
                    Else
                        procList = procList + ", " + curPort
                    End If
                Next

                ' For example, ports COM3 and COM1 give "Count = 2" and "01, 03".
                SystemGrid._add(New String() {"COM Ports", "Count = " + tmpi.ToString, procList})

            Catch ex As Exception
            End Try

        Catch ex As Exception
        End Try

        '---------------
        'host names and ips
        Try

            Dim ipc As Integer = 0
            Dim ips As String = ""
            ' ipsGet fills ips and adds to ipc through ByRef, so ipc must start at 0. The address
            ' lookup runs before the adapter check, and the status row replaces the address row
            ' when no network is available.
            ipsGet(ips, ipc)

            If Not My.Computer.Network.IsAvailable Then
                SystemGrid._add(New String() {"Network", "Status", "No Network Adapters Enabled"})
            Else
                SystemGrid._add(New String() {"Network", "Addresses = " + ipc.ToString, ips})
            End If

        Catch ex As Exception
        End Try

        '---------------
        'time time zones
        Try
            SystemGrid._add(New String() {"Date/Time", "Current Time", Now.ToString("dd-MMM-yyy HH:mm:ss tt")})
            ' The offset comes from gmtDiffString in whole hours, for example "GMT +2, " followed
            ' by the standard zone name.
            SystemGrid._add(New String() {"Date/Time", "Time Zone", "GMT " + gmtDiffString() + ", " + TimeZone.CurrentTimeZone.StandardName})
            SystemGrid._add(New String() {"Date/Time", "Format", "Culture=" + My.Computer.Info.InstalledUICulture.Name + ",  Date Order=" + My.Application.Culture.DateTimeFormat.ShortDatePattern})
        Catch ex As Exception
        End Try

        ' REGISTRY TEST                
        '----------------------------
        Try
            ' A known value is written under "regtest" through MainForm.Registry and read back.
            ' Write and read are reported separately, so a read can fail even after a passing
            ' write.
            Dim tmpV As String = "ABCabc123"
            Dim tmpSR As String

            If Not MainForm.Registry.write("regtest", tmpV) Then
                tmpSR = "Write - FAIL, "
            Else
                tmpSR = "Write - PASS, "
            End If

            If (MainForm.Registry.read("regtest") <> tmpV) Then
                tmpSR = tmpSR + "Read - FAIL"
            Else
                tmpSR = tmpSR + "Read - PASS"
            End If

            SystemGrid._add(New String() {"Registry Test", "Status", tmpSR})

            Dim s As String = ""
            Dim sp As String = "HKEY_LOCAL_MACHINE\SOFTWARE\TEAM BASIC"
            ' regread returns "" when a value cannot be read, so each key's fields are added only
            ' when its app_version is present. The row appears only if at least one key or the
            ' dongle check contributed text.
            If regread(sp, "app_version") <> "" Then
                s = s + "TB:" + regread(sp, "app_version")
                s = s + "  SN:" + regread(sp, "ws_sn")
                s = s + "  LIC:" + regread(sp, "ws_lic")
            End If
            sp = "HKEY_LOCAL_MACHINE\SOFTWARE\TEAM"
            If regread(sp, "app_version") <> "" Then
                s = s + "  TE:" + regread(sp, "app_version")
            End If
            If checkUSBDongle() Then
                s = s + "  USBKEY Installed"
            End If
            If s <> "" Then
                SystemGrid._add(New String() {"TEAM License", "Status", s})
            End If

        Catch ex As Exception
        End Try
        MainForm.Waiter._monClose()

    End Sub

    ''' <summary>
    ''' Refuses to run with an empty SystemGrid. Otherwise it builds a throwaway seven-column grid
    ''' with blank headers and adds, in order, system and detail rows, a separator, the process list
    ''' with its headers, another separator and the summary. Then it hands the grid to the report
    ''' dialog.
    ''' </summary>
    Private Sub btnRpt_Click(sender As System.Object, e As System.EventArgs) Handles ReportButton.Click
        Try

            Dim tmpc As Integer = 0
            Dim tmpcol As Integer
            If SystemGrid.dg.RowCount < 1 Then
                MsgBox("No data in system scan.", MsgBoxStyle.OkOnly, "No Data")
                Exit Sub
            End If

            My.Forms.MainForm._cursorWait()
            Dim rptg As New uc__ancestor_dg()

            rptg._formatGrid("1^2^3^4^5^6^7", "^^^^^^")
            rptg._add(New String() {"SYSTEM DETAILS", "", ""})
            rptg._add(New String() {"Type", "Description", "Data"})
            For tmpc = 0 To SystemGrid._rowCount - 1
                rptg._add(New String() {CType(SystemGrid._getValue(0, tmpc), String), CType(SystemGrid._getValue(1, tmpc), String), CType(SystemGrid._getValue(2, tmpc), String)})
            Next
            For tmpc = 0 To DetailGrid._rowCount - 1
                rptg._add(New String() {CType(DetailGrid._getValue(0, tmpc), String), CType(DetailGrid._getValue(1, tmpc), String), CType(DetailGrid._getValue(2, tmpc), String)})
            Next
            ' Separator row: each cell is a run of one repeated character, with widths 20, 15 and
            ' 35, then 10 for the last four columns.
            rptg._add(New String() {"".PadLeft(20, Chr(151).ToString), "".PadLeft(15, Chr(151).ToString), "".PadLeft(35, Chr(151).ToString), "".PadLeft(10, Chr(151).ToString), "".PadLeft(10, Chr(151).ToString), "".PadLeft(10, Chr(151).ToString), "".PadLeft(10, Chr(151).ToString)})

            rptg._add(New String() {"PROCESS LIST", "", ""})
            tmpc = rptg._add(New String() {ProcessGrid._colHeadGet(0), ProcessGrid._colHeadGet(1), ProcessGrid._colHeadGet(2), ProcessGrid._colHeadGet(3), ProcessGrid._colHeadGet(4), ProcessGrid._colHeadGet(5), ProcessGrid._colHeadGet(6)})
            For tmpc = 0 To ProcessGrid._rowCount - 1
                rptg._add(New String() {CType(ProcessGrid._getValue(0, tmpc), String), CType(ProcessGrid._getValue(1, tmpc), String), CType(ProcessGrid._getValue(2, tmpc), String), CType(ProcessGrid._getValue(3, tmpc), String), CType(ProcessGrid._getValue(4, tmpc), String), CType(ProcessGrid._getValue(5, tmpc), String), CType(ProcessGrid._getValue(6, tmpc), String)})
            Next
            rptg._add(New String() {"".PadLeft(20, Chr(151).ToString), "".PadLeft(15, Chr(151).ToString), "".PadLeft(35, Chr(151).ToString), "".PadLeft(10, Chr(151).ToString), "".PadLeft(10, Chr(151).ToString), "".PadLeft(10, Chr(151).ToString), "".PadLeft(10, Chr(151).ToString)})
            rptg._add(New String() {"PROCESS SUMMARY", "", ""})
            ' Transposes the one-row summary, so each summary column becomes a report row of
            ' header text and value.
            For tmpcol = 0 To ProcessSummaryGrid.dg.ColumnCount - 1
                tmpc = rptg._add(New String() {ProcessSummaryGrid._colHeadGet(tmpcol), CType(ProcessSummaryGrid._getValue(tmpcol, 0), String)})
            Next

            ' The report takes the grid's DataGridView directly. ShowDialog(Me) blocks until the
            ' report dialog is closed.
            Dim cr As New _cReport("System Scan", rptg.dg, False)
            Dim d As New dlg_report()
            d._init(cr)
            d.ShowDialog(Me)

        Catch ex As Exception
        End Try

    End Sub


    ''' <summary>
    ''' Any exception during the read is turned into an empty string, so callers can test against ""
    ''' without a Try.
    ''' </summary>
    Private Function regread(ByVal pK As String, ByVal pNam As String) As String
        Try
            Return CStr(My.Computer.Registry.GetValue(pK, pNam, ""))
        Catch ex As Exception
        End Try
        Return ""
    End Function

    ''' <summary>
    ''' Tests nine built-in roles in a fixed order and appends each match with ", ", then trims the
    ''' final separator. For example, Administrator and User give "Administrator, User". With no
    ''' match, Left gets -2 and throws, and the Catch returns "".
    ''' </summary>
    Function getUserRoles() As String
        Dim urtmp As String = ""
        Try
            If My.User.IsInRole(BuiltInRole.AccountOperator) Then
                urtmp = urtmp + "AccountOperator, "
            End If

            If My.User.IsInRole(BuiltInRole.Administrator) Then
                urtmp = urtmp + "Administrator, "
            End If

            If My.User.IsInRole(BuiltInRole.BackupOperator) Then
                urtmp = urtmp + "BackupOperator, "
            End If

            If My.User.IsInRole(BuiltInRole.Guest) Then
                urtmp = urtmp + "Guest, "
            End If

            If My.User.IsInRole(BuiltInRole.PowerUser) Then
                urtmp = urtmp + "PowerUser, "
            End If

            If My.User.IsInRole(BuiltInRole.PrintOperator) Then
                urtmp = urtmp + "PrintOperator, "
            End If

            If My.User.IsInRole(BuiltInRole.Replicator) Then
                urtmp = urtmp + "Replicator, "
            End If

            If My.User.IsInRole(BuiltInRole.SystemOperator) Then
                urtmp = urtmp + "SystemOperator, "
            End If

            If My.User.IsInRole(BuiltInRole.User) Then
                urtmp = urtmp + "User, "
            End If
            ' The result is assigned to the function name, and the Return after the Try passes it
            ' back.
            getUserRoles = Microsoft.VisualBasic.Left(urtmp, urtmp.Length - 2)
        Catch ex As Exception
            Return ""
        End Try
        Return getUserRoles
    End Function

    ''' <summary>
    ''' Resolves this computer's own name through DNS and keeps only addresses that ipIsValid
    ''' accepts, joined by ", ". pS is reset but pC is only incremented. Returns True when at least
    ''' one address was kept. With none, Left gets -2 and throws, returning False.
    ''' </summary>
    Public Function ipsGet(ByRef pS As String, ByRef pC As Integer) As Boolean
        pS = ""
        Try
            Dim ipEntry As IPHostEntry
            ipEntry = Dns.GetHostEntry(My.Computer.Name)

            Dim i As Integer = 0
            For i = 0 To ipEntry.AddressList.Length - 1
                Try
                    If ipIsValid(ipEntry.AddressList(i).ToString()) Then
                        pC = pC + 1
                        pS = pS + ipEntry.AddressList(i).ToString() + ", "
                    End If
                Catch ex As Exception
                End Try
            Next
            pS = Microsoft.VisualBasic.Left(pS, pS.Length - 2)
            If pC > 0 Then Return True

        Catch ex As Exception

        End Try
        Return False
    End Function
    Public Function ipIsValid(ByRef pIp As String) As Boolean

        Dim octets As String()
        Try
            octets = pIp.Split("."c)
            If octets.Length <> 4 Then Return False
            If CType(octets(0), Integer) >= 0 AndAlso CType(octets(0), Integer) <= 255 _
            AndAlso CType(octets(1), Integer) >= 0 AndAlso CType(octets(1), Integer) <= 255 _
            AndAlso CType(octets(2), Integer) >= 0 AndAlso CType(octets(2), Integer) <= 255 _
            AndAlso CType(octets(3), Integer) >= 0 AndAlso CType(octets(3), Integer) <= 255 _
            Then
                Return True
            End If
        Catch ex As Exception
        End Try
        Return False
    End Function
    ''' <summary>
    ''' Prefixes "+" for zero or positive offsets, so 2 gives "+2" and -5 gives "-5". Returns ""
    ''' only if gmtDiff itself throws.
    ''' </summary>
    Public Function gmtDiffString() As String


        Try
            Dim tmpGmd As Integer = gmtDiff()

            If tmpGmd >= 0 Then
                Return "+" + tmpGmd.ToString
            Else
                Return tmpGmd.ToString
            End If
        Catch ex As Exception
        End Try
        Return ""
    End Function
    ''' <summary>
    ''' Subtracts GMT ticks from local ticks and returns only the Hours component, so minutes are
    ''' dropped. For example, an offset of +5:30 returns 5.
    ''' </summary>
    Public Function gmtDiff() As Integer
        Try
            Dim tmpGm As DateTime
            Dim l As DateTime

            tmpGm = My.Computer.Clock.GmtTime
            l = My.Computer.Clock.LocalTime
            Dim ts As New TimeSpan(l.Ticks - tmpGm.Ticks)
            Return ts.Hours
        Catch ex As Exception
        End Try
        Return 0
    End Function


    ''' <summary>
    ''' Queries WMI late-bound on the local machine ("."), walks every Win32_PnPEntity, and returns
    ''' True at the first entry whose Description exactly matches the string. Any failure, including
    ''' WMI being unavailable, gives False.
    ''' </summary>
    Private Function checkUSBDongle() As Boolean
        Try
            Dim tmpComputer As String = "."
            Dim tmpwmi As Object
            Dim tmpObjWMIService As Object = GetObject("winmgmts:\\" & tmpComputer & "\root\cimv2")
            Dim tmpColItems As Object = tmpObjWMIService.ExecQuery("Select * From Win32_PnPEntity")

            For Each tmpwmi In tmpColItems
                If tmpwmi.Description = "USB Dongle - Software Protection Device" Then
                    Return True
                End If
            Next

        Catch ex As Exception
        End Try
        Return False
    End Function
    ' ==================================================================
    '
    ' ==================================================================
    Private Sub btnRefresh_Click(sender As System.Object, e As System.EventArgs) Handles btnRefresh.Click
        ' Rebuilds every grid. The "Windows Shared" rows are added only in _init after
        ' the scan, so they are not restored here.
        _getProcesses()
    End Sub


    Private Sub dg2_Load(sender As System.Object, e As System.EventArgs) Handles DetailGrid.Load

    End Sub
End Class
