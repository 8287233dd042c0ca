''' <summary>
''' Scans COM ports for each selected Smartlog device and shows what each one reports in a grid,
''' with one row per device keyed by its node ID. RunPortScan walks the selected devices and tries
''' the ports in order through _x3Get until one answers. _x3Get reads the settings one at a time and
''' pushes each into the row through _updateScanPage as soon as it arrives. Timer1 keeps the clock
''' column ticking from a millisecond offset stored in each row's Tag, and it is stopped while a
''' scan rebuilds the grid. _init must run before the grid is used.
''' </summary>
Public Class uc_scanp

    ''' <summary>
    ''' Set after the first _init so the grid is formatted and headed only once, while the timer
    ''' restart in _init still happens on every call.
    ''' </summary>
    Public _isLoaded As Boolean
    ''' <summary>
    ''' Selects which grid cell _updateScanPage writes; the shown code only compares members by
    ''' name, never by their numeric values.
    ''' </summary>
    Public Enum scanTyp
        status = 11
        firm = 12
        idProperties = 2
        idCount = 5
        lastSync = 6
        defaultTest = 3
        relay = 1
        timeOfDay = 4
        pinEnabled = 8
        pinRetry = 9
        timeClockEnabled = 10
        other = 7
    End Enum
    Public Sub _init()
        ' Started before the load check so each return to this control resumes the clock refresh
        ' that _sleep stopped.
        Timer1.Start()
        If _isLoaded = True Then Exit Sub
        Try
            ' Column keys are separated by ^; the same keys are used by every _setVal, _colResize
            ' and _find call here, so renaming one means renaming it everywhere.
            ResultGrid._formatGrid("nid^firm^status^ids^idcount^lastsync^deftest^relay^time^pin^retry^tc^other")
            ResultGrid._footSet(False)
            ResultGrid._colHeadSet("nid", "Net" & vbCrLf & "ID")
            ResultGrid._colHeadSet("firm", "Version")
            ResultGrid._colHeadSet("status", "Port" & vbCrLf & "Status")
            ResultGrid._colHeadSet("ids", "ID Start/" & vbCrLf & "Length")
            ResultGrid._colHeadSet("idcount", "ID" & vbCrLf & "Count")
            ResultGrid._colHeadSet("lastsync", "Last Sync" & vbCrLf & "Time")
            ResultGrid._colHeadSet("deftest", "Test" & vbCrLf & "Default")
            ResultGrid._colHeadSet("relay", "Relay" & vbCrLf & "Time")
            ResultGrid._colHeadSet("time", "Clock" & vbCrLf & "Time")
            ResultGrid._colHeadSet("pin", "PIN")
            ResultGrid._colHeadSet("retry", "PIN Retry Limit")
            ResultGrid._colHeadSet("tc", "Time" & vbCrLf & "Clock")
            ResultGrid._colHeadSet("other", "Other")
            _colWidthReset()
            ResultGrid._splitRestore()
            ResultGrid._noSelect = True
            ResultGrid._resize()
        Catch ex As Exception

        End Try
        _isLoaded = True
    End Sub
    Public Sub _sleep()
        Timer1.Stop()
    End Sub
    ''' <summary>
    ''' Sets fixed widths for every column except "other", which keeps whatever width the grid gives
    ''' it.
    ''' </summary>
    Public Sub _colWidthReset()
        Try
            ResultGrid._colResize("nid", 30)
            ResultGrid._colResize("firm", 50)
            ResultGrid._colResize("status", 48)
            ResultGrid._colResize("ids", 55)
            ResultGrid._colResize("idcount", 40)
            ResultGrid._colResize("lastsync", 80)
            ResultGrid._colResize("deftest", 60)
            ResultGrid._colResize("relay", 40)
            ResultGrid._colResize("time", 80)
            ResultGrid._colResize("pin", 40)
            ResultGrid._colResize("retry", 85)
            ResultGrid._colResize("tc", 40)
            ResultGrid._resize()
        Catch ex As Exception

        End Try
    End Sub
    Public Sub SaveLayout()
        ResultGrid._splitSave()
    End Sub
    Private Sub btnScan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnScan.Click
        RunPortScan()
    End Sub
    Public Sub RunPortScan()
        ' Halted so Timer1_Tick does not rewrite clock cells while rows are cleared and rebuilt.
        Timer1.Stop()
        Try
            MainForm.Registry.write("wait", "")
            MainForm._logIt(New SmartlogDevice(".."), "Start Port Scan" & vbTab & "".PadLeft(25, "."c))
            ' If no devices or no ports are chosen, the scan ends early, and the timer resumes
            ' only when rows from an earlier scan are still in the grid.
            If MainForm._getSls() = False Then Timer1.Enabled = ResultGrid._rowCount() > 0 : Exit Sub
            If MainForm._getPorts() = False Then Timer1.Enabled = ResultGrid._rowCount() > 0 : Exit Sub
            MainForm._cursorWait()
            ResultGrid._clearData()
            MainForm.Registry.write("thread_cmd", "")
            For Each S As SmartlogDevice In MainForm.SelectedSmartlogs
                ' A device becomes Online only when a port passes _x3Get, so a device that answers
                ' on no port keeps Offline.
                S.status = "Offline"
                ' Either the wait monitor returning False or a "cancel" value in the wait entry
                ' jumps straight to the cleanup at get_out, so later devices get no row.
                If MainForm.Waiter._mon("") = False Then GoTo get_out
                If MainForm.Registry.check("wait", "cancel") = True Then GoTo get_out
                Dim R As Integer = _newRow(S)
                ResultGrid._setVal("nid", R, S.NodeId)
                For Each P As String In MainForm._spPorts
                    ' A cancel here ends only this device's port loop and closes the monitor; the
                    ' status update below still runs for this device.
                    If MainForm.Waiter._mon("Scan " & P & " - ID: " & S.NodeId) = False Then MainForm._logIt("Scan Canceled") : MainForm.Waiter._monClose() : Exit For
                    System.Threading.Thread.Sleep(0)
                    ' The first port that passes wins; for example, with COM1 and COM3 selected
                    ' and the device on COM3, COM1 fails the version check and COM3 is recorded.
                    If _x3Get(S, P) = True Then
                        S.port = P
                        S.status = "Online"
                        Exit For
                    End If
                Next P
                ' Rewrites the status cell after the port loop so that a device found on no port
                ' ends up as red Offline.
                _updateScanPage(S, scanTyp.status)
            Next S
        Catch ex As Exception
        End Try
