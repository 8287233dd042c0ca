''' <summary>
''' Shows a monthly attendance grid with one row per user in F._users and one column per day,
''' marking days on which F._hist holds an entry for that user. _init and the month dialog lead to
''' _refresh, which rebuilds the _a records, binds them to dg, reapplies the saved filter, hides day
''' columns after today or past the month's end, retitles the columns and restores the earlier
''' scroll position. When the test-count toggle is on, each marked day holds a count of entries
''' instead of a single "T". The toggle is saved through F.R and forces a full reload. Toolbar
''' buttons open search, filter, sort, column and report dialogs keyed by objName, and most of them
''' then recompute the summary counts.
''' </summary>
Public Class ucAttend
    ''' <summary>
    ''' y and m are the year and month on screen. They start at the current month and change only
    ''' through _refresh(pYear, pMonth).
    ''' </summary>
    Public y As Integer = Today.Year
    Public m As Integer = Today.Month
    ''' <summary>
    ''' Holds one attendance record per user. It starts empty (upper bound -1) and is rebuilt in
    ''' full on each _refresh before being handed to dg._init.
    ''' </summary>
    Public _a(-1) As _cDatAttend
    ''' <summary>
    ''' curCol, curRow and curVal record the first displayed cell and the "nam" value of its row
    ''' before a rebuild, so the same user can be scrolled back into view afterwards.
    ''' </summary>
    Dim curCol As Integer
    Dim curRow As Integer
    Dim curVal As String
    ''' <summary>
    ''' Key under which the saved filter and the search, sort and column dialogs keep their settings
    ''' for this grid.
    ''' </summary>
    Dim objName As String = "ESD_Attend"

    Private Sub ucAttend_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Fits the grid into the upper split panel, below the toolstrip.
        dg.Height = split.SplitterDistance - ts.Height
        dg.Width = Me.Width - 2
    End Sub
    Public Sub _init()
        ' Redraws the month already held in y and m rather than resetting to today.
        _refresh(y, m)
        F.W._monClose()
    End Sub
    Private Function fl(ByVal pS As String) As String
        Return F.G.fl(pS)
    End Function
    ''' <summary>
    ''' Fixes the day columns at 25 pixels by picking names whose second character is a digit, so
    ''' "d7" qualifies and "nam" does not. g1 and g2 also match that test and are excluded by name.
    ''' </summary>
    Private Sub _colResize()
        For Each vCol As DataGridViewColumn In dg.dg.Columns
            If IsNumeric(Mid(vCol.Name, 2, 1)) And vCol.Name <> "g1" And vCol.Name <> "g2" Then
                vCol.AutoSizeMode = DataGridViewAutoSizeColumnMode.None
                vCol.Width = 25
            End If
        Next
    End Sub
    Private Sub _lang()
        ' Headers are set again on every refresh because the weekday letters shift with the month.
        dg._colTitle("nam", fl("Name"))
        Dim _dowLetter(36) As String
        ' Letters run Monday first, so index 0 is Monday and index 6 is Sunday. The 37-slot array
        ' is replaced by this 7-element one.
        _dowLetter = New String() {fl("M"), fl("T"), fl("W"), fl("T"), fl("F"), fl("S"), fl("S")}
        Dim mname As String
        Dim dayOfWeek As Integer = 0
        Dim firstMonthDay As New Date(y, m, 1, 0, 0, 0)

        mname = Mid(firstMonthDay.ToString(), 1, 3).ToLower()
        mname = firstMonthDay.ToString("ddd").ToLower()


        With New Date(y, m, 1, 0, 0, 0)
            ' The weekday is read with the invariant culture so the English abbreviations match
            ' whatever the system language. Example: if the 1st is a Wednesday, dayOfWeek is 2, d1
            ' gets the "W" letter, d2 the next "T", and d6 wraps to Monday.
            Select Case .ToString("ddd", Globalization.CultureInfo.InvariantCulture).ToLower()
                Case "mon" : dayOfWeek = 0
                Case "tue" : dayOfWeek = 1
                Case "wed" : dayOfWeek = 2
                Case "thu" : dayOfWeek = 3
                Case "fri" : dayOfWeek = 4
                Case "sat" : dayOfWeek = 5
                Case "sun" : dayOfWeek = 6
            End Select
        End With

        ' Each day header is the weekday letter, a carriage return, then the day number, so it
        ' takes two lines in the narrow column.
        dg._colTitle("d1", (_dowLetter(dayOfWeek) + vbCr + "1"))
        ' Steps to the next weekday and wraps from 6 (Sunday) back to 0 (Monday).
        dayOfWeek = IIf(dayOfWeek = 6, 0, dayOfWeek + 1)
        dg._colTitle("d2", (_dowLetter(dayOfWeek) + vbCr + "2"))
        dayOfWeek = IIf(dayOfWeek = 6, 0, dayOfWeek + 1)
        dg._colTitle("d3", (_dowLetter(dayOfWeek) + vbCr + "3"))
        dayOfWeek = IIf(dayOfWeek = 6, 0, dayOfWeek + 1)
        dg._colTitle("d4", (_dowLetter(dayOfWeek) + vbCr + "4"))
        dayOfWeek = IIf(dayOfWeek = 6, 0, dayOfWeek + 1)
        dg._colTitle("d5", (_dowLetter(dayOfWeek) + vbCr + "5"))
        dayOfWeek = IIf(dayOfWeek = 6, 0, dayOfWeek + 1)
        dg._colTitle("d6", (_dowLetter(dayOfWeek) + vbCr + "6"))
        dayOfWeek = IIf(dayOfWeek = 6, 0, dayOfWeek + 1)
        dg._colTitle("d7", (_dowLetter(dayOfWeek) + vbCr + "7"))
        dayOfWeek = IIf(dayOfWeek = 6, 0, dayOfWeek + 1)
        dg._colTitle("d8", (_dowLetter(dayOfWeek) + vbCr + "8"))
        dayOfWeek = IIf(dayOfWeek = 6, 0, dayOfWeek + 1)
        dg._colTitle("d9", (_dowLetter(dayOfWeek) + vbCr + "9"))
        dayOfWeek = IIf(dayOfWeek = 6, 0, dayOfWeek + 1)
        dg._colTitle("d10", (_dowLetter(dayOfWeek) + vbCr + "10"))
        dayOfWeek = IIf(dayOfWeek = 6, 0, dayOfWeek + 1)
        dg._colTitle("d11", (_dowLetter(dayOfWeek) + vbCr + "11"))
        dayOfWeek = IIf(dayOfWeek = 6, 0, dayOfWeek + 1)
        dg._colTitle("d12", (_dowLetter(dayOfWeek) + vbCr + "12"))
        dayOfWeek = IIf(dayOfWeek = 6, 0, dayOfWeek + 1)
        dg._colTitle("d13", (_dowLetter(dayOfWeek) + vbCr + "13"))
        dayOfWeek = IIf(dayOfWeek = 6, 0, dayOfWeek + 1)
        dg._colTitle("d14", (_dowLetter(dayOfWeek) + vbCr + "14"))
        dayOfWeek = IIf(dayOfWeek = 6, 0, dayOfWeek + 1)
        dg._colTitle("d15", (_dowLetter(dayOfWeek) + vbCr + "15"))
        dayOfWeek = IIf(dayOfWeek = 6, 0, dayOfWeek + 1)
        dg._colTitle("d16", (_dowLetter(dayOfWeek) + vbCr + "16"))
        dayOfWeek = IIf(dayOfWeek = 6, 0, dayOfWeek + 1)
        dg._colTitle("d17", (_dowLetter(dayOfWeek) + vbCr + "17"))
        dayOfWeek = IIf(dayOfWeek = 6, 0, dayOfWeek + 1)
        dg._colTitle("d18", (_dowLetter(dayOfWeek) + vbCr + "18"))
        dayOfWeek = IIf(dayOfWeek = 6, 0, dayOfWeek + 1)
        dg._colTitle("d19", (_dowLetter(dayOfWeek) + vbCr + "19"))
        dayOfWeek = IIf(dayOfWeek = 6, 0, dayOfWeek + 1)
        dg._colTitle("d20", (_dowLetter(dayOfWeek) + vbCr + "20"))
        dayOfWeek = IIf(dayOfWeek = 6, 0, dayOfWeek + 1)
        dg._colTitle("d21", (_dowLetter(dayOfWeek) + vbCr + "21"))
        dayOfWeek = IIf(dayOfWeek = 6, 0, dayOfWeek + 1)
        dg._colTitle("d22", (_dowLetter(dayOfWeek) + vbCr + "22"))
        dayOfWeek = IIf(dayOfWeek = 6, 0, dayOfWeek + 1)
        dg._colTitle("d23", (_dowLetter(dayOfWeek) + vbCr + "23"))
        dayOfWeek = IIf(dayOfWeek = 6, 0, dayOfWeek + 1)
        dg._colTitle("d24", (_dowLetter(dayOfWeek) + vbCr + "24"))
        dayOfWeek = IIf(dayOfWeek = 6, 0, dayOfWeek + 1)
        dg._colTitle("d25", (_dowLetter(dayOfWeek) + vbCr + "25"))
        dayOfWeek = IIf(dayOfWeek = 6, 0, dayOfWeek + 1)
        dg._colTitle("d26", (_dowLetter(dayOfWeek) + vbCr + "26"))
        dayOfWeek = IIf(dayOfWeek = 6, 0, dayOfWeek + 1)
        dg._colTitle("d27", (_dowLetter(dayOfWeek) + vbCr + "27"))
        dayOfWeek = IIf(dayOfWeek = 6, 0, dayOfWeek + 1)
        dg._colTitle("d28", (_dowLetter(dayOfWeek) + vbCr + "28"))
        dayOfWeek = IIf(dayOfWeek = 6, 0, dayOfWeek + 1)
        dg._colTitle("d29", (_dowLetter(dayOfWeek) + vbCr + "29"))
        dayOfWeek = IIf(dayOfWeek = 6, 0, dayOfWeek + 1)
        dg._colTitle("d30", (_dowLetter(dayOfWeek) + vbCr + "30"))
        dayOfWeek = IIf(dayOfWeek = 6, 0, dayOfWeek + 1)
        ' d29 to d31 are titled even in shorter months. _refresh hides any of those that do not
        ' exist.
        dg._colTitle("d31", (_dowLetter(dayOfWeek) + vbCr + "31"))
        dg._colTitle("uid", fl("User ID"))
        dg._colTitle("tid", fl("Test ID"))
        dg._colTitle("dep", fl("Dept"))
        dg._colTitle("shi", fl("Shift"))
        ' Group column headers come straight from F._gr1 and F._gr2 without going through fl.
        dg._colTitle("g1", F._gr1)
        dg._colTitle("g2", F._gr2)
    End Sub
    ''' <summary>
    ''' Routes a mark to the field d1 to d31 of pA that matches day pD. A pD outside 1 to 31 writes
    ''' nothing.
    ''' </summary>
    Private Sub _SetDay(ByRef pA As _cDatAttend, ByVal pD As Integer, ByVal pC As String, ByVal showNum As Boolean)
        Select Case pD
            Case 1 : _SetDatNum(pA.d1, pC, showNum)
            Case 2 : _SetDatNum(pA.d2, pC, showNum)
            Case 3 : _SetDatNum(pA.d3, pC, showNum)
            Case 4 : _SetDatNum(pA.d4, pC, showNum)
            Case 5 : _SetDatNum(pA.d5, pC, showNum)
            Case 6 : _SetDatNum(pA.d6, pC, showNum)
            Case 7 : _SetDatNum(pA.d7, pC, showNum)
            Case 8 : _SetDatNum(pA.d8, pC, showNum)
            Case 9 : _SetDatNum(pA.d9, pC, showNum)
            Case 10 : _SetDatNum(pA.d10, pC, showNum)
            Case 11 : _SetDatNum(pA.d11, pC, showNum)
            Case 12 : _SetDatNum(pA.d12, pC, showNum)
            Case 13 : _SetDatNum(pA.d13, pC, showNum)
            Case 14 : _SetDatNum(pA.d14, pC, showNum)
            Case 15 : _SetDatNum(pA.d15, pC, showNum)
            Case 16 : _SetDatNum(pA.d16, pC, showNum)
            Case 17 : _SetDatNum(pA.d17, pC, showNum)
            Case 18 : _SetDatNum(pA.d18, pC, showNum)
            Case 19 : _SetDatNum(pA.d19, pC, showNum)
            Case 20 : _SetDatNum(pA.d20, pC, showNum)
            Case 21 : _SetDatNum(pA.d21, pC, showNum)
            Case 22 : _SetDatNum(pA.d22, pC, showNum)
            Case 23 : _SetDatNum(pA.d23, pC, showNum)
            Case 24 : _SetDatNum(pA.d24, pC, showNum)
            Case 25 : _SetDatNum(pA.d25, pC, showNum)
            Case 26 : _SetDatNum(pA.d26, pC, showNum)
            Case 27 : _SetDatNum(pA.d27, pC, showNum)
            Case 28 : _SetDatNum(pA.d28, pC, showNum)
            Case 29 : _SetDatNum(pA.d29, pC, showNum)
            Case 30 : _SetDatNum(pA.d30, pC, showNum)
            Case 31 : _SetDatNum(pA.d31, pC, showNum)
        End Select
    End Sub
    ''' <summary>
    ''' Without counting, pS simply becomes pC. With counting, a "T" adds one to the number already
    ''' in pS, treating a non-numeric value as 0: empty becomes "1", then "2" on the next match. Any
    ''' other mark overwrites pS.
    ''' </summary>
    Private Sub _SetDatNum(ByRef pS As String, ByVal pC As String, ByVal showNum As Boolean)
        If Not showNum Then
            pS = pC : Exit Sub
        End If
        If pC = "T" Then
            If Not IsNumeric(pS) Then pS = "0"
            pS = (CInt(pS) + 1).ToString
        Else
            pS = pC
        End If
    End Sub
    ''' <summary>
    ''' pD selects the day column d1 to d31. Any other value changes nothing.
    ''' </summary>
    Private Sub _showDay(ByVal pD As Integer, ByVal pShow As Boolean)
        Select Case pD
            Case 1
                dg._colVisible("d1", pShow)
            Case 2
                dg._colVisible("d2", pShow)
            Case 3
                dg._colVisible("d3", pShow)
            Case 4
                dg._colVisible("d4", pShow)
            Case 5
                dg._colVisible("d5", pShow)
            Case 6
                dg._colVisible("d6", pShow)
            Case 7
                dg._colVisible("d7", pShow)
            Case 8
                dg._colVisible("d8", pShow)
            Case 9
                dg._colVisible("d9", pShow)
            Case 10
                dg._colVisible("d10", pShow)
            Case 11
                dg._colVisible("d11", pShow)
            Case 12
                dg._colVisible("d12", pShow)
            Case 13
                dg._colVisible("d13", pShow)
            Case 14
                dg._colVisible("d14", pShow)
            Case 15
                dg._colVisible("d15", pShow)
            Case 16
                dg._colVisible("d16", pShow)
            Case 17
                dg._colVisible("d17", pShow)
            Case 18
                dg._colVisible("d18", pShow)
            Case 19
                dg._colVisible("d19", pShow)
            Case 20
                dg._colVisible("d20", pShow)
            Case 21
                dg._colVisible("d21", pShow)
            Case 22
                dg._colVisible("d22", pShow)
            Case 23
                dg._colVisible("d23", pShow)
            Case 24
                dg._colVisible("d24", pShow)
            Case 25
                dg._colVisible("d25", pShow)
            Case 26
                dg._colVisible("d26", pShow)
            Case 27
                dg._colVisible("d27", pShow)
            Case 28
                dg._colVisible("d28", pShow)
            Case 29
                dg._colVisible("d29", pShow)
            Case 30
                dg._colVisible("d30", pShow)
            Case 31
                dg._colVisible("d31", pShow)
        End Select
    End Sub
    Private Sub _refresh(ByVal pYear As Integer, ByVal pMonth As Integer)
        ' Stores the requested month before the rebuild, because _lang and the day loops read y
        ' and m directly.
        y = pYear
        m = pMonth
        _refresh()
    End Sub
    Private Sub _refresh()
        ' The toggle is restored from the stored "attlog_showtestcount" setting before any day is
        ' filled, because the fill loop branches on it.
        btnShowTestCount.Checked = F.R.check("attlog_showtestcount", "Y")
        Dim dayMark As String
        ' The label shows the month abbreviation and the four-digit year in the current culture.
        lMonthYear.Text = New Date(y, m, 1, 0, 0, 0).ToString("MMM / yyyy")
        Try
            curVal = Nothing
            ' FirstDisplayedCell is Nothing when the grid shows no cells, and the empty Catch lets
            ' the rebuild go on with curVal left as Nothing.
            curCol = dg.dg.FirstDisplayedCell.ColumnIndex
            curRow = dg.dg.FirstDisplayedCell.RowIndex
            If curCol > -1 And curRow > -1 Then
                curVal = dg.dg.Item("nam", curRow).Value
            End If
        Catch ex As Exception
        End Try
        Dim sDat, eDat As Date
        dayMark = "."
        ' Finds the month's last day by trial, since the Date constructor throws for a day the
        ' month lacks. February 2023 fails at 31, 30 and 29 and ends at 28, while February 2024
        ' stops at 29.
        Dim lastMonthDay As Integer = 31
        Try
            sDat = New Date(y, m, lastMonthDay, 0, 0, 0)
        Catch ex As Exception
            lastMonthDay = 30
        End Try
        If lastMonthDay = 30 Then
            Try
                sDat = New Date(y, m, lastMonthDay, 0, 0, 0)
            Catch ex As Exception
                lastMonthDay = 29
            End Try
        End If
        If lastMonthDay = 29 Then
            Try
                sDat = New Date(y, m, lastMonthDay, 0, 0, 0)
            Catch ex As Exception
                lastMonthDay = 28
            End Try
        End If
        ' Sized to the user list, so _a(i) lines up with the i-th user in F._users.
        ReDim _a(F._users.Length - 1)
        Dim i As Integer = -1
        For Each vU As _cDatUser In F._users
            i += 1
            _a(i) = New _cDatAttend
            _a(i).nam = vU.nam
            ' When uids or test ids are masked, the record shows "----", but hist entries are
            ' still matched on the real vU.uid below.
            _a(i).uid = IIf(F._exuid, "----", vU.uid)
            _a(i).tid = IIf(F._extid, "----", vU.tid)
            _a(i).dep = vU.dep
            _a(i).shi = vU.shi
            _a(i).g1 = vU.g1
            _a(i).g2 = vU.g2
            For v As Integer = 1 To lastMonthDay
                ' Every day is reset to "." so a day with no entry gets that mark when counting is
                ' off.
                dayMark = "."
                Try
                    sDat = New Date(y, m, v, 0, 0, 0)
                    ' A day spans 00:00:00 to 23:59:59, and both ends are included in the
                    ' comparison below.
                    eDat = New Date(y, m, v, 23, 59, 59)
                    For Each vT As _cDatHist In F._hist
                        If vT.uid = vU.uid Then
                            If vT.tdts >= sDat AndAlso vT.tdts <= eDat Then
                                ' With counting off, the first matching entry is enough: the loop
                                ' exits and the "T" is written once after it. With counting on,
                                ' every matching entry bumps the day's number, and a day with no
                                ' match is never written.
                                dayMark = "T"
                                If btnShowTestCount.Checked Then
                                    _SetDay(_a(i), v, dayMark, btnShowTestCount.Checked)
                                Else
                                    Exit For
                                End If
                            End If
                        End If
                    Next
                    If Not btnShowTestCount.Checked Then
                        _SetDay(_a(i), v, dayMark, btnShowTestCount.Checked)
                    End If
                Catch ex As Exception
                End Try
            Next v
        Next
        ' Binding happens before the column changes below, which work on the columns the grid
        ' builds from _a.
        dg._init(_a)
        If F._exuid Then
            dg._colVisible("uid", False)
        End If
        If F._extid Then
            dg._colVisible("tid", False)
        End If
        ' Reapplies the saved filter stored under "filter_ESD_Attend_parms", so filtered-out users
        ' stay hidden across month changes.
        dg._filter(F.R.read("filter_" & objName & "_parms"))
        ' Each day column is shown, then hidden again if its start lies after today or if the date
        ' does not exist in this month, such as day 31 in April.
        For v As Integer = 31 To 1 Step -1
            ' Showing the column first clears any hiding left over from a previously viewed
            ' shorter or current month.
            _showDay(v, True)
            Try
                sDat = New Date(y, m, v, 0, 0, 0)
                If sDat > Today Then
                    _showDay(v, False)
                End If
            Catch ex As Exception
                _showDay(v, False)
            End Try
        Next v
        ' Titles, widths and counts are applied after binding and filtering so they describe the
        ' rows now shown.
        _lang()
        _colResize()
        _summary()
        For Each vRow As DataGridViewRow In dg.dg.Rows
            ' Scrolls back to the first row whose name equals the saved one, in the saved column.
            ' With duplicate names, the first match wins.
            If vRow.Cells("nam").Value = curVal Then
                dg.dg.FirstDisplayedCell = vRow.Cells(curCol)
                Exit For
            End If
        Next
    End Sub
    Sub _summary()
        Try
            ' Displays two figures: users hidden by the filter (total users minus grid rows) and
            ' rows shown. For example, 40 users with 25 rows gives 15 and 25.
            dg._dgFormatSummary(dgS, _
                                New String() {(F._users.Length - dg.RowCount).ToString, _
                                              dg.RowCount.ToString}, _
                                New String() {fl("Users Filtered Out"), fl("Users Displayed")})
            Call _colResize()
            ' The "no records" label appears only when no row survives the filter.
            lNoRecords.Visible = dg.Rows.Count < 1
        Catch ex As Exception
            ' Errors stay silent unless F._appDebug is set.
            If F._appDebug Then MsgBox(ex.Message, , "_fltrget")
        End Try
    End Sub
    ''' <summary>
    ''' Hides or shows the summary pane. When shown, the splitter sits 42 pixels above the control's
    ''' bottom edge, leaving that strip for the counts.
    ''' </summary>
    Public Sub _summaryShow(ByVal pShow)
        split.Panel2Collapsed = Not pShow
        If pShow Then
            split.SplitterDistance = Me.Height - 42
        End If
    End Sub
    Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        ' Stops with a message when the grid is empty.
        If _noRows(F.fl("Search")) Then Exit Sub
        Dim dlg As New dlg_search
        ' Search is limited to the listed columns, with names separated by colons.
        dlg._init(objName, dg.dg, ":nam:uid:tid:dep:shi:g1:g2:")
        dlg.ShowDialog(Me)
        dg._clearSelection()
    End Sub
    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        _refreshManual()
    End Sub
    Private Sub _refreshManual()
        ' Reloads the program's data before redrawing, unlike a month change, which only rebuilds
        ' from data already loaded.
        F._loadData(True, True)
        _init()
        Me.Cursor = Cursors.Arrow
    End Sub
    Private Sub btnFilter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFilter.Click
        Dim dlg As New dlg_filter
        ' The filter dialog is modeless and gets this control, so it can act on the grid while
        ' still open.
        dlg._initAttend(objName, dg, Me)
        dlg.Show(Me)
    End Sub
    Private Sub btnFilterClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFilterClear.Click
        ' Clears the saved filter for this grid, and the counts are recomputed because the
        ' displayed rows change.
        dg._filterClear(objName)
        _summary()
    End Sub


    Private Sub btnSort_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSort.Click
        If _noRows(F.fl("Sort")) Then Exit Sub
        Dim dlg As New dlg_sort
        dlg._init(objName, dg, Me, ":nam:uid:tid:dep:shi:g1:g2:")
        dlg.ShowDialog(Me)
        _summary()
    End Sub
    Private Sub dg__dgCellClick(ByVal pCol As Integer, ByVal pRow As Integer) Handles dg._dgCellClick
        _showDetail(pCol, pRow)
    End Sub
    Sub _showDetail(ByVal pCol As Integer, ByVal pRow As Integer)
        ' Clicks on the row-header column carry a negative index and are ignored.
        If pCol < 0 Then Exit Sub
        If pRow < 0 Then
            ' Takes the first letter of the clicked column's sort glyph, which each sort below sets
            ' (Mono leaves the grid's SortOrder at None). "A" means ascending and flips to
            ' descending. Anything else, including no sort, sorts ascending. The sort
            ' uses the underlying field (tdt, exp, cert) while the glyph goes on the displayed
            ' column.
            Dim sOrd As String = Mid(dg.dg.Columns(pCol).HeaderCell.SortGlyphDirection.ToString, 1, 1)
            Select Case dg.dg.Columns(pCol).Name.ToLower
                Case "tdts"
                    ' Each sort toggles between ascending and descending and then refreshes the
                    ' counts.
                    dg._sort("tdt " + IIf(sOrd = "A", "Desc", "Asc"))
                    dg.dg.Columns("tdts").HeaderCell.SortGlyphDirection = IIf(sOrd = "A", SortOrder.Descending, SortOrder.Ascending)
                    _summary()
                    Exit Sub
                Case "exps"
                    dg._sort("exp " + IIf(sOrd = "A", "Desc", "Asc"))
                    dg.dg.Columns("exps").HeaderCell.SortGlyphDirection = IIf(sOrd = "A", SortOrder.Descending, SortOrder.Ascending)
                    _summary()
                    Exit Sub
                Case "certs"
                    dg._sort("cert " + IIf(sOrd = "A", "Desc", "Asc"))
                    dg.dg.Columns("certs").HeaderCell.SortGlyphDirection = IIf(sOrd = "A", SortOrder.Descending, SortOrder.Ascending)
                    _summary()
                    Exit Sub
            End Select
        Else
            Dim dlg As New dlg_hist
            ' The clicked row is matched back to a user by the uid shown in the grid. When uids
            ' are masked, the row holds "----", so a user is found only if one has that uid.
            Dim i As String = dg._getVal("uid", pRow)
            Dim cUser As _cDatUser = Nothing
            For Each u As _cDatUser In F._users
                If u.uid = i Then
                    ' The history dialog gets a fresh _cDatUser built from the matched user's
                    ' values, not the list entry itself.
                    cUser = New _cDatUser(u._getVals) : Exit For
                End If
            Next
            ' With no matching user, the click is dropped without a message.
            If cUser Is Nothing Then Exit Sub
            F._cursorWait()
            F.BringToFront()
            ' History opens for the selected user with the current moment as its date argument.
            dlg._init(cUser, Now) : dlg.BringToFront()
            dlg.ShowDialog(Me)
        End If
    End Sub
    Private Sub dg__sorted() Handles dg._sorted
        ' Sorting through the grid itself also refreshes the summary counts.
        _summary()
    End Sub
    Private Sub btnShowHide_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShowHide.Click
        If _noRows(F.fl("Column Show/Hide")) Then Exit Sub
        ' The column list leaves out uid and tid while they are masked, so the dialog cannot bring
        ' those columns back.
        Dim cols As String = ":dep:shi:g1:g2:"
        cols += IIf(F._exuid, "", "uid:")
        cols += IIf(F._extid, "", "tid:")
        Dim dlg As New dlg_colHideShow
        dlg._init(objName, dg, cols)
        dlg.ShowDialog(Me)
    End Sub
    Private Sub btnReport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReport.Click
        If _noRows(F.fl("Report")) Then Exit Sub
        Dim dlg As dlg_report
        Dim rpt As _cReport = Nothing
        dlg = New dlg_report
        ' The report title is the translated "Attendance Log" followed by the current date and
        ' time.
        rpt = New _cReport(F.fl("Attendance Log") + ": " + F.G.dtsDMYHMA(Now), dg.dg)
        ' The dialog opens only when its _init reports success.
        If dlg._init(rpt, dg) Then
            dlg.ShowDialog(Me)
        End If
    End Sub
    ''' <summary>
    ''' Returns True after showing a message when the grid has no rows. Callers use this to exit
    ''' before opening a dialog.
    ''' </summary>
    Private Function _noRows(ByVal pMsg As String) As Boolean
        If dg.RowCount < 1 Then
            F.mb(pMsg + " " + F.fl("function stopped.") + vbCrLf + vbCrLf + _
                 F.fl("This function can not run without data displayed.") + vbCrLf + _
                 F.fl("Use Filter and or Refresh to display data first."), , _
                 "Function Stopped")
            Return True
        End If
        Return False
    End Function
    Private Sub cbYear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub
    Private Sub btnChooseMonth_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnChooseMonth.Click
        Dim d As New dlg_month_choose
        ' The month dialog starts at the month on screen. Cancelling leaves the grid unchanged.
        d._init(m, y)
        If d.ShowDialog = Windows.Forms.DialogResult.OK Then
            _refresh(d.y, d.m)
        End If
    End Sub
    Private Sub btnShowTestCount_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShowTestCount.Click
        ' Saves the button's current state as "Y" or "N" before the full reload, which reads that
        ' setting back in _refresh.
        F.R.write("attlog_showtestcount", IIf(btnShowTestCount.Checked, "Y", "N"))
        _refreshManual()
    End Sub

End Class
