''' <summary>
''' Shows one user's profile and test history in a dialog with three tabbed pages. A caller must run
''' _init with a user and a date before the form loads, because Load reads u.nam. _init copies the
''' user's entries from F._hist into dg and rewrites their type and result codes as display text. It
''' also stores a colour key in the ccol column, which _summary turns into text colour after loading
''' and after each sort. _setPage switches pages by visibility and passes the chosen page to
''' F.R.write under objName, and Load picks the starting page from F.R.check.
''' </summary>
Public Class dlg_hist
    ''' <summary>
    ''' Prefix of the keys passed to F.R, so the saved form place and last page are kept under
    ''' "UserDetail".
    ''' </summary>
    Dim objName As String = "UserDetail"
    Dim rpt As _cReport
    ''' <summary>
    ''' Set by _init and used in the report title built by btnRpt_Click.
    ''' </summary>
    Dim dt As Date = Nothing
    Dim u As _cDatUser
    Private Sub dlg_hist_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        F.R.frmLocSave(objName, Me)
    End Sub

    Private Sub dlg_hist_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Load runs after _init, so this replaces the "User Detail:" title that _init set.
        Me.Text = u.nam

        btnRpt.Text = F.fl("Report")
        lTitle1.Text = "  " & F.fl("User Profile")
        btnP1.Text = "  " & F.fl("Recent Test History")
        btnP2.Text = "  " & F.fl("Leave Time")

        lExpl.Text = F.fl("Expires")

        lCertL.Text = F.fl("Certification Date")

        lStatusl.Text = F.fl("Status")
        lReql.Text = F.fl("Required Test")
        lUidl.Text = F.fl("User ID")
        lTidl.Text = F.fl("Test ID")
        lDepl.Text = F.fl("Dept")
        lShil.Text = F.fl("Shift")

        lLastl.Text = F.fl("Last Test")
        lRetl.Text = F.fl("Retest Frequency")
        lPerl.Text = F.fl("Periodic")
        lGroup1l.Text = F._gr1
        lGroup2l.Text = F._gr2

        ' dg and dgl take the same spot under the tab buttons and fill the rest of pnl's height,
        ' so _setPage can switch them by visibility alone. With pnl 400 high and btnP1 at Y 10, 30
        ' high, each gets 360.
        dg.Location = New Point(btnP1.Location.X, btnP1.Location.Y + btnP1.Height)
        dg.Height = pnl.Height - btnP1.Location.Y - btnP1.Height
        dg.Width = pnl.Width


        dgl.Location = New Point(btnP1.Location.X, btnP1.Location.Y + btnP1.Height)
        dgl.Height = pnl.Height - btnP1.Location.Y - btnP1.Height
        dgl.Width = pnl.Width
        ' Page 2 when F.R.check on the last-page key with "2" is true, otherwise page 1.
        Me._setPage(IIf(F.R.check(objName & "_lastPage", "2"), 2, 1))


        _summary()
        dg._colLastFill()

        dg.Visible = True
        F._cursorArrow()

        F.R.frmLocGet(objName, Me, True)

        ' btnLogin shows only until a manager is stored in F._leaveEditMgr, which btnLogin_Click
        ' sets.
        btnLogin.Visible = F._leaveEditMgr Is Nothing
        ' Read from F._leaveEditMgr too: a tool strip item reads as hidden while its form is not yet shown.
        btnLeaveEdit.Visible = F._leaveEditMgr IsNot Nothing
        lTCDT.Visible = F._nciEna
        lTCDTl.Visible = F._nciEna

    End Sub
    Public Sub _init(ByVal pU As _cDatUser, ByVal pDt As Date)
        Try
            ' The F.W._mon call is skipped when F._appDebug is set, while F.W._monClose at the end
            ' runs either way.
            If Not F._appDebug Then F.W._mon("Loading history for " & pU.nam)
            dt = pDt
            u = pU
            Me.Text = "User Detail: " & F.G.dtsDMYHMA(dt)

            lReq.Text = u.req
            lUid.Text = u.uid
            lTid.Text = u.tid
            lDep.Text = u.dep
            lShi.Text = u.shi
            ' u.ret is read as HH:MM, as exp reads it. For example, "01:30" gives "01 Hr. 30 Min."
            lRet.Text = Mid(u.ret, 1, 2) & " Hr. " & Mid(u.ret, 4, 2) & " Min."
            ' Any value but "Y", including empty, shows "No".
            lPer.Text = IIf(u.per = "Y", "Yes", "No")
            lStatus.Text = u.sta

            lGroup1.Text = u.g1
            lGroup2.Text = u.g2
            ' btnRpt_Click reads these same Visible flags to leave the matching report cells
            ' empty.
            lGroup1l.Visible = Not u.g1 = ""
            lGroup2l.Visible = Not u.g2 = ""

            lCert.Text = IIf(u.cert = "", "Not Set", u.cert)

            lLast.Text = F.G.dtsDMYHMSA(u.tdt)
            lExp.Text = F.G.dtsDMYHMSA(u.exp)
            lTCDT.Text = F.G.dtsDMYHMA(u.tcdt)

        Catch ex As Exception
        End Try

        ' Each block has its own Try, so the history still loads if the label block threw.
        Try
            ' hists grows one slot per match. num counts matches from 1 in F._hist order, so three
            ' matches are numbered 1, 2, 3.
            Dim hists(-1) As _cDatHist, i As Integer, n As Integer = 0
            For Each h As _cDatHist In F._hist
                If h.uid = u.uid Then
                    ReDim Preserve hists(hists.Length)
                    hists(hists.Length - 1) = New _cDatHist(h.vals)
                    n += 1
                    hists(hists.Length - 1).num = n
                Else
                    ' Stops at the first non-matching entry after a match, so only the first
                    ' unbroken run of this uid's entries is collected.
                    If hists.Length > 0 Then Exit For
                End If
            Next
            dg._init(hists)
            dg._colTitle("num", F.fl("#"))
            dg._colTitle("day", F.fl("Day"))
            dg._colTitle("tdts", F.fl("Test Time"))
            dg._colTitle("tt", F.fl("Type"))
            dg._colTitle("tr", F.fl("Result"))
            dg._colTitle("fc", F.fl("Fail Code"))
            dg._colTitle("loc", F.fl("Location"))
            ' Programmatic mode keeps the grid from sorting tdts by its text. A header click goes
            ' to dg__dgCellClick, which sorts on the hidden tdt column.
            dg.dg.Columns("tdts").SortMode = DataGridViewColumnSortMode.Programmatic
        Catch ex As Exception
        End Try

        Try
            Dim dk As String, dv As String, dd As String
            For i As Integer = 0 To dg.RowCount - 1
                ' Colour key for _summary: "B" by default, "R" for a fail, "G" for a pass.
                dk = "B"
                dd = dg._getVal("tt", i)
                ' "F" and "W" map to F.G.staFoot and F.G.staWrist, and any other code reads "No
                ' Test".
                dg._setVal("tt", i, IIf(dd = "F", F.G.staFoot, IIf(dd = "W", F.G.staWrist, F.fl("No Test"))))

                dd = dg._getVal("tr", i)
                ' For example, tr "F" with fc "H" gives "Fail " plus F.G.staHigh() and key "R". An
                ' "F" with any other fc stays "Fail ", and an unknown tr becomes empty with key
                ' "B".
                Select Case dd
                    Case "F"
                        dv = F.fl("Fail ")
                        Select Case dg._getVal("fc", i)
                            Case "L"
                                dv = dv & F.G.staLow()
                            Case "H"
                                dv = dv & F.G.staHigh()
                        End Select
                        dk = "R"
                    Case "P"
                        dv = F.G.staPass()
                        dk = "G"
                    Case Else
                        dv = ""
                End Select
                dg._setVal("ccol", i, dk)
                dg._setVal("tr", i, dv)
            Next
        Catch ex As Exception
        End Try
        ' dgl is loaded here for u and again after each leave edit accepted in _leaveEdit.
        F._leaveLoad(dgl, u)
        F.W._monClose()
    End Sub
    Private Sub dg__dgCellClick(ByVal pCol As Integer, ByVal pRow As Integer) Handles dg._dgCellClick
        ' pRow below zero means the header row was clicked.
        If pCol < 0 Then Exit Sub
        If pRow < 0 Then
            ' The first letter of the clicked column's glyph (set at each sort below; Mono leaves the
            ' grid's SortOrder at None) is "A" only for Ascending, so a column with no sort yet goes
            ' Asc on the first click.
            Dim sod As String = Mid(dg.dg.Columns(pCol).HeaderCell.SortGlyphDirection.ToString, 1, 1)
            Select Case dg.dg.Columns(pCol).Name.ToLower
                Case "tdts"
                    ' If the glyph reads Ascending, this sorts "tdt Desc" and sets the glyph to
                    ' Descending, so the next click flips back to Asc.
                    dg._sort("tdt " & IIf(sod = "A", "Desc", "Asc"))
                    dg.dg.Columns("tdts").HeaderCell.SortGlyphDirection = IIf(sod = "A", SortOrder.Descending, SortOrder.Ascending)
                    ' Sorting may rebuild the rows, so the colours and hidden columns are applied
                    ' again.
                    _summary()
                    Exit Sub
            End Select
        End If

    End Sub
    Private Sub dgl__dgCellClick(ByVal pCol As Integer, ByVal pRow As Integer) Handles dgl._dgCellClick
        If pCol < 0 Then Exit Sub
        If pRow < 0 Then
            Dim sod As String = Mid(dgl.dg.Columns(pCol).HeaderCell.SortGlyphDirection.ToString, 1, 1)
            Select Case dgl.dg.Columns(pCol).Name.ToLower
                Case "dts"
                    dgl._sort("dt " & IIf(sod = "A", "Desc", "Asc"))
                    dgl.dg.Columns("dts").HeaderCell.SortGlyphDirection = IIf(sod = "A", SortOrder.Descending, SortOrder.Ascending)
                    ' _summary touches only dg's rows and columns and the ID labels, not dgl.
                    _summary()
                    Exit Sub
            End Select
        End If

    End Sub
    Private Sub _summary()
        Try
            ' Key "R" gives red, "G" gives green, and anything else, "B" included, gives black.
            For i As Integer = 0 To dg.RowCount - 1
                Select Case dg._getVal("ccol", i)
                    Case "R"
                        dg.dg("tr", i).Style.ForeColor = Color.Red
                    Case "G"
                        dg.dg("tr", i).Style.ForeColor = Color.Green
                    Case Else
                        dg.dg("tr", i).Style.ForeColor = Color.Black
                End Select
            Next
        Catch ex As Exception
        End Try

        ' Both ID pairs are hidden while F._extid is set.
        lTid.Visible = Not F._extid
        lTidl.Visible = Not F._extid
        lUid.Visible = Not F._extid
        lUidl.Visible = Not F._extid
        For Each dgc As DataGridViewColumn In Me.dg.dg.Columns
            dgc.DefaultCellStyle.Alignment = DataGridViewContentAlignment.TopLeft
            dgc.ReadOnly = True
            dgc.AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            dgc.DefaultCellStyle.Padding = New Padding(2, 2, 8, 2)
        Next

        dg._colLastFill()
        ' ccol and tdt are hidden but still hold the data used for colouring and sorting.
        dg._colVisible("nam", False)
        dg._colVisible("uid", False)
        dg._colVisible("tid", False)
        dg._colVisible("tdt", False)
        dg._colVisible("fc", False)
        dg._colVisible("ccol", False)
        dg._colVisible("dep", False)
        dg._colVisible("shi", False)
        dg._colVisible("g1", False)
        dg._colVisible("g2", False)

        Me.Cursor = Cursors.Arrow
    End Sub
    Private Sub btnRpt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRpt.Click
        Try
            ' Five columns per row: a label, its value, a "|" separator, then a right-hand label
            ' and value. The right-hand pair is blank when its label on the form is hidden.
            Dim datDV As New DataGridView
            With datDV
                .ColumnCount = 5
                .Rows.Add("Status", u.sta, "|", IIf(lLastl.Visible, F.fl("Last Test"), ""), IIf(lLastl.Visible, lLast.Text, ""))
                .Rows.Add("Required Test", lReq.Text, "|", IIf(lExpl.Visible, F.fl("Expires"), ""), IIf(lExpl.Visible, lExp.Text, ""))
                .Rows.Add("User ID", u.uid, "|", F.fl("Retest Frequency"), lRet.Text)
                .Rows.Add("Test ID", u.tid, "|", F.G.staPeriodic, lPer.Text)
                .Rows.Add("Department", u.dep, "|", IIf(lGroup1l.Visible, F._gr1, ""), IIf(lGroup1l.Visible, u.g1, ""))
                .Rows.Add("Shift", u.shi, "|", IIf(lGroup2l.Visible, F._gr2, ""), IIf(lGroup2l.Visible, u.g2, ""))
            End With
            ' The body comes from dg only while dg is visible, so page 2 or page 3 sends dgl's
            ' grid.
            rpt = New _cReport("User Detail: " & u.nam & " - " & F.G.dtsDMYHMA(dt), IIf(dg.Visible, dg.dg, dgl.dg), datDV)
            Using rd As New dlg_report
                ' The dialog opens only when rd._init returns True.
                If rd._init(rpt, dg) Then rd.ShowDialog(Me)
            End Using
        Catch ex As Exception
        End Try

    End Sub
    Private Sub btnHist_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnP1.Click
        Me._setPage(1)
    End Sub

    Private Sub btnLeave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnP2.Click
        Me._setPage(2)
    End Sub

    Private Sub btnTC_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnP3.Click
        Me._setPage(3)
    End Sub

    ''' <summary>
    ''' All three tabs are reset before one is marked. A page outside 1 to 3 leaves every tab
    ''' unselected and the grids as they were, yet is still written.
    ''' </summary>
    Sub _setPage(ByVal pPage As Integer)
        btnP1.Image = My.Resources.it5_tab_noselect
        btnP2.Image = My.Resources.it5_tab_noselect
        btnP3.Image = My.Resources.it5_tab_noselect

        pnlLine.Visible = False
        Me.Refresh()
        Select Case pPage
            Case 1
                btnP1.Image = My.Resources.it5_tab_select
                dgTC.Visible = False
                dgl.Visible = False
                dg.Visible = True
                Me._setPline(btnP1)
                tsLeaveEdit.Visible = False

            Case 2
                btnP2.Image = My.Resources.it5_tab_select
                dgTC.Visible = False
                dg.Visible = False
                dgl.Visible = True
                Me._setPline(btnP2)
                ' On the leave page, tsLeaveEdit follows F._leaveEdit.
                tsLeaveEdit.Visible = F._leaveEdit

            Case 3
                btnP3.Image = My.Resources.it5_tab_select
                dgl.Visible = False
                dg.Visible = False
                dgTC.Visible = True
                Me._setPline(btnP3)
                tsLeaveEdit.Visible = False
        End Select

        pnlLine.Visible = True
        pnlLine.BringToFront()
        pnlLine.Refresh()
        btnP1.Refresh()
        btnP2.Refresh()
        btnP3.Refresh()
        pnlLine.Visible = True
        pnlLine.BringToFront()
        pnlLine.Refresh()
        ' This runs on every call, including the one from Load.
        F.R.write(objName & "_lastPage", pPage.ToString)

    End Sub
    Private Sub _setPline(ByRef pLabel As Label)
        ' Puts pnlLine 1 pixel right of the label and 5 above its bottom edge. A label at (100,
        ' 20), 30 high, gives (101, 45).
        pnlLine.Location = New Point(pLabel.Location.X + 1, pLabel.Location.Y + pLabel.Height - 5)
    End Sub
    ''' <summary>
    ''' Raised after dg sorts by itself, so colours follow the rows.
    ''' </summary>
    Private Sub dg__sorted() Handles dg._sorted
        _summary()
    End Sub
    Private Sub btnLogin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLogin.Click
        Using dl As New dlg_login
            ' A cancelled login returns before any state changes.
            If dl.ShowDialog(Me) <> Windows.Forms.DialogResult.OK Then Exit Sub
        End Using
        ' The manager is a new _cDatUser built from the values of F._users(0). The leave editor
        ' then opens at once.
        F._leaveEditMgr = New _cDatUser(F._users(0)._getVals)
        btnLogin.Visible = False
        btnLeaveEdit.Visible = True
        _leaveEdit()
    End Sub
    Private Sub btnLeaveEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLeaveEdit.Click
        _leaveEdit()
    End Sub
    Private Sub _leaveEdit()
        Using dl As New dlg_leaveEdit
            dl._init(u)
            ' dgl is reloaded only when the editor returns OK.
            If dl.ShowDialog(Me) <> Windows.Forms.DialogResult.OK Then Exit Sub
        End Using
        F._leaveLoad(dgl, u)
    End Sub
End Class
