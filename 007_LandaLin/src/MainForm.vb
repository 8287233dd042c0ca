' Hosts the main window: it restores and saves settings through the shared Registry object,
' switches one of four lazily built panels into ContentPanel, and offers public serial send and
' receive methods. On load, the stored baud rate, wait time, checked ports, checked node ids, last
' page and splitter positions are applied. On closing, the same keys are written back, so key
' names and formats used in both places must stay in step. All serial traffic goes through one
' SerialPort field that _spOpen reopens only when the requested port differs. The three
' SendAndReceive methods share the form's receive buffers, so calls must not overlap. Two logs are
' kept: logMain for messages through _logIt, and logDebug for raw sent and received text, which
' _logSR fills only in debug mode.
Option Explicit On


Public Class MainForm

    ''' <summary>
    ''' Shared instances; Waiter is constructed with this same Registry object.
    ''' </summary>
    Public Shared Registry As New _cREGISTRY()
    Public Shared Globals As New _cGLOBAL()
    Public Shared Waiter As New _cWait(Registry)
    ''' <summary>
    ''' The same objects under the names the shared classes use (F.R, F.G, FM.G).
    ''' </summary>
    Public Shared R As _cREGISTRY = Registry
    Public Shared G As _cGLOBAL = Globals

    Public _appName As String = My.Application.Info.AssemblyName
    Public _appTitle As String = My.Application.Info.Title
    Public _appVer As String = My.Application.Info.Version.ToString
    ''' <summary>
    ''' Starts False, so MainForm_Load takes its value from the stored app_debug setting. It then
    ''' drives the debug controls, the S/R log pane and all _logSR output.
    ''' </summary>
    Public _appDebug As Boolean
    Public _appLogVis As Boolean
    ''' <summary>
    ''' Rebuilt by _getSlsChecked, with one SmartlogDevice per checked node id, in list order.
    ''' </summary>
    Public SelectedSmartlogs() As SmartlogDevice
    ''' <summary>
    ''' Holds the port of the last _spOpen call; until then it carries the label "..".
    ''' </summary>
    Public CurrentSmartlog As New SmartlogDevice("..")
    ''' <summary>
    ''' Filled by _getPorts with platform port names such as COM3 or /dev/ttyS3, built from the
    ''' padded list labels.
    ''' </summary>
    Public _spPorts() As String
    ''' <summary>
    ''' The single port used by every send method. It is Nothing until the first _spOpen, and the
    ''' Try blocks around its uses absorb the resulting NullReferenceException.
    ''' </summary>
    Private _sp As IO.Ports.SerialPort
    ''' <summary>
    ''' _spS, _spB and _spL are the reply text, chunk buffer and chunk length, reused by every
    ''' exchange, so only one exchange may run at a time.
    ''' </summary>
    Private _spS As String
    Private _spB() As Byte
    Private _spL As Integer
    Private _spEnc As Text.Encoding = System.Text.Encoding.ASCII
    ''' <summary>
    ''' Deadline for a reply: the write time plus _spwait milliseconds, where _spwait is com_wait as
    ''' read at the last open.
    ''' </summary>
    Private _spDTEnd As DateTime
    Private _spwait As Integer
    Private _spAscCnt As Integer
    ''' <summary>
    ''' Scratch holder for setting values read during load.
    ''' </summary>
    Private _spRv As String
    ''' <summary>
    ''' Starts at 0, which matches no _pnlType member, so the first _setPanel call always builds and
    ''' shows a panel.
    ''' </summary>
    Public _pnlCur As _pnlType
    Public _pnlScanP As uc_scanp
    Public _pnlSetup As uc_setup
    Public _pnlTestr As uc_testr
    Public SysCheckPanelView As uc_sysck
    Private _pnlPad As Padding = New Padding(2)
    ''' <summary>
    ''' Splitter height taken from the designer at load. The setup page always uses it, and the scan
    ''' and test pages fall back to it.
    ''' </summary>
    Public _splitRightFixedHeight As Integer
    ''' <summary>
    ''' Set only at the very end of MainForm_Load; it keeps Resize and _netTOSet from acting while
    ''' startup is still placing things.
    ''' </summary>
    Private _isLoaded As Boolean
    Private _scanClickCount As Integer '-------number of times scan panel btn is clicked in a row


    Enum _DLTypeVal
        Unknown = 0
        MELLELOR = 1
        SmartlogV3 = 3
        SmartlogV4 = 4
        SmartlogV5 = 5
    End Enum
    ''' <summary>
    ''' last_page stores the member names, not the numbers, through ToString (for example "pSetup"),
    ''' and load compares them as strings.
    ''' </summary>
    Public Enum _pnlType
        all = -1
        pScanP = 1000
        pSetup = 1001
        pTestr = 1002
        SysCheckPage = 1003
    End Enum

    ''' <summary>
    ''' Restores state in a fixed order: debug flag, form placement, port list, log visibility,
    ''' baud, wait, checked ports, node ids, last page, then splitters. _ComPortsGet must fill the
    ''' list before the stored port checks are applied, and the 64 node items must exist before nids
    ''' is applied. An exception jumps past the remaining steps, but _showHideDebug and _isLoaded
    ''' still run after the Try.
    ''' </summary>
    Private Sub MainForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim p As String
        Dim i As Integer
        Dim pS As String
        Try

            ' The stored setting can only turn the flag on; it never clears a flag that is already
            ' set.
            If Not _appDebug Then _appDebug = Registry.check("app_debug", "Y")

            Me.Text = _appTitle
            _splitRightFixedHeight = splitRight.SplitterDistance
            VersionLabel.Text = _appVer

            Registry.frmLocGet(Me, True)
            _ComPortsGet(ComPortList)
            ' Debug mode forces the log visible before the flag is read back below.
            If _appDebug Then Registry.write("app_logvis", "Y")
            ' When app_logvis checks true against an empty value, it is written as N, so the read
            ' below sees N in that case.
            If Registry.check("app_logvis", "") Then Registry.write("app_logvis", "N")
            _appLogVis = Registry.check("app_logvis", "Y")
            btnShowHideLog.Checked = _appLogVis
            Call _showHideLog()
            btnDebugMenu.Visible = _appDebug
            btnShowDebugControls.Checked = _appDebug
            logMain.SetTitleAndIndexVisibility("Log", False)
            logDebug.SetTitleAndIndexVisibility("S/R Log", True)

            ' Only 9600, 19200 or 38400 are applied as stored. Anything else, including an empty
            ' setting, goes through _baudSet as 9600, which also writes it back. The GoTo jumps
            ' skip the default so that a valid value is applied once.
            _spRv = Registry.read("com_baud") : Select Case _spRv
                Case "9600" : GoTo tp1
                Case "19200" : GoTo tp1
                Case "38400" : GoTo tp1
                Case Else : _baudSet("9600")
            End Select : GoTo tp0
