''' <summary>
''' A user control that lists the time-clock records from F._tc whose dt falls inside a chosen date
''' range, and shows a summary grid of counts and date extremes below them. _init copies the
''' matching records into the private _tc array and hands them to dg. _summary then numbers the
''' rows, replaces the one-letter codes with display strings and colours, and fills the summary grid
''' dgS. It runs again after sorting, clearing the filter or changing visible columns. The toolbar's
''' date-range and refresh buttons change _dtStart/_dtEnd and call _init again, which rebuilds the
''' list.
''' </summary>
Public Class ucTC
    ''' <summary>
    ''' Holds only the records inside the current range, each rebuilt as a new _cDatTC from the
    ''' source record's vals.
    ''' </summary>
    Private _tc() As _cDatTC
    Private objName As String = "ESD_TC"
    ''' <summary>
    ''' The default range runs from midnight today to one second before the next midnight, i.e.
    ''' 23:59:59 today.
    ''' </summary>
    Public _dtStart As DateTime = Today, _dtEnd As DateTime = Today.AddDays(1).AddSeconds(-1)

    Private Sub ucTC_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Fits the grid into the top split panel, below the toolstrip.
        dg.Height = split.SplitterDistance - ts.Height
        dg.Width = Me.Width - 2
    End Sub

    Public Sub _init()
        btnAutoRefresh.Checked = F._autoRefesh
        ' Starts from a zero-length array, so each ReDim Preserve _tc(_tc.Length) below grows it
        ' by exactly one; e.g. from length 0, ReDim _tc(0) gives length 1 and index 0 is filled.
        ReDim _tc(-1)
        lNoRecords.Visible = False
        lDTStart.Text = F.G.dtsDMYHMA(_dtStart)
        lDTEnd.Text = F.G.dtsDMYHMA(_dtEnd)
        For Each t As _cDatTC In F._tc
            ' Both bounds are inclusive: a record stamped exactly at _dtStart or _dtEnd is kept.
            If t.dt < _dtStart OrElse t.dt > _dtEnd Then Continue For
            ReDim Preserve _tc(_tc.Length)
            _tc(_tc.Length - 1) = New _cDatTC(t.vals)
        Next
        dg._init(_tc)
        ' Here _summary is called only when the grid ended up with no rows.
        If dg.RowCount < 1 Then
            _summary()
        End If
    End Sub

    Public Sub _summary()
        Dim sw As DateTime = Now
        ' Opens a progress monitor that _monClose shuts at the end. Both Try blocks swallow
        ' exceptions, so execution always reaches that close.
        F.W._mon("Loading Log Data")

        ' Numbers rows 1, 2, 3… in their current display order, so rerunning after a sort
        ' renumbers them to match.
        Dim c As Integer = 0
        Try
            For Each r As DataGridViewRow In dg.Rows
                c += 1
                r.Cells("num").Value = c

                ' Raw result codes become display strings. A value already translated by an
                ' earlier call matches no case and is left as it is, so repeated calls are
                ' harmless.
                Select Case r.Cells("tr").Value
                    Case "F"
                        r.Cells("tr").Value = F.G.staFail()
                        r.Cells("tr").Style.ForeColor = Color.Red
                    Case "P"
                        r.Cells("tr").Value = F.G.staPass()
                        r.Cells("tr").Style.ForeColor = Color.Green
                    Case "T", "TO"
                        r.Cells("tr").Value = F.G.staTimeOut()
                    Case "N"
                        r.Cells("tr").Value = "-"
                End Select

                ' In the test-type column "F" means foot, unlike the result column where "F" means
                ' fail.
                Select Case r.Cells("tt").Value
                    Case "F"
                        r.Cells("tt").Value = F.G.staFoot()
                    Case "W"
                        r.Cells("tt").Value = F.G.staWrist()
                    Case "N"
                        r.Cells("tt").Value = "-"
                End Select

                Select Case r.Cells("fc").Value
                    Case "H"
                        r.Cells("fc").Value = F.G.staHigh()
                    Case "L"
                        r.Cells("fc").Value = F.G.staLow()
                    Case "N"
                        r.Cells("fc").Value = "-"
                End Select
            Next
        Catch ex As Exception
        End Try

        Try
            Dim staPass As String = F.G.staPass : Dim idxPass As Integer = -1
            Dim staFail As String = F.G.staFail : Dim idxFail As Integer = -1
            Dim staOther As String = F.fl("Other") : Dim idxOther As Integer = -1
            Dim staHigh As String = F.G.staHigh : Dim idxHigh As Integer = -1
            Dim staLow As String = F.G.staLow : Dim idxLow As Integer = -1
            Dim staTotUsers As String = F.fl("Total Users") : Dim idxTotUsers As Integer = -1
            Dim staTotTests As String = F.fl("Total Tests") : Dim idxTotTests As Integer = -1
            Dim staMinDt As String = F.fl("Min Date") : Dim idxMinDt As Integer = -1
            Dim staMaxDt As String = F.fl("Max Date") : Dim idxMaxDt As Integer = -1
            Dim staUpdate As String = F.fl("Last Update") : Dim idxUpDate As Integer = -1

            ' hdr and val are parallel arrays: each label's position in hdr, found by IndexOf
            ' below, is the slot in val that holds its value.
            Dim hdr() As String = New String() {staPass, staFail, staOther, staHigh, staLow, staTotUsers, staTotTests, staMinDt, staMaxDt, staUpdate}
            Dim val(hdr.Length - 1) As String

            idxPass = Array.IndexOf(hdr, staPass)
            idxFail = Array.IndexOf(hdr, staFail)
            idxOther = Array.IndexOf(hdr, staOther)
            idxHigh = Array.IndexOf(hdr, staHigh)
            idxLow = Array.IndexOf(hdr, staLow)
            idxTotTests = Array.IndexOf(hdr, staTotTests)
            idxTotUsers = Array.IndexOf(hdr, staTotUsers)
            idxMinDt = Array.IndexOf(hdr, staMinDt)
            idxMaxDt = Array.IndexOf(hdr, staMaxDt)
            idxUpDate = Array.IndexOf(hdr, staUpdate)

            Dim tUniq As Integer = 0
            ' Colon-delimited set of UIDs already seen. The leading ":" lets a ":uid:" lookup
            ' match whole entries only; e.g. after A and B it is ":A:B:", so ":A:" is found but
            ' ":AB:" is not. tUniqLen counts the distinct entries.
            Dim tUniqStr As String = ":"
            Dim tUniqLen As Integer = 0

            Dim dEarliest As DateTime = F.G.dtMax
            Dim dLatest As DateTime = F.G.dtMin
            Dim dTmp As DateTime
            For Each r As DataGridViewRow In dg.Rows
                Try
                    ' If the date cannot be parsed, only the min/max update is skipped; the row is
                    ' still counted below.
                    dTmp = F.G.dtsToDt(r.Cells("tdt").Value)
                    ' dEarliest starts at the latest possible date and is lowered to the earliest
                    ' record, and dLatest is raised to the latest record.
                    If dTmp < dEarliest Then dEarliest = dTmp
                    If dTmp > dLatest Then dLatest = dTmp
                Catch ex As Exception
                End Try

                tUniq += 1
                If Not tUniqStr.Contains(":" + r.Cells("UID").Value + ":") Then
                    tUniqStr += r.Cells("UID").Value + ":"
                    tUniqLen += 1
                End If

                val(idxPass) += IIf(r.Cells("tr").Value = staPass, 1, 0)
                val(idxFail) += IIf(r.Cells("tr").Value = staFail, 1, 0)
                ' "Other" counts every row whose result is neither pass nor fail, such as timeouts
                ' or "-".
                val(idxOther) += IIf(r.Cells("tr").Value <> staPass And r.Cells("tr").Value <> staFail, 1, 0)

                val(idxHigh) += IIf(r.Cells("fc").Value = F.fl("High"), 1, 0)
                val(idxLow) += IIf(r.Cells("fc").Value = F.fl("Low"), 1, 0)

                ' Colours are set again from the translated values. Rows from an earlier call no
                ' longer hold "F"/"P", so the first loop skipped them. Anything not pass or fail
                ' is drawn black.
                Try
                    Select Case r.Cells("tr").Value
                        Case F.G.staFail
                            r.Cells("tr").Style.ForeColor = Color.Red
                        Case F.G.staPass
                            r.Cells("tr").Style.ForeColor = Color.Green
                        Case Else
                            r.Cells("tr").Style.ForeColor = Color.Black
                    End Select
                Catch ex As Exception
                End Try
            Next

            ' With no rows, every summary field shows "-" instead of counts or the unchanged start
            ' values of dEarliest/dLatest.
            If dg.RowCount > 0 Then
                val(idxTotTests) = dg.RowCount
                val(idxTotUsers) = tUniqLen
                val(idxMinDt) = F.G.dtsDMYHMSA(dEarliest)
                val(idxMaxDt) = F.G.dtsDMYHMSA(dLatest)
                val(idxUpDate) = F.G.dtsDMYHMA(F._dtLastUpdate)
            Else
                Dim i As Integer
                For i = 0 To val.Length - 1
                    val(i) = "-"
                Next
            End If
            ' Writes the label/value pairs into the summary grid dgS.
            dg._dgFormatSummary(dgS, val, hdr)
        Catch ex As Exception
        End Try

        lNoRecords.Text = F.fl("No Records")
        ' The "No Records" label is visible only while the grid is empty.
        lNoRecords.Visible = (dg.RowCount < 1)
        dg._colLastFill()
        dg.Visible = True

        F.W._monClose()
    End Sub

    Public Sub _summaryShow(ByVal pShow)
        split.Panel2Collapsed = Not pShow
        ' When shown, the summary panel gets the bottom 42 pixels and the list takes the rest.
        If pShow Then split.SplitterDistance = Me.Height - 42
    End Sub

    Private Sub dg__sorted() Handles dg._sorted
        _summary()
    End Sub

    Private Sub btnSort_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSort.Click
        ' _noRows shows a message and returns True when the grid is empty, which aborts the
        ' action.
        If _noRows(F.fl("Sort")) Then Exit Sub
        Dim dlg As New dlg_sort
        dlg._init(objName, dg, Me)
        dlg.ShowDialog(Me)
        ' Re-summarises after the dialog closes, because the sort may have reordered rows and the
        ' numbering must follow.
        _summary()
        Exit Sub
    End Sub

    Private Sub btnFilter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFilter.Click
        Dim dlg As New dlg_filter
        dlg._initESDLog(objName, dg, Me)
        ' The filter dialog is modeless, so this handler returns at once without re-summarising.
        dlg.Show(Me)
    End Sub

    Private Sub btnFilterClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFilterClear.Click
        dg._filterClear(objName)
        _summary()
    End Sub

    Public Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        If _noRows(F.fl("Search")) Then Exit Sub
        Dim dlg As New dlg_search
        dlg._init(objName, dg.dg)
        dlg.ShowDialog(Me)
        ' Clears the selection left by the search dialog once it closes.
        dg._clearSelection()
    End Sub

    Private Sub btnShowHide_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShowHide.Click
        If _noRows(F.fl("Column Show/Hide")) Then Exit Sub
        ' This is a colon-delimited list of the columns offered in the dialog. uid and tid
        ' are added only when F._exuid or F._extid is False.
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
        Dim dlg As dlg_report
        Dim r As _cReport = Nothing
        dlg = New dlg_report
        ' The report title carries the current time, not the selected date range.
        r = New _cReport(F.fl("Time Clock Log") + ": " + F.G.dtsDMYHMA(Now), dg.dg)
        ' The dialog is shown only if _init accepts the report.
        If dlg._init(r, dg) Then dlg.ShowDialog(Me)
    End Sub

    Private Sub dg__dgCellClick(ByVal pCol As Integer, ByVal pRow As Integer) Handles dg._dgCellClick

    End Sub

    Private Sub btnDateRange_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDateRange.Click
        Dim dlg As New dlg_dt_edit
        ' The dialog is pre-filled with today's start and end, not the current _dtStart/_dtEnd.
        ' Cancelling leaves the range and list unchanged.
        dlg._init(F.G.dt0000(Now), F.G.dt2359(Now))
        If dlg.ShowDialog(Me) <> Windows.Forms.DialogResult.OK Then Exit Sub
        _dtStart = dlg._dtStart
        _dtEnd = dlg._dtEnd
        _init()
    End Sub

    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        ' If the range is not already today, the user must confirm a reset. Declining exits
        ' without reloading.
        If _dtStart <> F.G.dt0000(Now) Or _dtEnd <> F.G.dt2359(Now) Then
            If F.mb("Do you want to reset the date range to the current day?", MsgBoxStyle.YesNo, "Confirm Reset") <> Windows.Forms.DialogResult.Yes Then Exit Sub
            _dtStart = F.G.dt0000(Now)
            _dtEnd = F.G.dt2359(Now)
        End If
        _init()
    End Sub

    Private Function _noRows(ByVal pMsg As String) As Boolean
        If dg.RowCount < 1 Then
            F.mb(pMsg + " " + F.fl("function stopped.") + vbCrLf + vbCrLf + F.fl("This function can not run without data displayed." + vbCrLf + "Use Filter and or Refresh to display data first."), MsgBoxStyle.OkOnly, "Function Stopped")
            Return True
        Else
            Return False
        End If
    End Function

    Private Sub btnAutoRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAutoRefresh.Click
        ' Reads the state back after toggling, so the button shows whatever F._autoRefesh now
        ' holds.
        F._autoRefeshToggle()
        btnAutoRefresh.Checked = F._autoRefesh
    End Sub
End Class
