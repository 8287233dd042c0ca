Public Class ucLog
    ''' <summary>
    ''' Records from F._hist whose time falls inside _dtStart.._dtEnd, with user details filled in.
    ''' _init rebuilds this array on every call.
    ''' </summary>
    Private _hist() As _cDatHist
    Private objName As String = "ESD_Log"
    ''' <summary>
    ''' The default range is today from 00:00:00 through 23:59:59, because the end is the next
    ''' midnight minus one second. _init treats both bounds as inclusive.
    ''' </summary>
    Public _dtStart As DateTime = Today
    Public _dtEnd As DateTime = Today.AddDays(1).AddSeconds(-1)

    ''' <summary>
    ''' Sizes dg to the top panel of the splitter minus the height of ts, leaving a 2-pixel margin
    ''' on the width.
    ''' </summary>
    Private Sub ucLog_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        dg.Height = split.SplitterDistance - ts.Height
        dg.Width = Me.Width - 2

    End Sub

    ''' <summary>
    ''' Reloads the view in this order: copy the in-range records, attach user details, load dg,
    ''' convert codes and apply the stored filter, then the stored column, sort and caption
    ''' settings. It ends with a final _summary.
    ''' </summary>
    Public Sub _init()
        btnAutoRefresh.Checked = F._autoRefesh
        ' An upper bound of -1 gives an empty array, so the append loop below starts from length
        ' zero.
        ReDim _hist(-1)
        lNoRecords.Visible = False
        lDTStart.Text = F.G.dtsDMYHMA(_dtStart)
        lDTEnd.Text = F.G.dtsDMYHMA(_dtEnd)
        For Each d In F._hist
            Dim dt As DateTime = F.G.dtsToDt(d.tdt)
            ' A record stamped 23:59:59 passes with the default end, and one stamped at the next
            ' midnight does not.
            If dt >= _dtStart AndAlso dt <= _dtEnd Then
                ' Each match adds one slot while keeping earlier entries, and the new last slot is
                ' filled.
                ReDim Preserve _hist(_hist.Length)
                _hist(_hist.Length - 1) = New _cDatHist(d.vals)
            End If
        Next
        ' uT holds the most recently matched user. Consecutive records with the same tid reuse it
        ' without searching. It starts as F._users(0), so F._users must have at least one element
        ' here.
        Dim uT As _cDatUser = F._users(0)
        Dim uf As Boolean = False

        ' For tids A, A, B: the first A is compared with uT and searched for if needed. The second
        ' A matches the cached uT. B forces a new search through F._users.
        For Each d In _hist
            If d.tid = uT.tid Then
                uf = True
            Else
                uf = False
                For Each u In F._users
                    If d.tid = u.tid Then
                        uT = u
                        uf = True
                        Exit For
                    End If
                Next
            End If
            ' uf is False only when no entry in F._users has the record's tid. Such rows get
            ' placeholder values.
            If uf Then
                d.nam = uT.nam
                d.dep = uT.dep
                d.shi = uT.shi
                d.g1 = uT.g1
                d.g2 = uT.g2
            Else
                d.nam = F.fl("Unknown")
                d.uid = F.fl("Unknown")
                d.dep = "-"
                d.shi = "-"
                d.g1 = "-"
                d.g2 = "-"
            End If
        Next
        dg._init(_hist)
        ' The stored filter compares the result, type and fail code texts, so _summary turns the
        ' codes into text first.
        _summary()
        dg._filter(F.R.read("filter_" & objName & "_parms"))
        ' When the filter leaves no rows, _summary runs again so every summary value becomes "-"
        ' and the No Records label appears. The column settings and captions below are then
        ' skipped.
        If dg.RowCount < 1 Then
            _summary()
            Exit Sub
        End If
        dg.dg.Columns("tdts").CellTemplate.Style.Format = F.G.dgDTformat
        dg._colsShowHide(F.R.read("ColShowHide_" & objName))

        Dim sort As String = F.R.read("Sort_" & objName & "_sort")
        ' An empty stored sort falls back to ascending order on tdt.
        If sort <> "" Then
            dg._sort(F.R.read("Sort_" & objName & "_sort"))
        Else
            dg._sort("tdt Asc")
        End If

        dg._colVisible("tdt", False)
        dg._colVisible("ccol", False)
        ' uid and tid are only ever hidden here. A column already hidden by the stored show/hide
        ' setting stays hidden, and a visible one is hidden when F._exuid or F._extid is True.
        If dg.dg.Columns("uid").Visible Then dg._colVisible("uid", Not F._exuid)
        If dg.dg.Columns("tid").Visible Then dg._colVisible("tid", Not F._extid)

        dg._colTitle("num", "#")
        dg._colTitle("nam", F.fl("Name"))
        dg._colTitle("uid", F.fl("User ID"))
        dg._colTitle("tid", F.fl("Test ID"))
        dg._colTitle("day", F.fl("Day"))
        dg._colTitle("tdts", F.fl("Test Time"))
        dg._colTitle("tt", F.fl("Test Type"))
        dg._colTitle("dep", F.fl("Department"))
        dg._colTitle("shi", F.fl("Shift"))
        dg._colTitle("g1", F._gr1)
        dg._colTitle("g2", F._gr2)
        dg._colTitle("fc", F.fl("Fail Code"))
        dg._colTitle("tr", F.fl("Test Result"))
        dg._colTitle("loc", F.fl("Location"))

        btnDateRange.Text = F.fl("Date Range")
        btnRefresh.Text = F.fl("Refresh")
        btnPref.Text = F.fl("Preferences")
        btnFilter.Text = F.fl("Filter ( Add / Change Filter )")
        btnFilterClear.Text = F.fl("Filter ( Clear All Filters )")
        btnSearch.Text = F.fl("Search")
        btnSort.Text = F.fl("Sort")
        btnShowHide.Text = F.fl("Show Hide Data")
        btnReport.Text = F.fl("Report")
        lSum.Text = F.fl("Summary")

        _summary()
    End Sub

    ''' <summary>
    ''' Makes two passes over the displayed rows. The first numbers them 1..n in current display
    ''' order and turns single-letter codes into text. The second tallies counts, distinct users and
    ''' the date span into the summary. A cell whose value matches no Case keeps its value, so text
    ''' converted on an earlier call is left as it is.
    ''' </summary>
    Public Sub _summary()
        Dim st As DateTime = Now()
        F.W._mon("Loading Log Data")
        Try
            Dim c As Integer = 0
            For Each dr As DataGridViewRow In dg.Rows
                c += 1
                dr.Cells("num").Value = c
                ' If one row throws, the rest of its conversions are skipped and the loop moves on
                ' to the next row.
                Try

                    Select Case dr.Cells("tr").Value
                        Case "F"
                            dr.Cells("tr").Value = F.G.staFail
                            dr.Cells("tr").Style.ForeColor = Color.Red
                        Case "P"
                            dr.Cells("tr").Value = F.G.staPass
                            dr.Cells("tr").Style.ForeColor = Color.Green
                        ' Both "T" and "TO" become the timeout text. No color is set here; the
                        ' second pass paints it black.
                        Case "T", "TO"
                            dr.Cells("tr").Value = F.G.staTimeOut
                        Case "N"
                            dr.Cells("tr").Value = "-"
                    End Select

                    Select Case dr.Cells("tt").Value
                        Case "F"
                            dr.Cells("tt").Value = F.G.staFoot
                        Case "W"
                            dr.Cells("tt").Value = F.G.staWrist
                        Case "N"
                            dr.Cells("tt").Value = "-"
                    End Select

                    Select Case dr.Cells("fc").Value
                        Case "H"
                            dr.Cells("fc").Value = F.G.staHigh
                        Case "L"
                            dr.Cells("fc").Value = F.G.staLow
                        Case "N"
                            dr.Cells("fc").Value = "-"
                    End Select
                Catch ex As Exception
                End Try
            Next
        Catch ex As Exception
        End Try
        Try
            Dim sPass As String = F.G.staPass
            Dim iPass As Integer = -1
            Dim sFail As String = F.G.staFail
            Dim iFail As Integer = -1
            Dim sOther As String = F.fl("Other")
            Dim iOther As Integer = -1
            Dim sHigh As String = F.G.staHigh
            Dim iHigh As Integer = -1
            Dim sLow As String = F.G.staLow
            Dim iLow As Integer = -1
            Dim sTotUsers As String = F.fl("Total Users")
            Dim iTotUsers As Integer = -1
            Dim sTotTest As String = F.fl("Total Tests")
            Dim iTotTest As Integer = -1
            Dim sMinD As String = F.fl("Min Date")
            Dim iMinD As Integer = -1
            Dim sMaxD As String = F.fl("Max Date")
            Dim iMaxD As Integer = -1
            Dim sLU As String = F.fl("Last Update")
            Dim iLU As Integer = -1

            ' ss holds the summary labels and sd holds their values at the same index.
            ' Array.IndexOf returns the first match, so if two labels had the same text they would
            ' share one slot.
            Dim ss() As String = {sPass, sFail, sOther, sHigh, sLow, sTotUsers, sTotTest, sMinD, sMaxD, sLU}
            Dim sd(ss.Length - 1) As String
            iPass = Array.IndexOf(ss, sPass)
            iFail = Array.IndexOf(ss, sFail)
            iOther = Array.IndexOf(ss, sOther)
            iHigh = Array.IndexOf(ss, sHigh)
            iLow = Array.IndexOf(ss, sLow)
            iTotTest = Array.IndexOf(ss, sTotTest)
            iTotUsers = Array.IndexOf(ss, sTotUsers)
            iMinD = Array.IndexOf(ss, sMinD)
            iMaxD = Array.IndexOf(ss, sMaxD)
            iLU = Array.IndexOf(ss, sLU)

            Dim uCount As Integer = 0
            ' uids is a colon-delimited list. After U1 and U2 it reads ":U1:U2:". Checking for
            ' ":U1:" finds a repeat, and the colons keep U1 from matching inside U12, so uidsC
            ' counts distinct users.
            Dim uids As String = ":"
            Dim uidsC As Integer = 0

            ' The minimum starts at F.G.dtMax and the maximum at F.G.dtMin, so the first date
            ' converted replaces both. Rows whose tdt throws on conversion are left out of the
            ' span.
            Dim dt1 As DateTime = F.G.dtMax
            Dim dt2 As DateTime = F.G.dtMin
            Dim dtx As Date = Nothing

            For Each dr As DataGridViewRow In dg.Rows

                '-----
                Try
                    dtx = F.G.dtsToDt(dr.Cells("tdt").Value)
                    If dtx < dt1 Then dt1 = dtx
                    If dtx > dt2 Then dt2 = dtx
                Catch ex As Exception

                End Try

                uCount += 1
                If Not uids.Contains(":" + dr.Cells("UID").Value + ":") Then
                    uids += dr.Cells("UID").Value + ":"
                    uidsC += 1
                End If
                '-----

                sd(iPass) += IIf(dr.Cells("tr").Value = sPass, 1, 0)
                sd(iFail) += IIf(dr.Cells("tr").Value = sFail, 1, 0)
                ' Other counts every result that is neither the pass text nor the fail text, such
                ' as timeouts and "-".
                sd(iOther) += IIf(dr.Cells("tr").Value <> sPass And dr.Cells("tr").Value <> sFail, 1, 0)
                sd(iHigh) += IIf(dr.Cells("fc").Value = F.fl("High"), 1, 0)
                sd(iLow) += IIf(dr.Cells("fc").Value = F.fl("Low"), 1, 0)

                Try
                    ' Recolors every row from its current text. Rows converted on an earlier call
                    ' also get their colors, and any other result is painted black.
                    Select Case dr.Cells("tr").Value
                        Case F.G.staFail
                            dr.Cells("tr").Style.ForeColor = Color.Red
                        Case F.G.staPass
                            dr.Cells("tr").Style.ForeColor = Color.Green
                        Case Else
                            dr.Cells("tr").Style.ForeColor = Color.Black
                    End Select
                Catch ex As Exception

                End Try

            Next

            ' With no rows, all ten slots are set to "-" instead of counts and dates.
            If dg.RowCount > 0 Then
                sd(iTotTest) = dg.RowCount
                sd(iTotUsers) = uidsC
                sd(iMinD) = F.G.dtsDMYHMSA(dt1)
                sd(iMaxD) = F.G.dtsDMYHMSA(dt2)

                sd(iLU) = F.G.dtsDMYHMA(F._dtLastUpdate)
            Else
                For c As Integer = 0 To sd.Length - 1
                    sd(c) = "-"
                Next
            End If

            dg._dgFormatSummary(dgS, sd, ss)

        Catch ex As Exception
            F.mb(ex.Message, MsgBoxStyle.OkOnly, "Summary")
        End Try

        lNoRecords.Text = F.fl("No Records")
        ' The label is visible only when dg has zero rows.
        lNoRecords.Visible = dg.RowCount < 1

        dg._colLastFill()
        dg.Visible = True

        F.W._monClose()

    End Sub

    ''' <summary>
    ''' pShow is untyped, so Not works on it late-bound. False collapses the summary panel; True
    ''' shows it with the splitter 42 pixels above the bottom of this control.
    ''' </summary>
    Public Sub _summaryShow(ByVal pShow)
        split.Panel2Collapsed = Not (pShow)
        If pShow Then split.SplitterDistance = Me.Height - 42
    End Sub

    ''' <summary>
    ''' Renumbering after a sort keeps the # column in the new display order.
    ''' </summary>
    Private Sub dg__sorted() Handles dg._sorted
        _summary()
    End Sub

    Private Sub btnSort_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSort.Click
        If _noRows(F.fl("Sort")) Then Exit Sub

        Dim dlg As New dlg_sort
        dlg._init(objName, dg, Me)
        dlg.ShowDialog(Me)

        _summary()
    End Sub

    Private Sub btnFilter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFilter.Click
        ' The dialog is shown modeless and receives this control, so this handler returns at once
        ' without running _summary.
        Dim dlg As New dlg_filter
        dlg._initESDLog(objName, dg, Me)
        dlg.Show(Me)
    End Sub

    Private Sub btnFilterClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFilterClear.Click
        ' Clearing the filter can change the row set, so the summary is recomputed.
        dg._filterClear(objName)
        _summary()
    End Sub

    Public Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        If _noRows(F.fl("Search")) Then Exit Sub
        Dim dlg As New dlg_search
        dlg._init(objName, dg.dg)
        dlg.ShowDialog(Me)
        dg._clearSelection()
    End Sub

    Private Sub btnShowHide_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShowHide.Click
        If _noRows(F.fl("Column Show/Hide")) Then Exit Sub

        ' A colon-delimited list of columns offered to the dialog. uid and tid are added only when
        ' their exclusion flags are False.
        Dim showName As String = ":nam:day:tdts:tt:tr:fc:loc:dep:shi:g1:g2:"
        showName += IIf(F._exuid, "", "uid:")
        showName += IIf(F._extid, "", "tid:")
        Dim dlg As New dlg_colHideShow

        dlg._init(objName, dg, showName)
        dlg.ShowDialog(Me)
        _summary()

    End Sub

    Private Sub btnReport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReport.Click
        If _noRows(F.fl("Report")) Then Exit Sub

        Dim rpt As _cReport = Nothing
        Dim dlg As New dlg_report

        rpt = New _cReport(F.fl("ESD Test Log") & ": " & F.G.dtsDMYHMA(Now), dg.dg)

        ' When the report dialog's _init returns False, nothing is shown.
        If Not dlg._init(rpt, dg) Then Exit Sub
        dlg.ShowDialog(Me)
    End Sub

    Private Sub dg__dgCellClick(ByVal pCol As Integer, ByVal pRow As Integer) Handles dg._dgCellClick

    End Sub

    Private Sub btnDateRange_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDateRange.Click
        Dim dt As New dlg_dt_edit

        ' The dialog is seeded with today's bounds, not with the current _dtStart and _dtEnd.
        dt._init(F.G.dt0000(Now), F.G.dt2359(Now))

        ' Only OK applies the chosen range and reloads. Any other result keeps the current range
        ' and view.
        Select Case dt.ShowDialog(Me)
            Case Windows.Forms.DialogResult.OK
                _dtStart = dt._dtStart
                _dtEnd = dt._dtEnd
                _init()
        End Select
    End Sub

    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        ' If the range is not exactly today, the user is asked first. No leaves the range
        ' unchanged and skips the reload, while Yes resets to today and then reloads.
        If _dtStart <> F.G.dt0000(Now) Or _dtEnd <> F.G.dt2359(Now) Then
            Select Case F.mb("Do you want to reset the date range to the current day?", MsgBoxStyle.YesNo, "Confirm Reset")
                Case Windows.Forms.DialogResult.Yes
                    _dtStart = F.G.dt0000(Now)
                    _dtEnd = F.G.dt2359(Now)
                Case Else
                    Exit Sub
            End Select
        End If
        _init()
    End Sub
    ''' <summary>
    ''' Returns True after showing a message naming pMsg when dg has no rows. Each caller then exits
    ''' before opening its dialog.
    ''' </summary>
    Private Function _noRows(ByVal pMsg As String) As Boolean
        If dg.RowCount < 1 Then
            F.mb(pMsg & " " & F.fl("function stopped.") & vbNewLine & vbNewLine & F.fl("This function can not run without data displayed." & vbNewLine & "Use Filter and or Refresh to display data first."), MsgBoxStyle.OkOnly, "Function Stopped")
            Return True
        End If
        Return False
    End Function

    Private Sub btnAutoRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAutoRefresh.Click
        F._autoRefeshToggle()
        ' The button is read back from F._autoRefesh after the toggle, so its check state follows
        ' that value.
        btnAutoRefresh.Checked = F._autoRefesh
    End Sub
End Class