tp1:        _baudSet(_spRv)
tp0:

            ' Waits of 500 to 5000 ms are kept; any other stored value becomes 2000. That includes
            ' 10000 and 30000, which the menu can store, so those come back as 2000 on the next
            ' start.
            _spRv = Registry.read("com_wait")
            Select Case _spRv
                Case "500" : GoTo tp2
                Case "1000" : GoTo tp2
                Case "2000" : GoTo tp2
                Case "5000" : GoTo tp2
                Case Else : _netTOSet("2000")
            End Select : GoTo tp3
tp2:        _netTOSet(_spRv)
tp3:

            ' The setting holds padded labels joined by ^ with a trailing ^, for example "03^05^",
            ' and the empty last piece is skipped. A label that is no longer listed makes
            ' FindString return -1, SetItemCheckState throws, and that port is dropped silently.
            For Each p In Registry.read("ports").Split("^")
                If p = "" Then GoTo jp1
                Try
                    ComPortList.SetItemCheckState(ComPortList.FindString(p), CheckState.Checked)
                Catch
                End Try
jp1:        Next

            ' Node ids 00 to 63 give 64 items, and each item's index equals its number, which the
            ' nids restore relies on.
            For i = 0 To 63
                SmartlogList.Items.Add(i.ToString("00"))
            Next

            ' Each piece is passed as the item index, so "05" converts to index 5. The empty piece
            ' after the trailing ^ fails conversion and is skipped by the Catch.
            For Each pS In Registry.read("nids").Split("^")
                Try
                    SmartlogList.SetItemCheckState(pS, CheckState.Checked)
                Catch
                End Try
            Next

            ' SysCheckPage is saved on closing but is not matched here, so it reopens on the scan
            ' page like any unknown value.
            _spRv = Registry.read("last_page")

            Select Case _spRv
                Case _pnlType.pScanP.ToString
                    _setPanel(_pnlType.pScanP)

                Case _pnlType.pSetup.ToString
                    _setPanel(_pnlType.pSetup)

                Case _pnlType.pTestr.ToString
                    _setPanel(_pnlType.pTestr)

                Case Else
                    _setPanel(_pnlType.pScanP)

            End Select


            ' A missing or non-numeric value makes CInt throw, which leaves the designer distance
            ' in place; zero or negative values are ignored.
            Try
                If CInt(Registry.read("splitLeft")) > 0 Then SplitLeft.SplitterDistance = CInt(Registry.read("splitLeft"))
            Catch
            End Try

            Try
                If CInt(Registry.read("splitLog")) > 0 Then splitLog.SplitterDistance = CInt(Registry.read("splitLog"))
            Catch
            End Try


        Catch ex As Exception
        End Try
        Call _showHideDebug()
        _isLoaded = True

    End Sub

    ''' <summary>
    ''' Closes the serial port first, then writes back the keys MainForm_Load reads, plus the
    ''' current page and each panel's own save.
    ''' </summary>
    Private Sub MainForm_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing


        Try

            Call _spClose()
            Registry.write("app_debug", IIf(_appDebug, "Y", "N"))
            Registry.write("app_logvis", IIf(_appLogVis, "Y", "N"))
            Registry.frmLocSave(Me)
            Registry.write("wait", "close")
            ' Each panel is saved in its own Try, because a panel that was never opened is Nothing
            ' and would otherwise stop the remaining saves.
            Try : _pnlScanP.SaveLayout() : Catch : End Try
            Try : _pnlSetup._save() : Catch : End Try
            Try : _pnlTestr._save() : Catch : End Try

            Select Case _pnlCur
                Case _pnlType.pScanP
                    Registry.write("last_page", _pnlType.pScanP.ToString)

                Case _pnlType.pSetup
                    Registry.write("last_page", _pnlType.pSetup.ToString)

                Case _pnlType.pTestr
                    Registry.write("last_page", _pnlType.pTestr.ToString)

                Case _pnlType.SysCheckPage
                    Registry.write("last_page", _pnlType.SysCheckPage.ToString)
            End Select

            Dim s As String
            Dim i


            ' Checked labels are joined with a trailing ^; for example, 03 and 10 give "03^10^",
            ' the format the load loop splits.
            s = ""
            For Each i In SmartlogList.CheckedItems
                s &= i.ToString & "^"
            Next
            Registry.write("nids", s)

            s = ""
            For Each i In ComPortList.CheckedItems
                s &= i.ToString & "^"
            Next
            Registry.write("ports", s)

            Registry.write("splitLeft", SplitLeft.SplitterDistance.ToString)
            Registry.write("splitLog", splitLog.SplitterDistance.ToString)

        Catch ex As Exception
        End Try

    End Sub

    Private Sub MainForm_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        ' The setup page keeps the fixed log height through resizing; _isLoaded stops this while
        ' load is still placing the splitters.
        Try : If _pnlCur = _pnlType.pSetup And _isLoaded Then splitRight.SplitterDistance = _splitRightFixedHeight
        Catch : End Try
        _logRefresh()
    End Sub

    ''' <summary>
    ''' Rebuilds pCLB from the serial port names the system reports, as two-digit labels sorted as
    ''' strings.
    ''' </summary>
    Public Sub _ComPortsGet(ByRef pCLB As CheckedListBox)

        Dim i As String
        Dim p As String
        Dim pA() As String

        Try

            pCLB.Items.Clear()

            pA = {}
            i = ""
            For Each p In My.Computer.Ports.SerialPortNames
                i = p
                ' "COM3" (Mono: "/dev/ttyS3") becomes "03", so string sorting matches numeric order
                ' below 100. A name that is not "COM" or "/dev/ttyS" plus digits throws and leaves
                ' the list empty.
                Globals.aAdd(pA, CInt(p.Replace("COM", "").Replace("/dev/ttyS", "")).ToString("00"))
            Next
            ' Padding makes the string sort numeric: 03 sorts before 10, whereas unpadded "10"
            ' would sort before "3".
            Array.Sort(pA)

            For Each p In pA
                pCLB.Items.Add(p)
            Next

        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Remembers the checked labels, rebuilds the list, and rechecks those still present. A port
    ''' that has vanished gives FindString -1 and is dropped in the inner Catch.
    ''' </summary>
    Private Sub btnCOMRefresh_Click(sender As Object, e As EventArgs) Handles btnCOMRefresh.Click

        Dim a() As String
        Dim i As Integer
        Dim p As String

        Try

            a = {}
            For i = 0 To ComPortList.CheckedIndices.Count - 1
                Globals.aAdd(a, ComPortList.Items(ComPortList.CheckedIndices(i).ToString))
            Next
            _ComPortsGet(ComPortList)
            For Each p In a
                Try
                    ComPortList.SetItemCheckState(ComPortList.FindString(p), CheckState.Checked)
                Catch
                End Try
            Next

        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Fills SelectedSmartlogs from the list. When nothing is checked, it shows the selection
    ''' dialog and reads the list again after OK. Returns False on cancel or on an exception.
    ''' </summary>
    Public Function _getSls() As Boolean
        Try
            Call _getSlsChecked()
            If SelectedSmartlogs.Length < 1 Then
                Dim df As New dlg_select_multi_sl
                Call df._init()
                If Not df.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then Return False
                Call _getSlsChecked()
            End If
        Catch ex As Exception
            Return False
        End Try
        Return True
    End Function
    ''' <summary>
    ''' Builds a fresh array on every call, growing it by one slot per checked item; each device is
    ''' created from its label, for example "07".
    ''' </summary>
    Private Sub _getSlsChecked()
        Try
            Dim sl
            SelectedSmartlogs = {}
            For Each sl In SmartlogList.CheckedItems
                ReDim Preserve SelectedSmartlogs(SelectedSmartlogs.Length)
                SelectedSmartlogs(SelectedSmartlogs.Length - 1) = New SmartlogDevice(sl)
            Next
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Shows the port dialog only when nothing is checked and ignores its result. It then converts
    ''' every checked label into a platform port name, and returns False with a message when the
    ''' list is still empty.
    ''' </summary>
    Public Function _getPorts() As Boolean

        Dim f As dlg_select_ports
        Dim p

        Try
            If ComPortList.CheckedItems.Count < 1 Then
                f = New dlg_select_ports
                Call f._init()
                Call f.ShowDialog(Me)
            End If
            _spPorts = {}
            For Each p In ComPortList.CheckedItems
                ' CInt drops the padding again, so "03" becomes "COM3" (Mono on Unix: "/dev/ttyS3").
                Globals.aAdd(_spPorts, IIf(Environment.OSVersion.Platform = PlatformID.Unix, "/dev/ttyS", "COM") & CInt(p).ToString)
            Next
            If _spPorts.Length < 1 Then
                MsgBox("Select Port(s)", vbOKOnly, "No Com Port Selected")
                Return False
            End If
        Catch
            Return False
        End Try

        Return True

    End Function

    Private Sub TodTimer_Tick(sender As System.Object, e As System.EventArgs) Handles TodTimer.Tick

        Try
            TodLabel.Text = Now.ToString
        Catch : End Try

    End Sub

    ''' <summary>
    ''' Repaints the form synchronously, then sleeps 1 ms.
    ''' </summary>
    Public Sub _refresh()
        Try
            Me.Refresh()
            Threading.Thread.Sleep(1)
        Catch
            '----do nothing----
        End Try
    End Sub
    ''' <summary>
    ''' Switches ContentPanel to the requested page. Clicking scan while the scan page is already
    ''' shown pushes _scanClickCount past 1 and asks whether to run a port scan. For example: scan
    ''' gives 1 and builds the page, scan again gives 2 and prompts, setup resets to 0, and scan
    ''' then gives 1 and builds again.
    ''' </summary>
    Public Sub _setPanel(pP As _pnlType)

        If pP = _pnlType.pScanP Then _scanClickCount += 1 Else _scanClickCount = 0
        If _pnlCur = pP Then
            If pP = _pnlType.pScanP And _scanClickCount > 1 Then
                If Not MsgBox("Click Scan Ports button to update scan information." & vbCrLf & vbCrLf & "Do you want to Scan ports now?", vbYesNo, "Scan Now?") = vbYes Then Exit Sub
                _pnlScanP.RunPortScan()
            End If
            Exit Sub
        Else
            Try
                ' Leaving the scan page calls its _sleep; if that panel was never created, the
                ' exception is swallowed.
                If Not pP = _pnlType.pScanP Then
                    _pnlScanP._sleep()
                End If
            Catch
            End Try
            _cursorWait()

            Try
                ' Panels are created once and reused. IIf evaluates both of its arguments, so New
                ' runs on every switch, but once a panel exists only the stored one is kept.
                Dim pObj As New Object
                Select Case pP
                    Case _pnlType.pScanP : _pnlScanP = IIf(_pnlScanP Is Nothing, New uc_scanp, _pnlScanP) : _pnlScanP.Padding = _pnlPad : pObj = _pnlScanP
                    Case _pnlType.pSetup : _pnlSetup = IIf(_pnlSetup Is Nothing, New uc_setup, _pnlSetup) : _pnlSetup.Padding = _pnlPad : pObj = _pnlSetup
                    Case _pnlType.pTestr : _pnlTestr = IIf(_pnlTestr Is Nothing, New uc_testr, _pnlTestr) : _pnlTestr.Padding = _pnlPad : pObj = _pnlTestr
                    Case _pnlType.SysCheckPage : SysCheckPanelView = IIf(SysCheckPanelView Is Nothing, New uc_sysck, SysCheckPanelView) : SysCheckPanelView.Padding = _pnlPad : pObj = SysCheckPanelView
                End Select

                ' pObj is late bound, so BorderStyle, Dock, focus, visible and _init resolve at
                ' run time. _init runs on every switch, not only on creation, and any failure in
                ' it is ignored.
                _pnlCur = pP
                pObj.BorderStyle = BorderStyle.None
                pObj.Dock = DockStyle.Fill
                ContentPanel.Controls.Add(pObj)
                pObj.focus()
                pObj.visible = True
                Try : pObj._init() : Catch : End Try

                ' Each call shows or hides one panel and styles its button. The first image
                ' passed, the _shad resource, is the one the active button displays.
                Call _setPanel(_pnlScanP, btnPScan, (pP = _pnlType.pScanP), My.Resources.it5_btn_scan_shad, My.Resources.it5_btn_scan)
                Call _setPanel(_pnlSetup, btnSetup, (pP = _pnlType.pSetup), My.Resources.it5_btn_setup_shad, My.Resources.it5_btn_setup)
                Call _setPanel(_pnlTestr, btnTestr, (pP = _pnlType.pTestr), My.Resources.it5_btn_test_shad, My.Resources.it5_btn_test)
                Call _setPanel(SysCheckPanelView, btnSysCK, (pP = _pnlType.SysCheckPage), My.Resources.it5_btn_sysck_shad, My.Resources.it5_btn_sysck)
            Catch
            End Try

            Try
                ' With the log shown, the scan and test pages restore their own saved heights,
                ' falling back to the fixed height when the setting is not numeric. The system
                ' check page hides the log without changing _appLogVis, so the next page shows it
                ' again.
                If _appLogVis Then
                    Select Case pP
                        Case _pnlType.pScanP : splitRight.SplitterDistance = If(IsNumeric(Registry.read("split_scan")), CInt(Registry.read("split_scan")), _splitRightFixedHeight)
                        Case _pnlType.pSetup : splitRight.SplitterDistance = _splitRightFixedHeight
                        Case _pnlType.pTestr : splitRight.SplitterDistance = If(IsNumeric(Registry.read("split_test")), CInt(Registry.read("split_test")), _splitRightFixedHeight)
                    End Select
                    Call _showHideLog(CBool(IIf(pP = _pnlType.SysCheckPage, False, _appLogVis)))
                End If

            Catch
            End Try
            Call _showHideDebug()
            _cursorArrow()
            Call logMain._dgRefresh() : Call Me.logDebug._dgRefresh()


        End If


    End Sub

    ''' <summary>
    ''' pObj may be Nothing for a page not built yet; the first Try absorbs that, so the button is
    ''' still styled.
    ''' </summary>
    Private Sub _setPanel(ByRef pObj As Object, ByRef pB As Label, pVis As Boolean, picNor As Image, picShad As Image)

        Try
            pObj.visible = pVis
        Catch
        End Try

        Try
            pB.BorderStyle = BorderStyle.None
            pB.TextAlign = CInt(IIf(pVis, ContentAlignment.TopCenter, ContentAlignment.TopLeft))
            pB.ImageAlign = CInt(IIf(pVis, ContentAlignment.BottomCenter, ContentAlignment.BottomLeft))
            pB.ForeColor = IIf(pVis, Color.Navy, Color.Gray)
            pB.Image = IIf(pVis, picNor, picShad)
        Catch
        End Try
    End Sub

    Private Sub btnPScan_Click(sender As System.Object, e As System.EventArgs) Handles btnPScan.Click

        _setPanel(_pnlType.pScanP)

    End Sub

    Private Sub btnSetup_Click(sender As System.Object, e As System.EventArgs) Handles btnSetup.Click

        _setPanel(_pnlType.pSetup)

    End Sub

    Private Sub btnTestr_Click(sender As Object, e As EventArgs) Handles btnTestr.Click

        _setPanel(_pnlType.pTestr)

    End Sub
    Private Sub btnsysck_Click(sender As Object, e As EventArgs) Handles btnSysCK.Click

        _setPanel(_pnlType.SysCheckPage)

    End Sub

    ''' <summary>
    ''' Message box and text lookup under the names the shared classes call (F.mb, F._fmb, F.fl).
    ''' </summary>
    Public Function mb(ByVal pMessage As String, ByVal pTyp As MsgBoxStyle, ByVal pTitle As String) As DialogResult
        Return MsgBox(pMessage, pTyp, pTitle)
    End Function
    Public Function _fmb(ByVal pMessage As String, ByVal pTyp As MsgBoxStyle, ByVal pTitle As String) As DialogResult
        Return MsgBox(pMessage, pTyp, pTitle)
    End Function
    Public Function fl(ByVal pTxt As String) As String
        Return G._langGetText(pTxt)
    End Function
    Public Sub _cursorWait()
        Me.Cursor = Cursors.WaitCursor
    End Sub
    Public Sub _cursorArrow()
        Me.Cursor = Cursors.Arrow
    End Sub
    Public Sub _cursorHand()
        Me.Cursor = Cursors.Hand
    End Sub
    ''' <summary>
    ''' The handler flips Checked itself, then applies the new state to all 64 items. ClearSelected
    ''' removes the highlight so that only the check marks show.
    ''' </summary>
    Private Sub cbxAll_Click(sender As Object, e As EventArgs) Handles AllSmartlogsBox.Click

        Dim i As Integer
        Try
            AllSmartlogsBox.Checked = Not (AllSmartlogsBox.Checked)
            SmartlogList.ClearSelected()
            For i = 0 To SmartlogList.Items.Count - 1
                SmartlogList.SetItemCheckState(i, IIf(AllSmartlogsBox.Checked, CheckState.Checked, CheckState.Unchecked))
            Next
        Catch : End Try

    End Sub
    Private Sub SmartlogList_Click(sender As Object, e As EventArgs) Handles SmartlogList.Click
        ' Any direct click in the list unticks the all-box.
        Try : AllSmartlogsBox.Checked = False : Catch : End Try
    End Sub
    Private Sub SmartlogList_MouseUp(sender As Object, e As MouseEventArgs) Handles SmartlogList.MouseUp
        Try : SmartlogList.ClearSelected() : Catch : End Try
    End Sub
    Private Sub lb_MouseUp(sender As Object, e As MouseEventArgs) Handles ComPortList.MouseUp
        Try : ComPortList.ClearSelected() : Catch : End Try
    End Sub

    ''' <summary>
    ''' Sends "B" before closing an open port; if no port was ever opened, the Nothing reference
    ''' throws and is caught. The final _logSR call with a single space writes the ---- separator in
    ''' the debug log.
    ''' </summary>
    Public Sub _spClose()
        Try
            If _sp.IsOpen Then
                _sp.Write("B")
                Call _logSR(IIf(_appDebug, "close port", ""), "P")
                _sp.Close()
                Call _logSR(" ", "")
            End If
        Catch : End Try
    End Sub
    ''' <summary>
    ''' Reuses the open port when the name matches, ignoring case. Otherwise it closes the port and
    ''' opens a new SerialPort on pX3.port with 7 data bits, odd parity, two stop bits and a 1 ms
    ''' read timeout. Baud and wait are read from the settings on every open, so a changed value
    ''' takes effect from the next reopen.
    ''' </summary>
    Private Function _spOpen(pX3 As SmartlogDevice) As Boolean

        Try
            If _sp.PortName.ToUpper = pX3.port.ToUpper And _sp.IsOpen Then Return True
        Catch : End Try
        Try
            If _sp.IsOpen Then Call _spClose()
        Catch : End Try

        Try
            If _sp.IsOpen Then
                Threading.Thread.Sleep(0)
                Call _logSR(IIf(_appDebug, "dispose port", ""), "P")
                _sp.Dispose()
                Threading.Thread.Sleep(1)
            End If
        Catch : End Try
        Try

            CurrentSmartlog.port = pX3.port
            _sp = New IO.Ports.SerialPort(CurrentSmartlog.port)
            _sp.BaudRate = CInt(Registry.read("com_baud"))
            _sp.DataBits = 7
            _sp.Parity = IO.Ports.Parity.Odd
            _sp.StopBits = IO.Ports.StopBits.Two
            _sp.ReadTimeout = 1
            _spwait = CInt(Registry.read("com_wait"))
            Call _logSR(IIf(_appDebug, "open port ", ""), "P")
            _sp.Open()

        Catch ex As Exception
            ' On failure, the cursor is reset and the message is logged against the device; the
            ' caller gets False and nothing is sent.
            Me.Cursor = Cursors.Arrow
            Call _logIt(pX3, "Unable to open port")
            Return False
        End Try

        Return True

    End Function
    ''' <summary>
    ''' Sends pCMD plus CR, then polls BytesToRead without sleeping until a CR arrives or _spwait ms
    ''' pass. Returns True only when the reply contains a CR and is longer than one character: "OK"
    ''' plus CR gives True with pRV "OK", while a lone CR gives False. ESC characters are stripped
    ''' from pRV.
    ''' </summary>
    Public Function SendAndReceive(pX3 As SmartlogDevice, pPort As String, pCMD As String, ByRef pRV As String, pLog As String) As Boolean

        Try

            ' The device takes the requested port before opening, so _spOpen and the log line both
            ' use it.
            If Not pX3.port = pPort Then pX3.port = pPort
            If Not _spOpen(pX3) Then Return False
            If Not pLog = "" Then Call _logIt(pX3, pLog)

        Catch
            Return False
        End Try

        Try

            If _appDebug Then Call _logSR(pCMD & vbCr, "S")
            _sp.Write(pCMD & vbCr)
            _spS = ""
            _spDTEnd = Now.AddMilliseconds(_spwait)

            Do Until _spS.Contains(vbCr) Or Now > _spDTEnd
                _spL = _sp.BytesToRead
                If _spL > 0 Then
                    ReDim _spB(_spL - 1)
                    _sp.Read(_spB, 0, _spB.Length)
                    _spS &= _spEnc.GetString(_spB, 0, _spB.Length)
                End If
            Loop

            ' An empty reply is logged as a timeout, except for the B command, which _spClose also
            ' sends.
            If Not pCMD = "B" And _spS = "" Then Call _logIt("<--Network Timeout--> command=( " & pCMD.Replace(vbCr, "") & " )")
            If _appDebug Then Call _logSR(_spS, "R")
            ' pRV is set even when the result is False, so the caller receives any partial text.
            pRV = _spS.Replace(Chr(27), "").Replace(vbCr, "")
            If _spS.Contains(vbCr) And _spS.Length > 1 Then Return True

        Catch
            '----do nothing----
        End Try

        Return False

    End Function
    ''' <summary>
    ''' Same exchange as SendAndReceive, except that pCMD is written exactly as given, so the caller
    ''' supplies any terminator. The reply must still contain a CR, and the loop yields with
    ''' Sleep(0) between polls.
    ''' </summary>
    Public Function SendAndReceiveNoCr(pX3 As SmartlogDevice, pPort As String, pCMD As String, ByRef pRV As String, pLog As String) As Boolean

        Try

            If Not pX3.port = pPort Then pX3.port = pPort
            If Not _spOpen(pX3) Then Return False
            If Not pLog = "" Then Call _logIt(pX3, pLog)

        Catch
            Return False
        End Try

        Try

            If _appDebug Then Call _logSR(pCMD, "S")
            _sp.Write(pCMD)
            _spS = ""
            _spDTEnd = Now.AddMilliseconds(_spwait)

            Do Until _spS.Contains(vbCr) Or Now > _spDTEnd
                _spL = _sp.BytesToRead
                If _spL > 0 Then
                    ReDim _spB(_spL - 1)
                    _sp.Read(_spB, 0, _spB.Length)
                    _spS &= _spEnc.GetString(_spB, 0, _spB.Length)
                End If
                Threading.Thread.Sleep(0)
            Loop

            If Not pCMD = "B" And _spS = "" Then Call _logIt("<--Network Timeout--> command=( " & pCMD.Replace(vbCr, "") & " )")
            If _appDebug Then Call _logSR(_spS, "R")
            pRV = _spS.Replace(Chr(27), "").Replace(vbCr, "")
            If _spS.Contains(vbCr) And _spS.Length > 1 Then Return True

        Catch
            '----do nothing----
        End Try

        Return False

    End Function
    ''' <summary>
    ''' Like SendAndReceiveNoCr, but pDt receives the time taken just before the write, after the
    ''' port is open, so it excludes the time spent opening and logging.
    ''' </summary>
    Public Function SendAndReceiveNoCrTimestamped(ByRef pDt As DateTime, pX3 As SmartlogDevice, pPort As String, pCMD As String, ByRef pRV As String, pLog As String) As Boolean

        Try

            If Not pX3.port = pPort Then pX3.port = pPort
            If Not _spOpen(pX3) Then Return False
            If Not pLog = "" Then Call _logIt(pX3, pLog)

        Catch
            Return False
        End Try

        Try

            If _appDebug Then Call _logSR(pCMD, "S")
            pDt = Now
            _sp.Write(pCMD)
            _spS = ""
            _spDTEnd = Now.AddMilliseconds(_spwait)

            Do Until _spS.Contains(vbCr) Or Now > _spDTEnd
                _spL = _sp.BytesToRead
                If _spL > 0 Then
                    ReDim _spB(_spL - 1)
                    _sp.Read(_spB, 0, _spB.Length)
                    _spS &= _spEnc.GetString(_spB, 0, _spB.Length)
                End If
                Threading.Thread.Sleep(0)
            Loop

            If Not pCMD = "B" And _spS = "" Then Call _logIt("<--Network Timeout--> command=( " & pCMD.Replace(vbCr, "") & " )")
            If _appDebug Then Call _logSR(_spS, "R")
            pRV = _spS.Replace(Chr(27), "").Replace(vbCr, "")
            If _spS.Contains(vbCr) And _spS.Length > 1 Then Return True

        Catch
            '----do nothing----
        End Try

        Return False

    End Function
    Private Sub baud38400_Click(sender As Object, e As EventArgs) Handles baud38400.Click

        _baudSet("38400")

    End Sub
    Private Sub baud19200_Click(sender As Object, e As EventArgs) Handles baud19200.Click

        _baudSet("19200")

    End Sub
    Private Sub baud9600_Click(sender As Object, e As EventArgs) Handles baud9600.Click

        _baudSet("9600")

    End Sub
    ''' <summary>
    ''' Checks the matching menu item, labels the button and stores com_baud; a value outside the
    ''' three leaves every item unchecked. An already open port keeps its rate until _spOpen opens
    ''' it again.
    ''' </summary>
    Private Sub _baudSet(pBaud As String)

        Try

            baud9600.Checked = pBaud = "9600"
            baud19200.Checked = pBaud = "19200"
            baud38400.Checked = pBaud = "38400"
            btnBaud.Text = "Baud: " & pBaud
            Registry.write("com_baud", pBaud)

        Catch
        End Try

    End Sub
    Private Sub btnNTO_30_Click(sender As Object, e As EventArgs) Handles btnNTO_30.Click

        _netTOSet("30000")

    End Sub
    Private Sub btnNTO_10_Click(sender As Object, e As EventArgs) Handles btnNTO_10.Click

        _netTOSet("10000")

    End Sub
    Private Sub btnNTO_5_Click(sender As Object, e As System.EventArgs) Handles btnNTO_5.Click

        _netTOSet("5000")

    End Sub
    Private Sub btnNTO_2_Click(sender As Object, e As EventArgs) Handles btnNTO_2.Click

        _netTOSet("2000")

    End Sub
    Private Sub btnNTO_1_Click(sender As Object, e As EventArgs) Handles btnNTO_1.Click

        _netTOSet("1000")

    End Sub
    Private Sub btnNTO_05_Click(sender As Object, e As EventArgs) Handles btnNTO_05.Click

        _netTOSet("500")

    End Sub
    ''' <summary>
    ''' Stores com_wait and shows it in seconds; for example, "500" shows 0.5 and "30000" shows 30.
    ''' After load, it also closes the port so that the next _spOpen rereads the wait.
    ''' </summary>
    Private Sub _netTOSet(pTO As String)

        Try

            btnNTO_05.Checked = pTO = "500"
            btnNTO_1.Checked = pTO = "1000"
            btnNTO_2.Checked = pTO = "2000"
            btnNTO_5.Checked = pTO = "5000"
            btnNTO_10.Checked = pTO = "10000"
            btnNTO_30.Checked = pTO = "30000"
            btnNTO.Text = "Net Wait Time:  " & (CDec(CDbl(pTO) / 1000).ToString) & " Sec "
            Registry.write("com_wait", pTO)
            If _isLoaded Then
                Try : _spClose() : Catch : End Try
            End If

        Catch
        End Try

    End Sub
    ''' <summary>
    ''' Makes received text readable: empty becomes "&lt;timeout&gt;", a space ".", CR "&lt;cr&gt;"
    ''' and ESC "&lt;esc&gt;", and other control codes show their number, for example tab as
    ''' "&lt;9&gt;". Case order matters, because 13 and 27 must be matched before the below-32 case.
    ''' </summary>
    Private Function _logGetAscii(pS As String) As String

        If pS = "" Then Return "<timeout>"
        _logGetAscii = ""
        Dim b() As String = {} : Dim i As Integer
        For i = 0 To pS.Length - 1
            Globals.aAdd(b, Asc(pS(i)).ToString)
            Select Case Asc(pS(i))
                Case 32 : _logGetAscii &= "."
                Case 13 : _logGetAscii &= "<cr>"
                Case 27 : _logGetAscii &= "<esc>"
                Case Is < 32 : _logGetAscii &= "<" & Asc(pS(i)).ToString & ">"
                Case Else : _logGetAscii &= pS(i).ToString
            End Select
        Next

    End Function
    ''' <summary>
    ''' Debug-only raw log. A single space writes a separator line. Otherwise the text is made
    ''' readable and prefixed by the first letter of pSndRecOrPort: R gives REC, S gives SND, and P
    ''' gives C plus the last two characters of the port name, so COM12 gives C12 and COM3 gives
    ''' CM3.
    ''' </summary>
    Private Sub _logSR(pMsg As String, pSndRecOrPort As String)
        If Not _appDebug Then Exit Sub
        Try

            If pMsg = " " Then
                logDebug.AddItem("----")
                Exit Sub
            End If
            pMsg = _logGetAscii(pMsg)
            pMsg = pMsg.Replace(" ", ".")
            Select Case pSndRecOrPort(0).ToString
                Case "R" : pMsg = "REC " & pMsg
                Case "S" : pMsg = "SND " & pMsg
                Case "P" : Try : pMsg = "C" & Strings.Right(_sp.PortName, 2) & " " & pMsg : Catch : pMsg = "C?? " & pMsg : End Try
            End Select
            logDebug.AddItem(pMsg)
        Catch : End Try

    End Sub
    ''' <summary>
    ''' Messages without a device are indented with two runs of five dots to line up with device
    ''' lines; a message starting with end is followed by a blank line.
    ''' </summary>
    Public Sub _logIt(pS As String)

        Try
            If pS = "" Then Exit Sub

            logMain.AddItem("".PadLeft(5, ".") & " " & "".PadLeft(5, ".") & " " & pS)
            If Mid(pS.ToLower, 1, 3) = "end" Then logMain.AddItem(vbCrLf)

        Catch : End Try

    End Sub
    ''' <summary>
    ''' Prefixes SL:, the node id and the port, or dots when the port is empty; a message starting
    ''' with search gets a blank line before it.
    ''' </summary>
    Public Sub _logIt(pX3 As SmartlogDevice, pS As String)

        Try
            If pS = "" Then Exit Sub
            If Mid(pS.ToLower, 1, 6) = "search" Then logMain.AddItem(vbCrLf)
            logMain.AddItem("SL:" & pX3.NodeId & " " & IIf(pX3.port = "", ".....", pX3.port) & " " & pS)

        Catch : End Try

    End Sub
    ''' <summary>
    ''' Each control sits in its own Try because the setup and test panels are Nothing until first
    ''' shown; _setPanel calls this again after building one. Outside debug mode, the S/R log pane
    ''' is collapsed.
    ''' </summary>
    Private Sub _showHideDebug()
        Try : _pnlSetup.btnDebugSetSN.Visible = _appDebug : Catch : End Try
        Try : _pnlSetup.sepDebug1.Visible = _appDebug : Catch : End Try
        Try : _pnlTestr.btnDebugAdd10AlphaIDs.Visible = _appDebug : Catch : End Try
        Try : _pnlTestr.DebugAddAlphaTestCharsToolStripMenuItem.Visible = _appDebug : Catch : End Try
        Try : _pnlTestr.DebugAddOneIDFromPrompt.Visible = _appDebug : Catch : End Try
        Try : _pnlTestr.sepDebug1.Visible = _appDebug : Catch : End Try

        Try : splitLog.Panel2Collapsed = Not _appDebug : Catch : End Try
        Try : _pnlTestr.sepDebug2.Visible = _appDebug : Catch : End Try
        Try : _pnlTestr.btnDebugVerifyIDReadSequence.Visible = _appDebug : Catch : End Try
        Try : _pnlTestr.btnTestReadReset.Visible = _appDebug : Catch : End Try
        Try : _pnlTestr.ToolStripSeparator2.Visible = _appDebug : Catch : End Try


        Me.Refresh()

    End Sub
    Private Sub btnShowHideLog_Click(sender As Object, e As EventArgs) Handles btnShowHideLog.Click

        Try
            ' Checked is flipped here in code before it is used. On the setup page, the fixed log
            ' height is reapplied when the log appears.
            btnShowHideLog.Checked = Not btnShowHideLog.Checked
            _appLogVis = btnShowHideLog.Checked
            Call _showHideLog()
            If _appLogVis And _pnlCur = _pnlType.pSetup Then splitRight.SplitterDistance = _splitRightFixedHeight
        Catch
        End Try

    End Sub
    ''' <summary>
    ''' Takes an explicit flag; _setPanel uses it to hide the log for the system check page without
    ''' touching _appLogVis.
    ''' </summary>
    Private Sub _showHideLog(pShow As Boolean)
        Try : splitRight.Panel2Collapsed = Not pShow : Catch : End Try
    End Sub
    Private Sub _showHideLog()
        Try : splitRight.Panel2Collapsed = Not _appLogVis : Catch : End Try
    End Sub
    Private Sub btnShowDebugControls_Click(sender As Object, e As EventArgs) Handles btnShowDebugControls.Click

        Try
            btnShowDebugControls.Checked = Not btnShowDebugControls.Checked
            _appDebug = btnShowDebugControls.Checked
            Call _showHideDebug()
            Call logMain._dgRefresh()
            Call logDebug._dgRefresh()
        Catch
        End Try

    End Sub
    ''' <summary>
    ''' Shows the debug menu on hover, converting the screen mouse position to form client
    ''' coordinates for Show.
    ''' </summary>
    Private Sub btnDebugMenu_MouseEnter(sender As Object, e As EventArgs) Handles btnDebugMenu.MouseEnter
        Try
            Me.StatusStrip1.ContextMenuStrip = menuDebug
            menuDebug.Show(Me, Me.PointToClient(New System.Drawing.Point(MousePosition.X, MousePosition.Y)))
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Saves the log splitter only for the scan and test pages, whose heights _setPanel restores;
    ''' the setup and system check pages keep the fixed height.
    ''' </summary>
    Private Sub splitRight_SplitterMoved(sender As Object, e As SplitterEventArgs) Handles splitRight.SplitterMoved
        Select Case _pnlCur
            Case _pnlType.pScanP : Registry.write("split_scan", splitRight.SplitterDistance.ToString)
            Case _pnlType.pTestr : Registry.write("split_test", splitRight.SplitterDistance.ToString)
        End Select
    End Sub

    ''' <summary>
    ''' The debug log is refreshed only in debug mode, then the form repaints.
    ''' </summary>
    Public Sub _logRefresh()
        logMain._dgRefresh()
        If _appDebug Then logDebug._dgRefresh()
        Threading.Thread.Sleep(1)
        Me.Refresh()
    End Sub
    Private Sub btnDebugPCR_Click(sender As Object, e As EventArgs) Handles btnDebugPCR.Click
        _setPCR(True)
    End Sub
    Private Sub btnDebugPNoCR_Click(sender As Object, e As EventArgs) Handles btnDebugPNoCR.Click
        _setPCR(False)
    End Sub
    ''' <summary>
    ''' Keeps exactly one of the pair checked; _setDCR does the same for the D pair.
    ''' </summary>
    Private Sub _setPCR(pCR As Boolean)
        btnDebugPCR.Checked = pCR
        btnDebugPNoCR.Checked = Not pCR
    End Sub
    Private Sub btnDebugdCR_Click(sender As Object, e As EventArgs) Handles btnDebugDCR.Click
        _setDCR(True)
    End Sub
    Private Sub btnDebugDNoCR_Click(sender As Object, e As EventArgs) Handles btnDebugDNoCR.Click
        _setDCR(False)
    End Sub
    Private Sub _setDCR(pCR As Boolean)
        btnDebugDCR.Checked = pCR
        btnDebugDNoCR.Checked = Not pCR
    End Sub

End Class
