''' <summary>
''' Setup page: reads the settings of the selected Smartlogs, sets values on all selected Smartlogs,
''' master reset and (debug) serial number. The settings are the ones the scan page reads.
''' </summary>
Public Class uc_setup
    Public _isLoaded As Boolean
    Private _slCnt As Integer = 0
    Public _lastResponse As String = ""

#Region "init save"
    ''' <summary>
    ''' Called by MainForm._setPanel each time the page is shown; the grid and the last values are
    ''' set up on the first call only.
    ''' </summary>
    Public Sub _init()
        Try
            If _isLoaded = True Then Exit Sub
            _isLoaded = True
            dgSL._formatGrid("nid^firm^deftest^relay^pin^retry^tc^mfm^idmin^idmax^lastsync^sn")
            dgSL._colHeadSet("nid", "Net" & vbCrLf & "ID")
            dgSL._colHeadSet("firm", "Version")
            dgSL._colHeadSet("deftest", "Test" & vbCrLf & "Default")
            dgSL._colHeadSet("relay", "Relay" & vbCrLf & "Time")
            dgSL._colHeadSet("pin", "PIN")
            dgSL._colHeadSet("retry", "PIN" & vbCrLf & "Retries")
            dgSL._colHeadSet("tc", "Time" & vbCrLf & "Clock")
            dgSL._colHeadSet("mfm", "Mem Full" & vbCrLf & "Mode")
            dgSL._colHeadSet("idmin", "Min ID")
            dgSL._colHeadSet("idmax", "Max ID")
            dgSL._colHeadSet("lastsync", "Last Sync")
            dgSL._colHeadSet("sn", "Serial Number")
            dgSL._footSet("")
            dgSL._noSelect = True
            For x As Integer = 0 To MainForm.CurrentSmartlog._testDes.Length - 1
                cbTest.Items.Add(MainForm.CurrentSmartlog._testDes(x))
            Next
            ' Restores the values of the last session; an unknown or missing value keeps the first
            ' entry.
            _selectItem(cbTest, MainForm.Registry.read("last_setup_test"))
            _selectItem(cbRelay, MainForm.Registry.read("last_setup_relay"))
            _selectItem(cbMemFull, MainForm.Registry.read("last_setup_memfull"))
            cbxPin.Checked = MainForm.Registry.check("last_setup_pin", "Y")
            cbxTC.Checked = MainForm.Registry.check("last_setup_tc", "Y")
            cbxSync.Checked = Not MainForm.Registry.check("last_setup_sync", "N")
            If IsNumeric(MainForm.Registry.read("last_setup_retry")) Then nudRetry.Value = CInt(MainForm.Registry.read("last_setup_retry"))
            tbIDMin.Text = MainForm.Registry.read("last_setup_idmin")
            tbIDMax.Text = MainForm.Registry.read("last_setup_idmax")
        Catch ex As Exception
            MainForm._logIt(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Called by MainForm at close: keeps the values on the page for the next start.
    ''' </summary>
    Public Sub _save()
        Try
            MainForm.Registry.write("last_setup_test", cbTest.Text)
            MainForm.Registry.write("last_setup_relay", cbRelay.Text)
            MainForm.Registry.write("last_setup_memfull", cbMemFull.Text)
            MainForm.Registry.write("last_setup_pin", IIf(cbxPin.Checked, "Y", "N"))
            MainForm.Registry.write("last_setup_tc", IIf(cbxTC.Checked, "Y", "N"))
            MainForm.Registry.write("last_setup_sync", IIf(cbxSync.Checked, "Y", "N"))
            MainForm.Registry.write("last_setup_retry", nudRetry.Value.ToString)
            MainForm.Registry.write("last_setup_idmin", tbIDMin.Text)
            MainForm.Registry.write("last_setup_idmax", tbIDMax.Text)
        Catch ex As Exception
            MainForm._logIt(ex.Message)
        End Try
    End Sub
    Private Sub _selectItem(ByVal pCB As ComboBox, ByVal pText As String)
        Dim y As Integer = pCB.FindString(pText)
        pCB.SelectedIndex = IIf(y > -1 And pText <> "", y, IIf(pCB.Items.Count > 0, 0, -1))
    End Sub
#End Region
#Region "read"
    Private Sub btnRead_Click(sender As Object, e As EventArgs) Handles btnRead.Click
        _read()
    End Sub
    ''' <summary>
    ''' Each selected Smartlog is looked for on the ports in turn; the first port that answers is
    ''' read. The first Smartlog that answers also fills the values on the left.
    ''' </summary>
    Private Sub _read()
        Try
            If Not MainForm._getSls Then Exit Sub
            If Not MainForm._getPorts() Then Exit Sub
            MainForm._cursorWait()
            dgSL._clearData()
            MainForm._logIt("Start Setup Read")
            _slCnt = 0
            For Each x As SmartlogDevice In MainForm.SelectedSmartlogs
                For Each prt As String In MainForm._spPorts
                    If Not MainForm.Waiter._mon("Search: " + prt + "   for Smartlog: " + x.NodeId) Then MainForm._logIt("Setup Read Canceled") : Exit For
                    If x._checkX3Ver(prt, True) Then
                        _slCnt += 1
                        x._getDefaultTest(prt)
                        x._getRelayTime(prt)
                        x._getPINEnabled(prt)
                        x._getPINRetry(prt)
                        Dim retry As String = IIf(x.DLType >= SmartlogDevice._DLTypeVal.SlV4, Mid(x.ReadValue, 1, 1), "")
                        x._getTimeClockEnabled(prt)
                        x._getMemFullMode(prt)
                        x._getIDMin(prt)
                        x._getIDMax(prt)
                        x._syncGet(prt)
                        x._SNGet(prt)
                        dgSL._add(x.NodeId, x.DLType.ToString & vbCrLf & x.firm, x.TestDescription, _relayText(x.relay), x.pinEnabled, retry, x.tcEnabled, x.memFullMode, x.idMin, x.idMax, x.lastsync, x.SerialNumber)
                        If _slCnt = 1 Then
                            _selectItem(cbTest, x.TestDescription)
                            _selectItem(cbRelay, _relayText(x.relay))
                            If x.DLType >= SmartlogDevice._DLTypeVal.SlV4 Then
                                cbxPin.Checked = x.pinEnabled = "Y"
                                cbxTC.Checked = x.tcEnabled = "Y"
                                If IsNumeric(retry) Then nudRetry.Value = CInt(retry)
                                _selectItem(cbMemFull, x.memFullMode)
                                tbIDMin.Text = x.idMin
                                tbIDMax.Text = x.idMax
                            End If
                        End If
                        Exit For
                    End If
                Next
            Next
        Catch ex As Exception
            MainForm._logIt(ex.Message)
        End Try
        dgSL._footSet("Smartlogs read = " + dgSL._rowCount.ToString)
        dgSL.dg.AutoResizeColumns()
        dgSL.dg.AutoResizeRows()
        MainForm.Waiter._monClose()
        MainForm._spClose()
        MainForm._cursorArrow()
        MainForm._logIt("End Setup Read")
    End Sub
    ''' <summary>
    ''' The relay time as the scan page shows it: "005" is half a second, otherwise the first two
    ''' characters are whole seconds ("050" gives "5 sec").
    ''' </summary>
    Private Function _relayText(ByVal pRelay As String) As String
        Try
            If pRelay = "005" Then Return "0.5 sec"
            Return CInt(Mid(pRelay, 1, 2)).ToString & " sec"
        Catch ex As Exception
        End Try
        Return "?"
    End Function
#End Region
#Region "save to Smartlogs"
    ''' <summary>
    ''' Sets the values on the left on every selected Smartlog that answers (first answering port).
    ''' Smartlog V3 takes only the default test and relay time; the other settings are V4/5 only.
    ''' The settings are read back afterwards.
    ''' </summary>
    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        Try
            If Not MainForm._getSls Then Exit Sub
            If Not MainForm._getPorts() Then Exit Sub
            Dim tst As String = MainForm.CurrentSmartlog._getTestCode(cbTest.Text)
            ' "0.5 sec" is sent as "005", whole seconds as two digits and a zero ("5 sec" = "050").
            Dim rly As String = IIf(cbRelay.Text = "0.5 sec", "005", CInt(Val(cbRelay.Text)).ToString("00") & "0")
            MainForm._cursorWait()
            MainForm._logIt("Start Setup Save")
            _slCnt = 0
            For Each x As SmartlogDevice In MainForm.SelectedSmartlogs
                For Each prt As String In MainForm._spPorts
                    If Not MainForm.Waiter._mon("Search: " + prt + "   for Smartlog: " + x.NodeId) Then MainForm._logIt("Setup Save Canceled") : Exit For
                    If x._checkX3Ver(prt, True) Then
                        _slCnt += 1
                        If tst <> "" Then MainForm.SendAndReceive(x, prt, "I" & tst, _lastResponse, "Set Default Test" & vbTab & cbTest.Text)
                        MainForm.SendAndReceive(x, prt, "T2" & rly, _lastResponse, "Set Relay Time" & vbTab & cbRelay.Text)
                        If x.DLType >= SmartlogDevice._DLTypeVal.SlV4 Then
                            MainForm.SendAndReceive(x, prt, "F" & IIf(cbxPin.Checked, "Y", "N"), _lastResponse, "Set PIN Checking")
                            MainForm.SendAndReceive(x, prt, "FC" & nudRetry.Value.ToString, _lastResponse, "Set PIN Retries" & vbTab & nudRetry.Value.ToString)
                            MainForm.SendAndReceive(x, prt, "C" & IIf(cbxTC.Checked, "Y", "N"), _lastResponse, "Set Time Clock")
                            If cbMemFull.Text <> "" Then MainForm.SendAndReceive(x, prt, "E" & Mid(cbMemFull.Text, 1, 1), _lastResponse, "Set Memory Full Mode" & vbTab & cbMemFull.Text)
                            If tbIDMin.Text.Trim <> "" Then x._idMinSet(prt, tbIDMin.Text.Trim)
                            If tbIDMax.Text.Trim <> "" Then x._idMaxSet(prt, tbIDMax.Text.Trim)
                            If cbxSync.Checked Then x._syncSet(prt)
                        End If
                        Exit For
                    End If
                Next
            Next
        Catch ex As Exception
            MainForm._logIt(ex.Message)
        End Try
        MainForm.Waiter._monClose()
        MainForm._spClose()
        MainForm._cursorArrow()
        MainForm._logIt("End Setup Save")
        If _slCnt < 1 Then MsgBox("No Smartlogs found online") : Exit Sub
        _read()
    End Sub
#End Region
#Region "master reset"
    ''' <summary>
    ''' After the confirm dialog, sends the master reset ("MR") to each selected Smartlog that
    ''' answers; with "Do not reset baud rate" checked a V4/5 unit gets "MRK" and keeps its baud.
    ''' </summary>
    Private Sub btnMasterReset_Click(sender As Object, e As EventArgs) Handles btnMasterReset.Click
        Try
            If Not MainForm._getSls Then Exit Sub
            If Not MainForm._getPorts() Then Exit Sub
            Dim dlg As New dlg_master_reset
            dlg.LoadSettings(MainForm.SelectedSmartlogs.Length)
            If dlg.ShowDialog(Me) <> DialogResult.OK Then Exit Sub
            Dim keepBaud As Boolean = dlg.cbxV4Baud.Checked
            MainForm._cursorWait()
            MainForm._logIt("Start Master Reset")
            _slCnt = 0
            For Each x As SmartlogDevice In MainForm.SelectedSmartlogs
                For Each prt As String In MainForm._spPorts
                    If Not MainForm.Waiter._mon("Search: " + prt + "   for Smartlog: " + x.NodeId) Then MainForm._logIt("Master Reset Canceled") : Exit For
                    If x._checkX3Ver(prt, True) Then
                        _slCnt += 1
                        MainForm.SendAndReceive(x, prt, "MR" & IIf(keepBaud And x.DLType >= SmartlogDevice._DLTypeVal.SlV4, "K", ""), _lastResponse, "Master Reset")
                        Exit For
                    End If
                Next
            Next
        Catch ex As Exception
            MainForm._logIt(ex.Message)
        End Try
        MainForm.Waiter._monClose()
        MainForm._spClose()
        MainForm._cursorArrow()
        MainForm._logIt("End Master Reset")
        If _slCnt < 1 Then MsgBox("No Smartlogs found online")
    End Sub
#End Region
#Region "Dev"
    ''' <summary>
    ''' Debug: sets the serial number of one Smartlog (12 characters at most).
    ''' </summary>
    Private Sub btnDebugSetSN_Click(sender As Object, e As EventArgs) Handles btnDebugSetSN.Click
        Try
            Dim x As SmartlogDevice = uc_testr._selectOneSl(Me)
            If x Is Nothing Then Exit Sub
            If Not MainForm._getPorts() Then Exit Sub
            Dim frm As New dlg_edit_text
            frm.Text = "Serial Number for Smartlog " & x.NodeId
            If frm.ShowDialog(Me) <> Windows.Forms.DialogResult.OK Then Exit Sub
            Dim sn As String = frm.tbTxt.Text.Trim
            _slCnt = 0
            For Each prt As String In MainForm._spPorts
                If x._checkX3Ver(prt, True) Then
                    _slCnt += 1
                    MainForm._logIt(x, IIf(x._SNSet(prt, sn), "SN set to " & x.SerialNumber, "SN not set (" & x.SerialNumber & ")"))
                    Exit For
                End If
            Next
        Catch ex As Exception
            MainForm._logIt(ex.Message)
        End Try
        MainForm._spClose()
        If _slCnt < 1 Then MsgBox("No Smartlogs found online")
    End Sub
#End Region
End Class
