''' <summary>
''' Shows a per-user status grid with a summary panel, and keeps its filter, column visibility and
''' sort in settings keyed by objName. _init reloads the grid through _refresh, which applies the
''' saved view settings and then calls _summary to number the rows, colour each status cell and fill
''' the summary counts. Toolbar handlers open the filter, sort, search, column and report dialogs,
''' and most of them call _summary again so the numbering and counts match the rows now shown.
''' Header clicks on the three date text columns are sorted in _showDetail, and row clicks open a
''' history dialog for that user.
''' </summary>
Public Class ucESDStatus
    ''' <summary>
    ''' With curRow and curVal, this holds the first displayed cell and that row's name during
    ''' _refresh, so the same user can be scrolled back into view after the grid reloads.
    ''' </summary>
    Private curCol As Integer
    Private curRow As Integer
    Private curVal As String
    ''' <summary>
    ''' Prefix for the filter, show/hide and sort keys read in _refresh; it is also passed to each
    ''' dialog.
    ''' </summary>
    Private objName As String = "ESD_Status"

    Private Sub ucESDStatus_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Height is the splitter distance less ts.Height, and width is 2 pixels under the
        ' control's width.
        dg.Height = split.SplitterDistance - ts.Height
        dg.Width = Width - 2
    End Sub
    ''' <summary>
    ''' Rebuilds the grid, then sets the auto-refresh button from F._autoRefesh; btnRefresh_Click
    ''' calls this after reloading data.
    ''' </summary>
    Public Sub _init()
        _refresh()
        F.W._monClose()
        btnAutoRefresh.Checked = F._autoRefesh
    End Sub
    Private Function fl(pS As String) As String
        Return F.G.fl(pS)
    End Function
    ''' <summary>
    ''' Captions and headers go through fl. The g1 and g2 headers take F._gr1 and F._gr2 unchanged,
    ''' and num gets a fixed # because _summary fills that column with row numbers.
    ''' </summary>
    Private Sub _lang()
        lSum.Text = fl("Summary")
        btnAutoRefresh.Text = fl("Auto Refresh")
        btnFilter.Text = fl("Filter")
        btnPref.Text = fl("Preferences")
        btnRefresh.Text = fl("Refresh")
        btnReport.Text = fl("Report")
        btnSearch.Text = fl("Search")
        btnSort.Text = fl("Sort")
        btnFilterClear.Text = fl("Filter") & " (" & fl("Clear All Filters") & ")"
        btnShowHide.Text = fl("Show / Hide Data")
        dg._colTitle("num", "#")
        dg._colTitle("sta", fl("Status"))
        dg._colTitle("nam", fl("Name"))
        dg._colTitle("tt", fl("Test Type"))
        dg._colTitle("tdts", fl("Last Test Time"))
        dg._colTitle("exps", fl("Test Expire Time"))
        dg._colTitle("loc", fl("Location"))
        dg._colTitle("req", fl("Required Test"))
        dg._colTitle("ret", fl("Retest"))
        dg._colTitle("per", fl("Periodic"))
        dg._colTitle("dep", fl("Department"))
        dg._colTitle("shi", fl("Shift"))
        dg._colTitle("g1", F._gr1)
        dg._colTitle("g2", F._gr2)
        dg._colTitle("certs", fl("Certification Expire"))
        dg._colTitle("uid", fl("User ID"))
        dg._colTitle("tid", fl("Test ID"))

    End Sub
    Private Sub _refresh()
        ' If no cell is displayed, the lookup throws and the catch swallows it. curVal then stays
        ' Nothing, so no scroll position is restored at the end.
        Try
            curVal = Nothing
            curCol = dg.dg.FirstDisplayedCell.ColumnIndex
            curRow = dg.dg.FirstDisplayedCell.RowIndex
            If curCol > -1 And curRow > -1 Then curVal = CStr(dg.dg.Item("nam", curRow).Value)
        Catch ex As Exception
        End Try
        ' The grid is rebuilt from F._users first; headers, the saved filter, column visibility
        ' and sort are then applied on top.
        dg._init(F._users)

        dg._colVisible("tt", False)
        dg._colVisible("leave", False)

        _lang()

        dg._filter(F.R.read("filter_" & objName & "_parms"))
        dg._colsShowHide(F.R.read("ColShowHide_" & objName))
        Dim ss As String
        ss = F.R.read("Sort_" & objName & "_sort")
        ' With no saved sort, the grid falls back to name ascending.
        If ss <> "" Then dg._sort(F.R.read("Sort_" & objName & "_sort")) Else dg._sort("nam Asc")

        ' This runs after the saved show/hide, so the exclusion flags can hide uid or tid but
        ' cannot bring back a column the user hid.
        If dg.dg.Columns("uid").Visible Then dg._colVisible("uid", Not F._exuid)
        If dg.dg.Columns("tid").Visible Then dg._colVisible("tid", Not F._extid)

        dg._colVisible("tdt", False)
        dg._colVisible("exp", False)
        dg._colVisible("cert", False)
        dg._colVisible("tcdt", F._nciDebug)
        dg.dg.Columns("exp").DefaultCellStyle.Format = "yyMMddHHmmss"
        dg.dg.Columns("tdt").DefaultCellStyle.Format = "yyMMddHHmmss"
        ' Programmatic mode keeps the grid from sorting these text columns by itself; header
        ' clicks on them reach _showDetail, which sorts by the hidden tdt, exp and cert columns.
        dg.dg.Columns("exps").SortMode = DataGridViewColumnSortMode.Programmatic
        dg.dg.Columns("tdts").SortMode = DataGridViewColumnSortMode.Programmatic
        dg.dg.Columns("certs").SortMode = DataGridViewColumnSortMode.Programmatic
        dg.dg.AllowUserToResizeColumns = True
        _summary()
        ' A String compared with = Nothing is also true for an empty name, so an empty remembered
        ' name skips the restore.
        If curVal = Nothing Then Exit Sub
        Dim R As DataGridViewRow
        ' Scrolls to the first row whose name matches, so when names repeat the earliest row wins.
        For Each R In dg.dg.Rows
            If R.Cells("nam").Value = curVal Then
                dg.dg.FirstDisplayedCell = R.Cells(curCol)
                Exit For
            End If
        Next
    End Sub
    ''' <summary>
    ''' Walks the displayed rows once to renumber them, mark stale tests, colour the status cell and
    ''' count each status. It then passes the counts and their labels to dg._dgFormatSummary.
    ''' </summary>
    Public Sub _summary()

        Try
            Dim staPass As String = F.G.staPass
            Dim intPass As Integer = -1
            Dim staPassX As String = F.G.staPassExpired
            Dim intPassX As Integer = -1
            Dim staFail As String = F.G.staFail
            Dim intFail As Integer = -1
            Dim staLeave As String = F.G.staLeaveTime
            Dim intLeave As Integer = -1
            Dim staNotReq As String = F.G.staNotRequired
            Dim intNotReq As Integer = -1
            Dim staNotTest As String = F.G.staNotTested
            Dim intNotTested As Integer = -1
            Dim staCWait As String = F.G.staNotClockedIn
            Dim intCWait As Integer = -1
            Dim staPeriodic As String = F.G.staPeriodic
            Dim intPeriodic As Integer = -1
            Dim staFOut As String = fl("Users Filtered Out")
            Dim intFOut As Integer = -1
            Dim staDisp As String = fl("Users Displayed")
            Dim intDisp As Integer = -1
            Dim staDTim As String = fl("Last Update")
            Dim intDTim As Integer = -1
            ' The order here sets each slot's index: staPass is 0, staDisp 8, staFOut 9 and
            ' staDTim 10. If two labels were equal, IndexOf would return the first, and both
            ' counts would land in one slot.
            Dim objNames() As String = {staPass, staPassX, staFail, staLeave, staNotReq, staNotTest, staCWait, staPeriodic, staDisp, staFOut, staDTim}
            Dim SumData(objNames.Length - 1) As String

            intPass = Array.IndexOf(objNames, staPass)
            intPassX = Array.IndexOf(objNames, staPassX)
            intFail = Array.IndexOf(objNames, staFail)
            intLeave = Array.IndexOf(objNames, staLeave)
            intNotReq = Array.IndexOf(objNames, staNotReq)
            intNotTested = Array.IndexOf(objNames, staNotTest)
            intCWait = Array.IndexOf(objNames, staCWait)
            intPeriodic = Array.IndexOf(objNames, staPeriodic)
            intFOut = Array.IndexOf(objNames, staFOut)
            intDisp = Array.IndexOf(objNames, staDisp)
            intDTim = Array.IndexOf(objNames, staDTim)

            Dim cnt As Integer = 0
            Dim sts As String = ""
            Dim curName As String = ""
            Dim R As DataGridViewRow
            Dim C As DataGridViewColumn
            For Each C In dg.dg.Columns
                curName &= C.Name & Chr(13) & Chr(10)
            Next
            Dim tdts As DateTime
            Dim tdt0 As DateTime
            For Each R In dg.Rows()
                ' Unless F._stat24 is set, a last test older than the retest window turns the
                ' status to not tested. Characters 1-2 of ret are read as hours and 4-5 as
                ' minutes, so with ret 08:30 at 14:00 the cutoff is 05:30, and a 05:00 test counts
                ' as not tested.
                If Not F._stat24 Then
                    ' Any parse failure, such as an empty ret, leaves the status unchanged.
                    Try
                        tdt0 = DateTime.Now.AddHours(-CInt(Mid(R.Cells("ret").Value.ToString, 1, 2))).AddMinutes(-CInt(Mid(R.Cells("ret").Value.ToString, 4, 2)))
                        tdts = dg._getVal("tdt", R.Index)
                        If tdts < tdt0 Then R.Cells("sta").Value = staNotTest
                    Catch exDate As Exception
                    End Try
                End If
                sts = CStr(R.Cells("sta").Value)
                cnt += 1
                ' num is rewritten on every call, so it follows the current display order.
                R.Cells("num").Value = cnt

                ' Each displayed row counts toward Users Displayed, and a status slot gains 1 only
                ' on an exact string match.
                SumData(intDisp) += 1
                SumData(intPass) += IIf(sts = staPass, 1, 0)
                SumData(intPassX) += IIf(sts = staPassX, 1, 0)
                SumData(intFail) += IIf(sts = staFail, 1, 0)
                SumData(intLeave) += IIf(sts = staLeave, 1, 0)
                SumData(intNotReq) += IIf(sts = staNotReq, 1, 0)
                SumData(intNotTested) += IIf(sts = staNotTest, 1, 0)
                SumData(intCWait) += IIf(sts = staCWait, 1, 0)
                SumData(intPeriodic) += IIf(sts = staPeriodic, 1, 0)
                ' Periodic and not-required share gray, and unknown statuses fall back to black,
                ' the same as expired passes.
                Select Case sts
                    Case staPass
                        R.Cells("sta").Style.ForeColor = Color.Green
                    Case staPassX
                        R.Cells("sta").Style.ForeColor = Color.Black
                    Case staNotTest
                        R.Cells("sta").Style.ForeColor = Color.Orange
                    Case staCWait
                        R.Cells("sta").Style.ForeColor = Color.DarkGray
                    Case staFail
                        R.Cells("sta").Style.ForeColor = Color.Red
                    Case staLeave
                        R.Cells("sta").Style.ForeColor = Color.BlueViolet
                    Case staPeriodic, staNotReq
                        R.Cells("sta").Style.ForeColor = Color.Gray
                    Case Else
                        R.Cells("sta").Style.ForeColor = Color.Black
                End Select

            Next
            ' Filtered-out users are all users less the rows shown; for example, 50 users with 42
            ' rows gives 8.
            SumData(intFOut) = F._users.Length - dg.RowCount
            SumData(intDTim) = F.G.dtsDMYHMA(F._dtLastUpdate)

            dg._dgFormatSummary(dgS, SumData, objNames)

            lNoRecords.Visible = dg.Rows().Count < 1

        Catch ex As Exception
            ' Errors show only when F._appDebug is set.
            If F._appDebug Then MsgBox(ex.Message, , "_fltrget")
        End Try
        ' Runs even when building the summary failed.
        dg._colLastFill()
    End Sub
    ''' <summary>
    ''' Collapses the second split panel when pShow is false. When shown, the splitter moves to 42
    ''' pixels above the control's bottom edge.
    ''' </summary>
    Public Sub _summaryShow(pShow)
        split.Panel2Collapsed = Not pShow
        If pShow Then split.SplitterDistance = Me.Height - 42
    End Sub
    Sub btnSearch_Click(sender As Object, e As EventArgs) Handles btnSearch.Click
        ' Each dialog handler first calls _noRows, which shows a message and stops the action when
        ' the grid is empty.
        If _noRows(F.fl("Search")) Then Exit Sub
        Dim dl As New FentaNo.dlg_search
        dl._init(objName, dg.dg)
        dl.ShowDialog(Me)
        dg._clearSelection()
    End Sub
    Private Sub btnRefresh_Click(sender As Object, e As EventArgs) Handles btnRefresh.Click
        ' Data is reloaded before _init, so the rebuilt grid uses the new F._users.
        F._loadData(True, True)
        _init()
        Cursor = Cursors.Arrow
    End Sub
    Private Sub btnAutoRefresh_Click(sender As Object, e As EventArgs) Handles btnAutoRefresh.Click
        F._autoRefeshToggle()
        btnAutoRefresh.Checked = F._autoRefesh
    End Sub
    Private Sub btnFilter_Click(sender As Object, e As EventArgs) Handles btnFilter.Click
        ' This dialog is shown modelessly with a reference to this control, while search and sort
        ' are modal.
        Dim dl As New FentaNo.dlg_filter
        dl._initESDStatus(objName, dg, Me)
        dl.Show(Me)
    End Sub
    Private Sub btnFilterClear_Click(sender As Object, e As EventArgs) Handles btnFilterClear.Click
        dg._filterClear(objName)
        ' Clearing filters changes which rows show, so the numbers and counts are redone.
        _summary()
    End Sub
    Private Sub btnSort_Click(sender As Object, e As EventArgs) Handles btnSort.Click
        If _noRows(F.fl("Sort")) Then Exit Sub
        Dim dl As New FentaNo.dlg_sort
        dl._init(objName, dg, Me)
        dl.ShowDialog(Me)
        _summary()
    End Sub
    Private Sub dg__dgCellClick(pCol As Integer, pRow As Integer) Handles dg._dgCellClick
        _showDetail(pCol, pRow)
    End Sub
    ''' <summary>
    ''' A negative column is ignored. Row -1 means a header click: for tdts, exps and certs, the
    ''' direction toggles from the header's glyph, and other headers do nothing here.
    ''' </summary>
    Public Sub _showDetail(pCol As Integer, pRow As Integer)
        If pCol < 0 Then Exit Sub
        If pRow < 0 Then
            ' This holds "A", "D" or "N". Any value but "A" sorts ascending, so an unsorted column
            ' starts ascending and then toggles. It is read from the clicked column's glyph, which each
            ' sort below sets: Mono leaves the grid's SortOrder at None after a sort of the view.
            Dim dir As String = Mid(dg.dg.Columns(pCol).HeaderCell.SortGlyphDirection.ToString, 1, 1)
            Select Case dg.dg.Columns(pCol).Name.ToLower
                Case "tdts" 'last test time
                    ' An ascending glyph gives descending and anything else gives ascending; the
                    ' glyph is then set to match, so the next click reverses the order.
                    dg._sort("tdt " & IIf(dir = "A", "Desc", "Asc"))
                    dg.dg.Columns("tdts").HeaderCell.SortGlyphDirection = IIf(dir = "A", Windows.Forms.SortOrder.Descending, Windows.Forms.SortOrder.Ascending)
                    _summary()
                Case "exps"
                    dg._sort("exp " & IIf(dir = "A", "Desc", "Asc"))
                    dg.dg.Columns("exps").HeaderCell.SortGlyphDirection = IIf(dir = "A", Windows.Forms.SortOrder.Descending, Windows.Forms.SortOrder.Ascending)
                    _summary()
                Case "certs"
                    dg._sort("cert " & IIf(dir = "A", "Desc", "Asc"))
                    dg.dg.Columns("certs").HeaderCell.SortGlyphDirection = IIf(dir = "A", Windows.Forms.SortOrder.Descending, Windows.Forms.SortOrder.Ascending)
                    _summary()
            End Select
            Exit Sub
        End If
        'only if row selected
        Dim dh As New dlg_hist
        Dim uid As String
        ' Finds the user by uid and builds a new _cDatUser from its values. If no user matches,
        ' nothing opens and the wait cursor is never set.
        uid = dg._getVal("uid", pRow)
        Dim cdu As _cDatUser
        cdu = Nothing
        For Each U As _cDatUser In F._users
            If U.uid = uid Then
                cdu = New _cDatUser(U._getVals)
                Exit For
            End If
        Next
        If cdu Is Nothing Then Exit Sub
        F._cursorWait()
        F.BringToFront()
        ' Opens the history dialog modally for this user, passing the current time.
        dh._init(cdu, Now)
        dh.BringToFront()
        dh.ShowDialog(Me)
    End Sub
    ''' <summary>
    ''' Any sort raised by dg renumbers and recounts the rows.
    ''' </summary>
    Private Sub dg__sorted() Handles dg._sorted
        _summary()
    End Sub
    Private Sub btnShowHide_Click(sender As Object, e As EventArgs) Handles btnShowHide.Click
        If _noRows(F.fl("Column Show/Hide")) Then Exit Sub
        Dim showName As String
        ' Colon-delimited list of the columns the dialog may toggle. uid and tid are offered only
        ' when F._exuid and F._extid do not exclude them.
        showName = ":tdts:exps:loc:req:ret:per:dep:shi:g1:g2:certs:"
        showName &= IIf(F._exuid, "", "uid:")
        showName &= IIf(F._extid, "", "tid:")

        Dim dl As New dlg_colHideShow
        dl._init(objName, dg, showName)
        dl.ShowDialog(Me)
        _summary()
    End Sub
    Private Sub btnReport_Click(sender As Object, e As EventArgs) Handles btnReport.Click
        If _noRows(F.fl("Report")) Then Exit Sub
        Dim dl As dlg_report
        Dim rep As _cReport = Nothing
        dl = New dlg_report
        ' The title is the localized ESD Status plus the current time; the dialog opens only if
        ' _init returns True.
        rep = New _cReport(F.fl("ESD Status") & ": " & F.G.dtsDMYHMA(Now), dg.dg)
        If dl._init(rep, dg) Then dl.ShowDialog(Me)
    End Sub
    ''' <summary>
    ''' When the grid has no rows, this shows a message naming pMsg's function and returns True.
    ''' </summary>
    Private Function _noRows(pMsg As String) As Boolean
        If dg.RowCount < 1 Then
            F.mb(pMsg & " " & F.fl("function stopped.") & vbCrLf & vbCrLf & F.fl("This function can not run without data displayed.") & vbCrLf & F.fl("Use Filter and or Refresh to display data first."), MsgBoxStyle.OkOnly, "Function Stopped")
            Return True
        End If
        Return False
    End Function
End Class