' Reached when the loops finish, on a cancel, or when the loop throws, so logging, monitor, cursor
' and port cleanup run on each of those paths.
get_out:
        MainForm._logIt(New SmartlogDevice(".."), "End Port Scan" & vbTab & "".PadLeft(25, "."c))
        MainForm.Waiter._monClose()
        MainForm._cursorArrow()
        MainForm._spClose()
        If ResultGrid._rowCount() > 0 Then Timer1.Start()
    End Sub
    ''' <summary>
    ''' Adds a grid row and fills every column with "?", so a value that is never read stays marked
    ''' as unknown; returns the new row index.
    ''' </summary>
    Private Function _newRow(ByVal pX3 As SmartlogDevice) As Integer
        Dim r As Integer = ResultGrid._add()
        Try
            For i As Integer = 0 To ResultGrid._colMax()
                ResultGrid._setVal(i, r, "?")
            Next i
        Catch ex As Exception

        End Try
        Return r
    End Function
    Private Sub btnReport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReport.Click
        Try
            ' A _rowMax below zero means the grid has no rows.
            If ResultGrid._rowMax() < 0 Then MsgBox("No data in port scan table", MsgBoxStyle.OkOnly, "No Data") : Exit Sub
            Dim _rep As _cReport = New _cReport("Port Scan", ResultGrid.dg)
            Dim _r As New dlg_report
            _r._init(_rep)
            _r.ShowDialog(Me)
        Catch ex As Exception
        End Try
    End Sub
    Private Sub btnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClear.Click
        ResultGrid._clearData()
    End Sub
    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        Try
            MainForm.Globals._help("Scan Ports Help", "To scan ports," & vbCrLf & vbCrLf _
                                & "- Select one or more Smarlogs (00 to 63)" & vbCrLf _
                                & "- Select one or more COM Ports" & vbCrLf _
                                & "- Click (Scan Ports)" & vbCrLf)
        Catch ex As Exception
        End Try
    End Sub
    Private Sub btnSplit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSplit.Click
        ResultGrid._splitToggle()
        ResultGrid._resize()
    End Sub
    Private Sub uc_scanp_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize
        ResultGrid._resize()
    End Sub
    ''' <summary>
    ''' A failed version check returns False before any cell is written, which is how RunPortScan
    ''' tells that the device is not on this port. An exception later also returns False, and cells
    ''' already filled keep their values. Each read is followed by its page update, so the row fills
    ''' in as the device answers.
    ''' </summary>
    Public Function _x3Get(ByRef pX3 As SmartlogDevice, ByVal pPort As String) As Boolean
        Try
            If pX3._checkX3Ver(pPort, True) = False Then Return False
            _updateScanPage(pX3, scanTyp.status)
            _updateScanPage(pX3, scanTyp.firm)
            pX3._getIDProperties(pPort)
            _updateScanPage(pX3, scanTyp.idProperties)
            pX3._getIDCount(pPort)
            _updateScanPage(pX3, scanTyp.idCount)
            pX3.lastsync = "?"
            ' Only SlV4 and later types report a last sync; older types show "NA".
            If pX3.DLType >= SmartlogDevice._DLTypeVal.SlV4 Then
                pX3._syncGet(pPort)
            Else
                pX3._checkX3Ver(pPort, True)
                pX3.lastsync = "NA"
            End If
            _updateScanPage(pX3, scanTyp.lastSync)
            pX3._getDefaultTest(pPort)
            _updateScanPage(pX3, scanTyp.defaultTest)
            pX3._getRelayTime(pPort)
            _updateScanPage(pX3, scanTyp.relay)
            pX3._getPINEnabled(pPort)
            _updateScanPage(pX3, scanTyp.pinEnabled)
            pX3._getPINRetry(pPort)
            _updateScanPage(pX3, scanTyp.pinRetry)
            pX3._getTimeClockEnabled(pPort)
            _updateScanPage(pX3, scanTyp.timeClockEnabled)
            pX3._getTime(pPort)
            _updateScanPage(pX3, scanTyp.timeOfDay)
            ' Serial number and memory-full mode are read for every type, but _updateScanPage
            ' shows them, together with ID min and max, only for SlV4 and later.
            pX3._SNGet(pPort)
            pX3._getMemFullMode(pPort)
            If pX3.DLType >= SmartlogDevice._DLTypeVal.SlV4 Then
                pX3._getIDMin(pPort)
                pX3._getIDMax(pPort)
            End If
            _updateScanPage(pX3, scanTyp.other)
        Catch ex As Exception
            Return False
        End Try
        Return True
    End Function
    ''' <summary>
    ''' Finds the row by node ID and writes the one cell chosen by pTyp. A device with no row, or a
    ''' lookup that throws, writes nothing, and a value outside the enum leaves through Case Else.
    ''' </summary>
    Public Sub _updateScanPage(ByVal pX3 As SmartlogDevice, ByVal pTyp As scanTyp)
        Dim R As Integer = -1
        Try
            R = ResultGrid._find("nid", pX3.NodeId)
        Catch ex As Exception
            Exit Sub
        End Try
        If R < 0 Then Exit Sub
        MainForm._logRefresh()
        Try
            Select Case pTyp
                Case scanTyp.status
                    ' An online status shows the port above the status text in green, for example
                    ' "COM3" then "Online"; anything else shows Offline in red.
                    ResultGrid._setVal("status", R, IIf(pX3.status.ToLower().Contains("online"), pX3.port & vbCrLf & pX3.status, "Offline"))
                    ResultGrid._cellForeColor("status", R, IIf(pX3.status.ToLower().Contains("online"), Color.Green, Color.Red))
                Case scanTyp.firm
                    ResultGrid._setVal("firm", R, pX3.DLType.ToString.Replace("_", " ") & vbCrLf & pX3.firm)
                    ' The raw firmware text is kept in the cell Tag; Timer1_Tick reads its first
                    ' character to decide how seconds are shown.
                    ResultGrid.dg(ResultGrid._getColNum("firm"), R).Tag = pX3.firm
                Case scanTyp.relay
                    ' "005" means half a second; otherwise the first two characters of the text
                    ' are whole seconds, so "030" gives "03" and is shown as "3 sec".
                    If pX3.relay.ToString = "005" Then
                        ResultGrid._setVal("relay", R, "0.5 sec")
                    Else
                        ResultGrid._setVal("relay", R, CInt(Mid(pX3.relay.ToString, 1, 2)).ToString & " sec")
                    End If
                Case scanTyp.idCount
                    ResultGrid._setVal("idcount", R, pX3.idcount)
                Case scanTyp.idProperties
                    ResultGrid._setVal("ids", R, pX3.idStart.ToString & " / " & pX3.idLen.ToString)
                Case scanTyp.defaultTest
                    ResultGrid._setVal("deftest", R, pX3.TestDescription)
                Case scanTyp.timeOfDay
                    ' The device clock offset from the PC, in milliseconds, is stored in the row
                    ' Tag, and the cell shows PC time plus that offset. For example, -90000 shows
                    ' a time 90 seconds behind the PC, and the timer reuses the Tag to keep the
                    ' cell current.
                    ResultGrid.dg.Rows(R).Tag = pX3.timeOffset
                    ResultGrid._setVal("time", R, Now.AddMilliseconds(ResultGrid.dg.Rows(R).Tag).ToString("dd-MMM-yyyy") & " " & Now.AddMilliseconds(ResultGrid.dg.Rows(R).Tag).ToString("hh:mm:ss tt"))
                Case scanTyp.lastSync
                    ResultGrid._setVal("lastsync", R, pX3.lastsync)
                Case scanTyp.pinEnabled
                    ResultGrid._setVal("pin", R, IIf(pX3.pinEnabled = "Y", "Yes", "No"))
                Case scanTyp.pinRetry
                    ResultGrid._setVal("retry", R, pX3.pinRetry)
                Case scanTyp.timeClockEnabled
                    ResultGrid._setVal("tc", R, IIf(pX3.tcEnabled = "Y", "Yes", "No"))
                Case scanTyp.other
                    If pX3.DLType >= SmartlogDevice._DLTypeVal.SlV4 Then
                        ' ID min and max are added only when the ID count is not "0"; older types
                        ' get an empty cell.
                        ResultGrid._setVal("other", R, "SN=" & pX3.SerialNumber & vbCrLf _
                                & "MF-Mode(" & pX3.memFullMode & ")" _
                                & IIf(pX3.idcount = "0", "", vbCrLf & "ID Min " & pX3.idMin & vbCrLf & "ID Max " & pX3.idMax))
                    Else
                        ResultGrid._setVal("other", R, "")
                    End If
                Case Else
                    Exit Sub
            End Select
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' The timer is stopped during the loop and restarted after it, so ticks never overlap. Rows
    ''' whose Tag is not numeric have no time reading and are left alone.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Timer1.Stop()
        ' With no rows the timer stays stopped until a scan or _init starts it again.
        If ResultGrid._rowCount() < 1 Then Exit Sub
        For i As Integer = 0 To ResultGrid._rowCount() - 1
            If IsNumeric(ResultGrid.dg.Rows(i).Tag) Then
                System.Threading.Thread.Sleep(0)
                Dim firm_type As String = Mid(ResultGrid.dg(ResultGrid._getColNum("firm"), i).Tag, 1, 1)
                ' For firmware text starting with "4", the seconds come from the offset time. For
                ' others, "xx" is not a format specifier and survives formatting, then is replaced
                ' by the PC's own seconds, so only hours and minutes follow the offset.
                If firm_type = "4" Then
                    ResultGrid._setVal("time", i, Now.AddMilliseconds(ResultGrid.dg.Rows(i).Tag).ToString("dd-MMM-yyyy") & " " & Now.AddMilliseconds(ResultGrid.dg.Rows(i).Tag).ToString("hh:mm:ss tt"))
                Else
                    ResultGrid._setVal("time", i, Now.AddMilliseconds(ResultGrid.dg.Rows(i).Tag).ToString("dd-MMM-yyyy") & " " & Now.AddMilliseconds(ResultGrid.dg.Rows(i).Tag).ToString("hh:mm:xx tt").Replace("xx", Now.ToString("ss")))
                End If
            End If
        Next
        Timer1.Start()
    End Sub
End Class
