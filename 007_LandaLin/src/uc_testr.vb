''' <summary>
''' Lets the user build a list of IDs, each tagged with a required test code, and run ID and
''' transaction operations against the Smartlogs selected in MainForm. It also shows ID-read and
''' test-read results in their own grids. dgIDD holds the ID list, in columns id, a hidden cd and
''' des. It is filled by a numeric range, a text file or debug buttons, and right-click buttons
''' change one row's test. Device actions share one pattern: MainForm._getSls and _getPorts, then
''' each selected device is tried on each port until _checkX3Ver passes, with Waiter._mon offering
''' cancel, and finally _monClose and _spClose. _init must run once before use, and _save stores the
''' range and default test for the next _init.
''' </summary>
Public Class uc_testr
    ''' <summary>
    ''' Set partway through _init so that repeat calls return at once; it is public so the host can
    ''' test it.
    ''' </summary>
    Public _isLoaded As Boolean = False
    ''' <summary>
    ''' Parallel to _reqTsts index for index. Both start empty through the -1 bound, _getIDs fills
    ''' them from dgIDD, the file load empties them, and _getid reads them.
    ''' </summary>
    Private _ids(-1) As String
    Private _reqTsts(-1) As String
    ''' <summary>
    ''' Counts the devices that passed _checkX3Ver in the last device operation; a count below one
    ''' gives the "No Smartlogs found online" message.
    ''' </summary>
    Private _slCnt As Integer = 0
    ''' <summary>
    ''' Handed to MainForm.SendAndReceive with each command sent by the clear operations.
    ''' </summary>
    Public _lastResponse As String = ""

    Public Sub New()
        InitializeComponent()
        ' These three buttons are wired here with AddHandler, while the other controls use Handles
        ' clauses on their handlers.
        AddHandler btnSLReadIDs.Click, AddressOf btnSLReadIDs_Click
        AddHandler btnDownloadDelete.Click, AddressOf btnDownloadDelete_Click
        AddHandler btnDownloadAddOrUpdate.Click, AddressOf btnDownloadAddorUpdate_Click
    End Sub
#Region "init save"
    Public Sub _init()
        Try
            ' Guard for repeat calls. _isLoaded turns true only after the grid setup and the value
            ' restore, so an exception before that point leaves it false and the next call starts
            ' over.
            If _isLoaded = True Then Exit Sub
            '''''''''''''''''''''''''''''''''''''''
            dgIDD._formatGrid("id^cd^des")
            dgIDD._colHeadSet("id", "Test ID")
            dgIDD._colHeadSet("des", "Required Test" + vbCrLf + "Right click to change")
            dgIDD._footSet("")
            dgIDD._colHide("cd")
            dgIDD._colAlign("id", DataGridViewContentAlignment.MiddleRight)
            dgIDD._colAlign("des", DataGridViewContentAlignment.MiddleLeft)
            ' Mono sizes a column to its text without the cell padding, which cuts a right-aligned ID
            ' unless its right padding goes. A Fill column never scrolls, so the test names size to
            ' their text instead.
            dgIDD._padCol("id", 2, 1, 0, 1)
            dgIDD._colResizeAuto("des")
            ' Rows are added without AutoResizeRows; Mono draws no text in a row lower than this.
            dgIDD.dg.RowTemplate.Height = 20
            '''********************************
            dgIDR._formatGrid("id^des")
            dgIDR._colHeadSet("id", "Test ID")
            dgIDR._colHeadSet("des", "Required Test")
            dgIDR._footSet("")
            dgIDR._colHide("cd")
            dgIDR._padCol("id", 2, 1, 0, 1)
            dgIDR._colResizeAuto("des")
            '''''''''''''''''''''''''''''''''''''''
            dgTR._formatGrid("cnt^id^dt^dat^raw")
            dgTR._colHeadSet("cnt", "#")
            dgTR._colHeadSet("id", "Test ID")
            dgTR._colHeadSet("dt", "Time")
            dgTR._colHeadSet("dat", "Data Type")
            dgTR._colHeadSet("raw", "Raw Data")
            dgTR._colResize("cnt", 100)
            dgTR._colResize("id", 100)
            dgTR._colResize("dt", 70)
            dgTR._colResize("dat", 100)
            dgTR._footSet("")
            _dgTRResize()
            '''''''''''''''''''''''''''''''''''''''

            For x As Integer = 0 To MainForm.CurrentSmartlog._testDes.Length - 1
                Me.cbDef.Items.Add(MainForm.CurrentSmartlog._testDes(x))
            Next
            '''''''''''''''''''''''''''''''''''''''

            'restore last values
            Dim y As Integer = -1
            ' FindStringExact gives -1 when the saved text matches no item, and the fourth entry
            ' is then chosen.
            y = Me.cbDef.FindStringExact(MainForm.Registry.read("last_def_test"))
            If y > -1 Then
                Me.cbDef.SelectedIndex = y
            Else
                Me.cbDef.SelectedIndex = 3
            End If
            Try
                y = CInt(MainForm.Registry.read("last_idlength_test"))
            Catch EX As Exception
                y = 6
            End Try
            ' y is reused for the minimum. A failed read, or text that can't convert to Integer,
            ' gives 1, and a value of 0 or below also becomes 1 on the next line.
            Try
                y = MainForm.Registry.read("last_idmin_test")
            Catch EX As Exception
                y = 1
            End Try
            If y > 0 Then Me.cbIDMin.Value = y Else Me.cbIDMin.Value = 1
            '''''
            Try
                ' Same handling for the maximum, with 10 as the fallback for both a failed read
                ' and a non-positive value.
                y = MainForm.Registry.read("last_idmax_test")
            Catch EX As Exception
                y = 10
            End Try
            If y > 0 Then Me.cbIDMax.Value = y Else Me.cbIDMax.Value = 10
            ''''''''''''''''''''''''''
            _isLoaded = True 'first pass only==================================================
            splitRight.Panel1MinSize = 200
            splitRight.Panel2MinSize = 100
            ''''''''''''''''
            btn003.Text = MainForm.CurrentSmartlog._getTestDes("003")
            btn012.Text = MainForm.CurrentSmartlog._getTestDes("012")
            btn036.Text = MainForm.CurrentSmartlog._getTestDes("036")
            btn048.Text = MainForm.CurrentSmartlog._getTestDes("048")
            btn066.Text = MainForm.CurrentSmartlog._getTestDes("066")
            btn129.Text = MainForm.CurrentSmartlog._getTestDes("129")
            btn192.Text = MainForm.CurrentSmartlog._getTestDes("192")
            btn195.Text = MainForm.CurrentSmartlog._getTestDes("195")
            btn199.Text = MainForm.CurrentSmartlog._getTestDes("199")
        Catch ex As Exception
            MainForm._logIt(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Stores what _init restores: the default test as text, and the min and max spinner values as
    ''' strings.
    ''' </summary>
    Public Sub _save()
        Try
            MainForm.Registry.write("last_def_test", Me.cbDef.Text)
            MainForm.Registry.write("last_idmin_test", Me.cbIDMin.Value.ToString)
            MainForm.Registry.write("last_idmax_test", Me.cbIDMax.Value.ToString)
        Catch ex As Exception
            MainForm._logIt(ex.Message)
        End Try
    End Sub
#End Region
#Region "id downloads"
    ''' <summary>
    ''' Adds every number from cbIDMin to cbIDMax as an ID with the default test and keeps existing
    ''' rows. It then rebuilds the grid from the merged lists.
    ''' </summary>
    Private Sub btnAdd_Click(sender As Object, e As EventArgs) Handles btnAdd.Click
        Try
            ' With rows already present, the dialog chooses between append (keep rows), replace
            ' (clear first) and anything else, which leaves without change.
            If dgIDD._rowCount > 0 Then
                Dim dlg As New dlg_askReplace
                dlg._init(dgIDD._rowCount)
                dlg.ShowDialog(Me)
                Select Case dlg._result
                    Case dlg_askReplace._resultVal._append

                    Case dlg_askReplace._resultVal._replace
                        dgIDD._clearData()
                    Case Else
                        Return
                End Select
            End If

            ' The current rows are copied into three parallel arrays so that new IDs can be
            ' checked against them and added after them.
            Dim rIDs(-1) As String
            Dim rC(-1) As String
            Dim rD(-1) As String
            For x As Integer = 0 To dgIDD._rowCount - 1
                MainForm.Globals.aAdd(rIDs, dgIDD._getValue("id", x))
                MainForm.Globals.aAdd(rC, dgIDD._getValue("cd", x))
                MainForm.Globals.aAdd(rD, dgIDD._getValue("des", x))
            Next
            MainForm._cursorWait()
            Me.SuspendLayout()
            dgIDD.dg.SuspendLayout()
            '''''''''''''''''
            Dim idMn As Long = CLng(cbIDMin.Text)
            Dim idMx As Long = CLng(cbIDMax.Text)
            ' A reversed range is swapped, and the second statement re-reads the minimum text.
            ' Example: min 10 and max 3 give idMn 3, idMx 10 and tc 8.
            If idMn > idMx Then idMn = idMx : idMx = CLng(cbIDMin.Text)
            Dim tc As Long = idMx - idMn + 1
            Dim idx As Integer = 0
            Dim rIdx As Integer = -1
            For id As Long = idMn To idMx
                idx += 1
                ' The progress text updates on each of the first 99 steps and then on every 20th.
                ' A cancel stops the loop, but the IDs collected so far are still written to the
                ' grid below.
                If idx Mod 20 = 0 Or idx < 100 Then
                    If Not (MainForm.Waiter._mon("Sequencing ID " + idx.ToString + " of " + tc.ToString)) Then
                        MainForm._logIt("Canceled Add IDs")
                        Exit For
                    End If
                End If
                ' The match is by exact string. An existing "000005" doesn't match the number 5,
                ' so both rows end up in the list.
                rIdx = Array.IndexOf(rIDs, id.ToString)

                If rIdx < 0 Then
                    MainForm.Globals.aAdd(rIDs, id)
                    ' Each new row gets the code for the chosen default test together with its
                    ' description text.
                    MainForm.Globals.aAdd(rC, MainForm.CurrentSmartlog._getTestCode(cbDef.Text))
                    MainForm.Globals.aAdd(rD, cbDef.Text)
                End If
            Next
            '''''''''''''''
            dgIDD._clearData()
            For x As Integer = 0 To rIDs.Length - 1
                ' Progress only; the cancel result is not checked in this loop.
                If x Mod 20 = 0 Or x < 100 Then MainForm.Waiter._mon("Adding ID " + x.ToString + " of " + rIDs.Length.ToString)
                dgIDD.dg.Rows.Add(rIDs(x), rC(x), rD(x))
            Next
        Catch ex As Exception
            MainForm._logIt(ex.Message)
        End Try

        ' These finishing steps run after the Try as well, so layout is resumed, the cursor
        ' restored and the monitor closed even after an exception.
        dgIDD._footSet("ID Count = " + dgIDD._rowCount.ToString)
        MainForm._cursorArrow()
        ' Mono sizes the columns as each row is added but before it counts that row.
        dgIDD.dg.AutoResizeColumns()
        dgIDD.dg.ResumeLayout()
        Me.ResumeLayout()
        ' The right-click menu for changing a row's test is offered only when the grid has rows.
        dgIDD.ContextMenuStrip = IIf(dgIDD._rowCount > 0, Me.cmIDD, Nothing)
        MainForm.Waiter._monClose()
        MainForm._refresh()
    End Sub
    ''' <summary>
    ''' Each of these nine handlers passes the test code of the button it handles to _setReqTest.
    ''' </summary>
    Private Sub NoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles btn036.Click
        _setReqTest("036")
    End Sub
    Private Sub btnCMIDWrist_Click(sender As Object, e As EventArgs) Handles btn048.Click
        _setReqTest("048")
    End Sub
    Private Sub FootOnlyToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles btn066.Click
        _setReqTest("066")
    End Sub
    Private Sub WristAndFootwearToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles btn129.Click
        _setReqTest("129")
    End Sub
    Private Sub WristOrFootwearToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles btn192.Click
        _setReqTest("192")
    End Sub
    Private Sub WristAndOrFootwearToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles btn195.Click
        _setReqTest("195")
    End Sub
    Private Sub UserChoiceToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles btn199.Click
        _setReqTest("199")
    End Sub
    Private Sub btn003_Click(sender As Object, e As EventArgs) Handles btn003.Click
        _setReqTest("003")
    End Sub
    Private Sub btn012_Click(sender As Object, e As EventArgs) Handles btn012.Click
        _setReqTest("012")
    End Sub
    Private Sub btnDeleteThisID_Click(sender As Object, e As EventArgs) Handles btnDeleteThisID.Click
        ' Removes the row stored in dgIDD._clickRow; the footer count is not updated here.
        dgIDD.dg.Rows.RemoveAt(dgIDD._clickRow)
    End Sub
    ''' <summary>
    ''' Writes the code into the hidden cd cell and its description into des on the row in
    ''' _clickRow. Any failure, such as a row index out of range, is ignored.
    ''' </summary>
    Private Sub _setReqTest(pCd As String)
        Try
            dgIDD.dg("cd", dgIDD._clickRow).Value = pCd
            dgIDD.dg("des", dgIDD._clickRow).Value = MainForm.CurrentSmartlog._getTestDes(pCd)
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Fills _ids and _reqTsts from the grid's id and cd columns in row order. An empty grid shows
    ''' a message and returns False, and after an exception the function falls through and returns
    ''' False, the Boolean default.
    ''' </summary>
    Private Function _getIDs() As Boolean
        Try
            If dgIDD._rowCount < 1 Then
                MsgBox("Add IDs to list first", vbOKOnly, "No IDs to Download")
                Return False
            End If
            ReDim _ids(-1)
            ReDim _reqTsts(-1)
            For x As Integer = 0 To dgIDD._rowCount - 1
                MainForm.Globals.aAdd(_ids, dgIDD._getValue("id", x))
                MainForm.Globals.aAdd(_reqTsts, dgIDD._getValue("cd", x))
            Next
            Return True
        Catch ex As Exception
            MainForm._logIt(ex.Message)
        End Try
    End Function
    ''' <summary>
    ''' Gives the ID at pIdx with its test code appended, for example "000123" and "036" give
    ''' "000123036". An index outside _ids gives False and an empty pID.
    ''' </summary>
    Private Function _getid(pIdx As Integer, pX3 As SmartlogDevice, ByRef pID As String) As Boolean
        Try
            pID = ""
            If pIdx < 0 Or pIdx > _ids.Length - 1 Then Return False
            pID = _ids(pIdx) + _reqTsts(pIdx)
            Return True
        Catch ex As Exception
            MainForm._logIt(ex.Message)
        End Try
    End Function
    ''' <summary>
    ''' Keeps at most the last nine characters and turns each non-digit into "0". They are collected
    ''' from the end and then reversed back. Example: "AB123" gives "00123", and "AB12345678901"
    ''' keeps its last nine characters, "345678901".
    ''' </summary>
    Public Function anto9i(pID As String) As String
        Try
            Dim r As String = ""
            ' With more than nine characters the loop stops at index Length-9, which covers
            ' exactly nine characters; otherwise it runs down to index 0.
            For x = pID.Length - 1 To IIf(pID.Length > 9, pID.Length - 9, 0) Step -1
                Dim s As String = "1234567890"
                If s.Contains(pID(x).ToString) Then
                    r += pID(x).ToString
                Else
                    r += "0"
                End If
            Next
            r = StrReverse(r)
            Return r
        Catch ex As Exception

        End Try
        Return ""
    End Function
    Private Sub btnDownloadReplace_Click(sender As Object, e As EventArgs) Handles btnDownloadReplace.Click
        _download()
    End Sub
    Private Sub _download()
        ' The file load calls the same three-argument overload with the dialog's min and max and
        ' False, whereas this path passes _noMin, an empty max and True.
        _download(_noMin, "", True)
    End Sub
    Private Sub btnClearIds_Click(sender As Object, e As EventArgs) Handles btnClearIds.Click
        Try
            ' Clears only the list on screen; the message tells the user the devices keep their
            ' IDs.
            If dgIDD._rowCount < 1 Then MsgBox("No IDs to Clear") : Exit Sub
            If MsgBox("Do you want to clear the ID list?" + vbCrLf + vbCrLf + "This does not clear IDs from Smartlog(s)", MsgBoxStyle.YesNo, "Confirm Clear") = MsgBoxResult.Yes Then
                dgIDD._clearData()
            End If
        Catch ex As Exception
            MainForm._logIt(ex.Message)
        End Try
    End Sub
#End Region
#Region "test deletes"

    Private Sub btnSLClearIDs_Click(sender As Object, e As EventArgs) Handles btnSLClearIDs.Click
        Try
            If Not MainForm._getSls Then Exit Sub
            If Not MainForm._getPorts() Then Exit Sub
            If MsgBox("You are about clear the ID table on " + MainForm.SelectedSmartlogs.Length.ToString + " Smartlog(s)" + vbCrLf + vbCrLf + _
                      "Do you want to continue?", MsgBoxStyle.YesNo, "Confirm ID Clear") <> MsgBoxResult.Yes Then Exit Sub
            '''''''''''''''''''
            MainForm._logIt("Start ID Clear")
            ''''''''''''''''
            Me._slCnt = 0
            ' For each selected device, the ports are tried in order. The first port that passes
            ' _checkX3Ver gets the "LE" command and ends the port search for that device.
            For Each x As SmartlogDevice In MainForm.SelectedSmartlogs
                For Each prt As String In MainForm._spPorts
                    ' A cancel closes the ports and leaves at once, so _monClose and the end log
                    ' line below are skipped on that path.
                    If Not MainForm.Waiter._mon("Search: " + prt + "   for Smartlog: " + x.NodeId) Then MainForm._logIt("ID Clear Canceled") : MainForm._spClose() : Exit Sub
                    If x._checkX3Ver(prt, True) Then
                        _slCnt += 1
                        MainForm.SendAndReceive(x, prt, "LE", _lastResponse, "Clear ID Table")
                        Exit For
                    Else
                        ' When the check fails and the device's DLType is SlV4 or later, _syncSet
                        ' runs on that port before the next port is tried.
                        If x.DLType >= SmartlogDevice._DLTypeVal.SlV4 Then x._syncSet(prt)
                    End If
                Next
            Next
        Catch ex As Exception
            MainForm._logIt(ex.Message)
        End Try
        ' Reached after the loops or after an exception, so the monitor and ports are closed in
        ' both cases.
        MainForm.Waiter._monClose()
        MainForm._spClose()
        MainForm._logIt("End ID Clear")
        If _slCnt < 1 Then MsgBox("No Smartlogs found online")
    End Sub

#End Region
#Region "Id Read"

    Private Sub btnRptIDRead_Click(sender As Object, e As EventArgs) Handles btnRptIDRead.Click
        Try
            If dgIDR.dg.RowCount < 1 Then MsgBox("No data in ID Read table.", MsgBoxStyle.OkOnly, "No Data") : Exit Sub
            ' The title takes the last two characters of the footer; for example, a footer ending
            ' in "07" gives "ID Read - Smartlog 07".
            Dim _rep As New _cReport("ID Read - Smartlog " + Microsoft.VisualBasic.Right(dgIDR.lFoot.Text, 2), dgIDR.dg)
            ' The progress message is shown only for more than 200 rows and is not closed here.
            If dgIDR._rowCount > 200 Then MainForm.Waiter._mon("Loading Report Data")
            Dim frm_rep As New dlg_report
            frm_rep._init(_rep)
            frm_rep.ShowDialog(Me)
        Catch ex As Exception
            MainForm._logIt(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Checks that each ID in dgIDR is one more than the ID in the row before. For example, 5, 6, 8
    ''' logs one error for rows 2/3 with IDs (6/8).
    ''' </summary>
    Private Sub btnVerifySequence_Click(sender As Object, e As EventArgs) Handles btnDebugVerifyIDReadSequence.Click
        ' Declared outside the Try so that the final message still sees the errors counted before
        ' an exception or a cancel.
        Dim e1 As Long = 0
        Try
            If dgIDR._rowCount < 2 Then MsgBox("At least two rows of data required to check sequence") : Exit Sub

            Dim id1 As Long = 0
            Dim id2 As Long = 0
            Dim rc As Integer = dgIDR._rowCount
            For z As Integer = 0 To rc - 2
                ' The cell values convert to Long implicitly, so a non-numeric ID throws and ends
                ' the check, which the catch logs.
                id1 = dgIDR._getValue("id", z)
                id2 = dgIDR._getValue("id", z + 1)
                If id1 + 1 <> id2 Then
                    e1 += 1
                    MainForm._logIt("seq error in rows " + (z + 1).ToString + "/" + (z + 2).ToString + vbTab + "IDs (" + id1.ToString + "/" + id2.ToString + ")")
                End If
                ' A cancel stops the check, and the result then covers only the pairs already
                ' compared.
                If Not (MainForm.Waiter._mon("Verifying " + z.ToString + " of " + rc.ToString)) Then Exit For
            Next
        Catch ex As Exception
            MainForm._logIt(ex.Message)
        End Try
        MainForm.Waiter._monClose()
        MsgBox(IIf(e1 < 1, "Sequence OK", "Sequence contains errors, see log for details."), MsgBoxStyle.OkOnly, "Sequence Check Complete")
    End Sub
    Private Sub btnIDReadClearList_Click(sender As Object, e As EventArgs) Handles btnIDReadClearList.Click
        Try
            dgIDR._clearData()
            dgIDR._footSet("")
        Catch ex As Exception
            MainForm._logIt(ex.Message)
        End Try
    End Sub
#End Region
#Region "test reads"
    Private Sub btnTestRead_Click(sender As Object, e As EventArgs) Handles btnTestRead.Click
        _readTx(False)
    End Sub
    Private Sub btnTestReadReset_Click(sender As Object, e As EventArgs) Handles btnTestReadReset.Click
        ' The reset button differs from the plain read only by passing True to _readTx.
        _readTx(True)
    End Sub
#End Region
#Region "test reads report"
    Private Sub btnRptTRRead_Click(sender As Object, e As EventArgs) Handles btnRptTRRead.Click
        Try
            If dgTR.dg.RowCount < 1 Then MsgBox("No data in Test Read table.", MsgBoxStyle.OkOnly, "No Data") : Exit Sub
            Dim _rep As New _cReport("Test Read - Smartlog " + Microsoft.VisualBasic.Right(dgTR.lFoot.Text, 2), dgTR.dg)
            Dim frm_rep As New dlg_report
            frm_rep._init(_rep)
            frm_rep.ShowDialog(Me)
        Catch ex As Exception
            MainForm._logIt(ex.Message)
        End Try
    End Sub
#End Region
#Region "test clears"
    Private Sub btnTRClear_Click(sender As Object, e As EventArgs) Handles btnTRClear.Click
        Try
            If Not MainForm._getSls Then Exit Sub
            If Not MainForm._getPorts() Then Exit Sub
            ' Same device and port search as the ID clear, but it sends "R". A failed port check
            ' moves to the next port without any sync step.
            If MsgBox("You are about to delete all transactions" + vbCrLf + _
                      "on " + MainForm.SelectedSmartlogs.Length.ToString + " selected Smartlog(s)", vbYesNo, "Confirm Transaction Delete") <> MsgBoxResult.Yes Then Exit Sub
            ' The footer is cleared before any device is contacted.
            dgTR._footSet("")
            Me._slCnt = 0
            For Each x As SmartlogDevice In MainForm.SelectedSmartlogs
                For Each prt As String In MainForm._spPorts
                    If Not MainForm.Waiter._mon("Search: " + prt + "   for Smartlog: " + x.NodeId) Then MainForm._logIt("Test Clear Canceled") : MainForm._spClose() : Exit Sub
                    If x._checkX3Ver(prt, True) Then
                        _slCnt += 1
                        MainForm._logIt("Start Clear Tests")
                        MainForm.SendAndReceive(x, prt, "R", _lastResponse, "")
                        Exit For
                    End If
                Next
            Next
        Catch ex As Exception
            MainForm._logIt(ex.Message)
        End Try
        MainForm.Waiter._monClose()
        MainForm._spClose()
        MainForm._logIt("End Clear Tests")
        If _slCnt < 1 Then MsgBox("No Smartlogs found online")
    End Sub
    Private Sub btnTRClearScreen_Click(sender As Object, e As EventArgs) Handles btnTRClearScreen.Click
        Try
            dgTR._clearData()
            dgTR._footSet("")
        Catch ex As Exception
            MainForm._logIt(ex.Message)
        End Try
    End Sub
#End Region

#Region "Dev"
    ''' <summary>
    ''' Adds two zero-padded numeric IDs and "ABC001" to "ABC010" with the default test. _find skips
    ''' any ID already in the grid.
    ''' </summary>
    Private Sub btnDebugAdd10AlphaIDs_Click(sender As Object, e As EventArgs) Handles btnDebugAdd10AlphaIDs.Click
        Try
            Dim id As String = ""
            id = "000001"
            If dgIDD._find("id", id) < 0 Then dgIDD._add(New String() {id, MainForm.CurrentSmartlog._getTestCode(cbDef.Text), cbDef.Text})
            id = "000002"
            If dgIDD._find("id", id) < 0 Then dgIDD._add(New String() {id, MainForm.CurrentSmartlog._getTestCode(cbDef.Text), cbDef.Text})
            For x As Integer = 1 To 10
                id = "ABC" + x.ToString("000")
                If dgIDD._find("id", id) < 0 Then dgIDD._add(New String() {id, MainForm.CurrentSmartlog._getTestCode(cbDef.Text), cbDef.Text})
            Next
        Catch ex As Exception
            MainForm._logIt(ex.Message)
        End Try
    End Sub
    Private Sub DebugAddAlphaTestCharsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DebugAddAlphaTestCharsToolStripMenuItem.Click
        Try
            Dim id As String = ""
            ' Covers the printable ASCII range 33 to 126, putting each character between "ABC" and
            ' its three-digit code; for example, 65 gives "ABCA065".
            For x As Integer = 33 To 126
                id = "ABC" + Chr(x).ToString + x.ToString("000")
                If dgIDD._find("id", id) < 0 Then dgIDD._add(New String() {id, MainForm.CurrentSmartlog._getTestCode(cbDef.Text), cbDef.Text})
            Next
        Catch ex As Exception
            MainForm._logIt(ex.Message)
        End Try
    End Sub
    Private Sub DebugAddOneIDFromPrompt_Click(sender As Object, e As EventArgs) Handles DebugAddOneIDFromPrompt.Click
        Try
            Dim frm As New dlg_edit_text
            If frm.ShowDialog(Me) <> Windows.Forms.DialogResult.OK Then Exit Sub
            Dim id As String = frm.tbTxt.Text
            ' IDs shorter than four characters are refused; any exception in this handler is
            ' ignored.
            If id.Length < 4 Then MsgBox("Invalid ID " + id) : Exit Sub
            If dgIDD._find("id", id) < 0 Then dgIDD._add(New String() {id, MainForm.CurrentSmartlog._getTestCode(cbDef.Text), cbDef.Text})
        Catch ex As Exception

        End Try
    End Sub
    Private Sub btn9TestIds_Click(sender As Object, e As EventArgs) Handles btn9TestIds.Click
        ' Each entry is split into its first character as the ID and its last three characters as
        ' the test code; for example, "1036" gives ID "1" and code "036".
        Dim ids() As String = New String() {"1036", "2048", "3066", "4129", "5192", "6195", "7199"}
        For x As Integer = 0 To ids.Length - 1
            If dgIDD._find("id", Mid(ids(x), 1, 1)) < 0 Then _
               dgIDD.dg.Rows.Add(New String() {Mid(ids(x), 1, 1), Microsoft.VisualBasic.Right(ids(x), 3), MainForm.CurrentSmartlog._getTestDes(Microsoft.VisualBasic.Right(ids(x), 3)).Trim})
        Next
        ' The same finishing steps as btnAdd_Click: footer count, column sizing, context menu and
        ' refresh.
        dgIDD._footSet("ID Count = " + dgIDD._rowCount.ToString)
        MainForm._cursorArrow()
        dgIDD.dg.AutoResizeColumns()
        dgIDD.dg.ResumeLayout()
        Me.ResumeLayout()
        dgIDD.ContextMenuStrip = IIf(dgIDD._rowCount > 0, Me.cmIDD, Nothing)
        MainForm.Waiter._monClose()
        MainForm._refresh()
    End Sub

#End Region
#Region "resize"
    Private Sub dgTR_Resize(sender As Object, e As EventArgs) Handles dgTR.Resize
        _dgTRResize()
    End Sub
    Private Sub _dgTRResize()

        ' AutoResizeColumns sizes every column to its content, so Time is set back to 70
        ' afterwards before the wrapper's _resize runs.
        dgTR.dg.AutoResizeColumns()
        dgTR._colResize("dt", 70)
        dgTR.dg.AutoResizeRows()
        dgTR._resize()
    End Sub
    Private ts As TimeSpan
    Private Sub dgIDR_Resize(sender As Object, e As EventArgs) Handles dgIDR.Resize
        _dgIDRResize()
    End Sub
    Private Sub _dgIDRResize()
        dgIDR.dg.AutoResizeColumns()
        dgIDR.dg.AutoResizeRows()
        ' The right alignment of the ID column is applied again after every resize.
        dgIDR._colAlign("id", DataGridViewContentAlignment.MiddleRight)
    End Sub

#End Region

    Private Sub btnExpTrans_Click(sender As Object, e As EventArgs) Handles btnExpTrans.Click
        If dgTR._rowCount < 1 Then MsgBox("There are no transactions to export.", vbOKOnly, "Error") : Exit Sub
        ' The export is a header line with the last two characters of lDataReadTitle, a tab and
        ' the row count, then one raw value per line. Example: a title ending "07" with two rows
        ' gives "07", tab, "2", then the two raw lines.
        Dim s As String = ""
        For r As Integer = 0 To dgTR._rowCount - 1
            s += dgTR._getValue("raw", r) + vbCrLf
        Next
        Dim sn As String = Microsoft.VisualBasic.Right(lDataReadTitle.Text, 2)
        s = sn + vbTab + dgTR._rowCount.ToString + vbCrLf + s

        Try
            Dim fs As New System.Windows.Forms.FolderBrowserDialog
            Try
                ' The last export folder is offered as the start, and a failed read is ignored.
                fs.SelectedPath = MainForm.Registry.read("dir_exp")
            Catch ex As Exception
            End Try
            ' Cancel leaves without writing anything.
            If fs.ShowDialog(Me) <> Windows.Forms.DialogResult.OK Then Exit Sub
            ' A backslash is added before joining the file name, and the folder is stored in the
            ' registry with that backslash.
            Dim fp As String = fs.SelectedPath + "\"
            ' The name is built from a fixed prefix, the two characters from the title and a
            ' yyMMdd_HHmmss timestamp, so repeat exports get distinct names.
            Dim fn As String = "NORTAREL_SL_" + sn + "_TxExp_" + Now.ToString("yyMMdd_HHmmss") + ".txt"
            System.IO.File.WriteAllText(fp + fn, s)
            ' The folder is stored only after the file has been written.
            MainForm.Registry.write("dir_exp", fp)
            Dim x As String = ""
            x += "To import into TEAM," + vbCrLf
            x += "  Click (Import Transaction File)" + vbCrLf
            x += "  on the TEAM Admin - Preferences page." + vbCrLf + vbCrLf
            x += "Press (<ctrl> C) now to copy this information to the clipboard."
            MsgBox("Transactions Exported to file:" + vbCrLf + vbCrLf + fp + fn + vbCrLf + vbCrLf + x, MsgBoxStyle.OkOnly, "Export Complete")
        Catch ex As Exception
            MainForm._logIt(ex.Message)
            MsgBox("Export failed:" + vbCrLf + vbCrLf + ex.Message, MsgBoxStyle.OkOnly, "Export Error")
        End Try
    End Sub

    ''' <summary>
    ''' Loads IDs from a text file, one per line, with the default test. After min and max are
    ''' confirmed, it starts the download with those bounds.
    ''' </summary>
    Private Sub btnFileLoad_Click(sender As Object, e As EventArgs) Handles btnFileLoad.Click
        Dim ofd As New OpenFileDialog
        ofd.Filter = "Text-Tab delim (*.txt)|*.txt"
        If ofd.ShowDialog(Me) <> DialogResult.OK Then Exit Sub
        Dim fn As String = ofd.FileName
        Try
            ofd.Dispose()
        Catch ex As Exception
        End Try
        Dim lines() As String = System.IO.File.ReadAllLines(fn)
        Me.lStat.Text = ""
        Me.lStat.Visible = True
        MainForm._cursorWait()
        Dim maxLen As Integer = 0
        ' The minimum starts as a high string of nines, and the maximum starts empty so that any
        ' line is larger.
        Dim _idMin As String = "99999999999999999999"
        Dim _idMax As String = ""
        For Each l In lines
            If l.Length > maxLen Then maxLen = l.Length
        Next
        For Each l2 In lines
            ' RSet pads on the left with spaces, and the spaces then become zeros, so all lines
            ' share one length and compare as strings in the same order as numbers when they hold
            ' only digits. Any space already in a line also becomes "0". Example: "7" and "123"
            ' give "007" and "123", so min "007" and max "123".
            If l2.Length < maxLen Then l2 = RSet(l2, maxLen).Replace(" ", "0")
            If _idMin > l2 Then _idMin = l2
            If _idMax < l2 Then _idMax = l2
        Next
        '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        Dim dlg0 As New dlg_minmaxid
        dlg0._init(_idMin, _idMax)
        ' Closing the dialog without Continue loads nothing.
        If dlg0.ShowDialog(Me) <> DialogResult.OK Then MainForm._cursorArrow() : Me.lStat.Visible = False : Exit Sub

        ' The user may edit the bounds in the dialog, and the edited values, not the computed
        ' ones, go to _download.
        _idMin = dlg0.tbIDMin.Text
        _idMax = dlg0.tbIDMax.Text
        Try
            dlg0.Dispose()
        Catch ex As Exception

        End Try
        '''''''''''''''''''''''''''''''''''''''''''''''''
        dgIDD._clearData()
        dgIDD._footSet("")
        Dim cnt As Integer = 0
        ' The arrays are emptied here and are not refilled by this handler.
        ReDim _ids(-1)
        ReDim _reqTsts(-1)
        ' The test code is looked up once and used for every loaded row.
        Dim ts As String = MainForm.CurrentSmartlog._getTestCode(cbDef.Text)
        For Each l2 In lines
            cnt += 1
            ' The status label updates on each of the first 99 lines and on every 10th after that.
            ' Refresh repaints it while this loop keeps the UI thread busy.
            If cnt < 100 Or (cnt Mod 10 = 0) Then Me.lStat.Text = "Loading ID " + cnt.ToString + " of " + lines.Length.ToString : Me.lStat.Refresh()
            ' The same padding as in the scan above is applied again, because the padded values
            ' there were not kept.
            If l2.Length < maxLen Then l2 = RSet(l2, maxLen).Replace(" ", "0")
            ' Rows are added without a refresh, and the columns are sized once after the loop.
            dgIDD._addNoRefresh(New String() {l2, ts, cbDef.Text})
        Next
        dgIDD.dg.AutoResizeColumns()
        MainForm._cursorArrow()
        Me.lStat.Text = ""
        Me.lStat.Visible = False
        _download(_idMin, _idMax, False)
    End Sub

    Private Sub btnSetMinMax_Click(sender As Object, e As EventArgs) Handles btnSetMinMax.Click
        If Not MainForm._getSls Then Exit Sub
        If Not MainForm._getPorts() Then Exit Sub
        '''''''''
        Dim dlg0 As New dlg_minmaxid
        ' The dialog opens with a range of 0 to 999999999.
        dlg0._init("0", "999999999")
        If dlg0.ShowDialog(Me) <> DialogResult.OK Then Exit Sub
        Dim _idMin As String = dlg0.tbIDMin.Text
        Dim _idMax As String = dlg0.tbIDMax.Text
        ''''''''''''''''
        ''''''''''''''''
        Try
            For Each x As SmartlogDevice In MainForm.SelectedSmartlogs
                _slCnt += 1
                ' Unlike the clear operations, this loop does not stop at the first passing port;
                ' every port that passes _checkX3Ver gets the min and max set.
                For Each prt As String In MainForm._spPorts
                    If Not MainForm.Waiter._mon("Search: " + prt + "   for Smartlog: " + x.NodeId) Then MainForm._logIt("ID Download Canceled") : MainForm._spClose() : Exit Sub
                    If x._checkX3Ver(prt, True) Then
                        ''''''''''''
                        x._idMinSet(prt, _idMin)
                        x._idMaxSet(prt, _idMax)
                    End If
                Next
            Next
        Catch ex As Exception
            MainForm._logIt(ex.Message)
        End Try
        MainForm.Waiter._monClose()
        MainForm._spClose()
        ' Reports the requested values whether or not any device was found.
        MsgBox("ID Min/Max set to " + _idMin + " / " + _idMax)
    End Sub
End Class
