''' <summary>
''' Test page: ID download to the Smartlogs, ID read and transaction read.
''' Commands: "L" + ID + 3-digit test code adds or updates one ID, "K" + ID deletes one, "LE"
''' clears the table, "P" hands out the next ID entry (ID + test code, "E" past the last one), "X"
''' the next transaction (ID + yyMMddHHmmss + 2-digit result code, "E" past the last one), "R"
''' clears the transactions; "B" (sent when the port closes) starts the lists over.
''' </summary>
Partial Public Class uc_testr
    Private Const _noMin As String = "ZZZZZZZZZZZZZZZZ"
    Private Sub btnSLReadIDs_Click(sender As Object, e As EventArgs)
        Try
            Dim x As SmartlogDevice = _selectOneSl(Me)
            If x Is Nothing Then Exit Sub
            If Not MainForm._getPorts() Then Exit Sub
            MainForm._cursorWait()
            dgIDR._clearData()
            dgIDR._footSet("")
            MainForm._logIt("Start ID Read")
            _slCnt = 0
            For Each prt As String In MainForm._spPorts
                If Not MainForm.Waiter._mon("Search: " + prt + "   for Smartlog: " + x.NodeId) Then MainForm._logIt("ID Read Canceled") : Exit For
                If x._checkX3Ver(prt, True) Then
                    _slCnt += 1
                    Dim n As Integer = 0
                    Do
                        If Not MainForm.Waiter._mon("Reading ID " + (n + 1).ToString + " from Smartlog: " + x.NodeId) Then MainForm._logIt("ID Read Canceled") : Exit Do
                        If Not MainForm.SendAndReceive(x, prt, "P", _lastResponse, "") Then Exit Do
                        If _lastResponse = "E" Or _lastResponse.Length < 4 Then Exit Do
                        n += 1
                        ' The last three characters are the required test code.
                        dgIDR._addNoRefresh(Microsoft.VisualBasic.Left(_lastResponse, _lastResponse.Length - 3), x._getTestDes(Microsoft.VisualBasic.Right(_lastResponse, 3)))
                    Loop
                    MainForm._logIt(x, "IDs read = " + n.ToString)
                    Exit For
                End If
            Next
            ' The report takes the Smartlog from the last two characters of the footer.
            dgIDR._footSet("ID Count = " + dgIDR._rowCount.ToString + "   Smartlog " + x.NodeId)
        Catch ex As Exception
            MainForm._logIt(ex.Message)
        End Try
        _dgIDRResize()
        MainForm.Waiter._monClose()
        MainForm._spClose()
        MainForm._cursorArrow()
        MainForm._logIt("End ID Read")
        If _slCnt < 1 Then MsgBox("No Smartlogs found online")
    End Sub
    Private Sub btnDownloadDelete_Click(sender As Object, e As EventArgs)
        _download(_noMin, "", dlg_askAddDeleteReplace._resultVal._delete)
    End Sub
    Private Sub btnDownloadAddorUpdate_Click(sender As Object, e As EventArgs)
        _download(_noMin, "", dlg_askAddDeleteReplace._resultVal._add)
    End Sub
    ''' <summary>
    ''' Replace downloads the list at once; otherwise (IDs loaded from a file) the user chooses
    ''' Add, Delete or Replace first.
    ''' </summary>
    Private Sub _download(ByVal pMin As String, ByVal pMax As String, ByVal pReplace As Boolean)
        If pReplace Then
            _download(pMin, pMax, dlg_askAddDeleteReplace._resultVal._replace)
            Exit Sub
        End If
        If dgIDD._rowCount < 1 Then Exit Sub
        Dim dlg As New dlg_askAddDeleteReplace
        dlg.ShowDialog(Me)
        If dlg._result = dlg_askAddDeleteReplace._resultVal._nothing Then Exit Sub
        _download(pMin, pMax, dlg._result)
    End Sub
    ''' <summary>
    ''' Sends the ID list to each selected Smartlog on the first port that answers. Replace clears
    ''' the table ("LE") first; Add and Delete apply to Smartlog V4/5 only. After Replace or Add a
    ''' V4/5 unit gets the min and max search ID: pMin and pMax widened to the lowest and highest
    ''' list ID (IDs zero-padded to the longest one), so "ZZZZZZZZZZZZZZZZ" and "" take the list's.
    ''' A V3 unit takes numeric IDs only (anto9i).
    ''' </summary>
    Private Sub _download(ByVal pMin As String, ByVal pMax As String, ByVal pMode As dlg_askAddDeleteReplace._resultVal)
        Try
            If Not _getIDs() Then Exit Sub
            If Not MainForm._getSls Then Exit Sub
            If Not MainForm._getPorts() Then Exit Sub
            Dim idLen As Integer = 0
            For Each id As String In _ids
                If id.Length > idLen Then idLen = id.Length
            Next
            For Each id As String In _ids
                id = RSet(id, idLen).Replace(" ", "0")
                If pMin > id Then pMin = id
                If pMax < id Then pMax = id
            Next
            MainForm.Registry.write("last_idlength_test", idLen.ToString)
            Dim cmd As String = IIf(pMode = dlg_askAddDeleteReplace._resultVal._delete, "K", "L")
            MainForm._cursorWait()
            MainForm._logIt("Start ID Download (" + pMode.ToString.Replace("_", "") + ")")
            _slCnt = 0
            For Each x As SmartlogDevice In MainForm.SelectedSmartlogs
                For Each prt As String In MainForm._spPorts
                    If Not MainForm.Waiter._mon("Search: " + prt + "   for Smartlog: " + x.NodeId) Then MainForm._logIt("ID Download Canceled") : MainForm._spClose() : Exit Sub
                    If Not x._checkX3Ver(prt, True) Then Continue For
                    _slCnt += 1
                    If x.DLType < SmartlogDevice._DLTypeVal.SlV4 And pMode <> dlg_askAddDeleteReplace._resultVal._replace Then
                        MainForm._logIt(x, "Add/Delete only apply to Smartlog V4/5")
                        Exit For
                    End If
                    If pMode = dlg_askAddDeleteReplace._resultVal._replace Then MainForm.SendAndReceive(x, prt, "LE", _lastResponse, "Clear ID Table")
                    Dim cnt As Integer = 0
                    For i As Integer = 0 To _ids.Length - 1
                        If i Mod 20 = 0 Or i < 100 Then If Not MainForm.Waiter._mon("Downloading ID " + (i + 1).ToString + " of " + _ids.Length.ToString + " to Smartlog: " + x.NodeId) Then MainForm._logIt("ID Download Canceled") : Exit For
                        Dim id As String = ""
                        If x.DLType < SmartlogDevice._DLTypeVal.SlV4 Then
                            id = anto9i(_ids(i)) + _reqTsts(i)
                        Else
                            _getid(i, x, id)
                        End If
                        If pMode = dlg_askAddDeleteReplace._resultVal._delete Then id = Microsoft.VisualBasic.Left(id, id.Length - 3)
                        If MainForm.SendAndReceive(x, prt, cmd & id, _lastResponse, "") Then cnt += 1
                    Next
                    MainForm._logIt(x, IIf(pMode = dlg_askAddDeleteReplace._resultVal._delete, "IDs deleted = ", "IDs downloaded = ") + cnt.ToString)
                    If x.DLType >= SmartlogDevice._DLTypeVal.SlV4 And pMode <> dlg_askAddDeleteReplace._resultVal._delete Then
                        x._idMinSet(prt, pMin)
                        x._idMaxSet(prt, pMax)
                    End If
                    Exit For
                Next
            Next
        Catch ex As Exception
            MainForm._logIt(ex.Message)
        End Try
        MainForm.Waiter._monClose()
        MainForm._spClose()
        MainForm._cursorArrow()
        MainForm._logIt("End ID Download")
        If _slCnt < 1 Then MsgBox("No Smartlogs found online")
    End Sub
    ''' <summary>
    ''' Reads the transactions of one Smartlog into the Data Read grid, the result code in words;
    ''' with pReset the transactions are then cleared ("R").
    ''' </summary>
    Private Sub _readTx(ByVal pReset As Boolean)
        Try
            Dim x As SmartlogDevice = _selectOneSl(Me)
            If x Is Nothing Then Exit Sub
            If Not MainForm._getPorts() Then Exit Sub
            MainForm._cursorWait()
            dgTR._clearData()
            dgTR._footSet("")
            ' Export takes the Smartlog from the last two characters of the title.
            lDataReadTitle.Text = " Data Read - Smartlog " + x.NodeId
            MainForm._logIt("Start Test Read")
            _slCnt = 0
            For Each prt As String In MainForm._spPorts
                If Not MainForm.Waiter._mon("Search: " + prt + "   for Smartlog: " + x.NodeId) Then MainForm._logIt("Test Read Canceled") : Exit For
                If x._checkX3Ver(prt, True) Then
                    _slCnt += 1
                    Dim n As Integer = 0
                    Do
                        If Not MainForm.Waiter._mon("Reading test " + (n + 1).ToString + " from Smartlog: " + x.NodeId) Then MainForm._logIt("Test Read Canceled") : pReset = False : Exit Do
                        If Not MainForm.SendAndReceive(x, prt, "X", _lastResponse, "") Then Exit Do
                        If _lastResponse = "E" Or _lastResponse.Length < 15 Then Exit Do
                        n += 1
                        Dim raw As String = _lastResponse
                        dgTR._addNoRefresh(n.ToString, Microsoft.VisualBasic.Left(raw, raw.Length - 14), MainForm.Globals.dtsYYMDHHMSAP(Mid(raw, raw.Length - 13, 12)), x._testCDtoStr(Microsoft.VisualBasic.Right(raw, 2)), raw)
                    Loop
                    MainForm._logIt(x, "Tests read = " + n.ToString)
                    If pReset Then MainForm.SendAndReceive(x, prt, "R", _lastResponse, "Reset Tests")
                    Exit For
                End If
            Next
            dgTR._footSet("Tests = " + dgTR._rowCount.ToString + "   Smartlog " + x.NodeId)
        Catch ex As Exception
            MainForm._logIt(ex.Message)
        End Try
        _dgTRResize()
        MainForm.Waiter._monClose()
        MainForm._spClose()
        MainForm._cursorArrow()
        MainForm._logIt("End Test Read")
        If _slCnt < 1 Then MsgBox("No Smartlogs found online")
    End Sub
    ''' <summary>
    ''' The one Smartlog to read: the only one selected, or the one picked in dlg_select_sl when
    ''' several are selected. Nothing when none is picked.
    ''' </summary>
    Friend Shared Function _selectOneSl(ByVal pOwner As IWin32Window) As SmartlogDevice
        If Not MainForm._getSls Then Return Nothing
        If MainForm.SelectedSmartlogs.Length < 1 Then Return Nothing
        If MainForm.SelectedSmartlogs.Length = 1 Then Return MainForm.SelectedSmartlogs(0)
        Dim dlg As New dlg_select_sl
        dlg.CopyCheckedItems()
        If dlg.ShowDialog(pOwner) <> DialogResult.OK Or dlg.SelectedItem = "" Then Return Nothing
        Return New SmartlogDevice(dlg.SelectedItem)
    End Function
End Class
