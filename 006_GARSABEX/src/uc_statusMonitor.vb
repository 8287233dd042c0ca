''' <summary>
''' Shows a scrolling grid of user names read from two tab-separated files beside the executable:
''' one holds user records, the other display preferences such as the shift name and times, the
''' legend and the name format. _init reads stored settings through F.R, checks that both files
''' exist, sets the font and then builds the grid through _setcols, which calls _getData to load the
''' files. _getData reloads only when either file's timestamp differs from the last load, and then
''' rebuilds the grid through _setcols. The nested _getData call returns at once, because the
''' timestamps were already stored before the rebuild. Timer1 drives both the reload check and the
''' scrolling, and the pause button, the options dialog _dlg and _stop halt or restart that timer.
''' </summary>
Public Class uc_statusMonitor

    Public Enum dispNamStyle
        full = 2
        initial = 1
        none = 0
    End Enum

    Public Enum dispNameOrder
        LFM = 1
        FLM = 2
        FML = 3
    End Enum
    ''' <summary>
    ''' File names are joined directly to _dir, so both files must sit in the application folder;
    ''' _init stops with an error if either is absent.
    ''' </summary>
    Public _fnameUser As String = "GARSABEX_USER"
    Public _fnamePref As String = "GARSABEX_PREF"
    Public _dtLastUpdate As Date
    ''' <summary>
    ''' Timestamps of the two files at the last load; _getData compares them with the current file
    ''' times to decide whether to reread anything.
    ''' </summary>
    Public _dtLastUser As Date
    Public _dtLastPref As Date
    ''' <summary>
    ''' Set at the end of every _getData call. Timer1_Tick measures _tsFileCheck from here, so with
    ''' the 5 second span, and whatever Timer1's interval is, the files are checked at most about
    ''' every 5 seconds.
    ''' </summary>
    Public _dtCheckLast As Date
    Public _tsFileCheck As TimeSpan = TimeSpan.FromSeconds(5)
    Public _dir As String
    Public _fname As String
    Public _shiftName As String
    Public _shiftStart As String
    Public _shiftEnd As String
    ''' <summary>
    ''' One record per line of the user file, rebuilt from empty on each reload. It stays Nothing
    ''' until the first _getData, and _setcols always calls _getData before it reads this array.
    ''' </summary>
    Public _us() As _cDatUser

    Public _dlg As New dlg_statMon
    Public imgPause As Image = My.Resources.btn_scroll_pause
    Public imgStart As Image = My.Resources.btn_scroll_start

    Public _legend As Boolean       'True if legend should be displayed (Black = not tested, Red = failed)
    ''' <summary>
    ''' True fills the grid across each row before moving down; False fills down each column first.
    ''' </summary>
    Public _sortByRow As Boolean
    ''' <summary>
    ''' Number of visible grid columns, each cell holding one user; _init forces any value below 3
    ''' to 4.
    ''' </summary>
    Public _colCount As Integer

    ''' <summary>
    ''' Initial values come from stored settings in _init, but any name_fn, name_mn or name_order
    ''' line in the preferences file overrides them on each reload.
    ''' </summary>
    Public _dispFN As dispNamStyle
    Public _dispMN As dispNamStyle
    Public _dispNameOrder As dispNameOrder
    Public Sub _dgFontSet(ByVal pSize As Integer)
        ' One Font object is shared by every column's default style.
        Dim fnt As New Font("Microsoft Sans Serif", pSize, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        For Each dvc As DataGridViewColumn In dg.Columns
            dvc.DefaultCellStyle.Font = fnt
        Next

        dg.AutoResizeRows()
        ' Mono sizes a row to the bare font height at most and draws no name taller than its row.
        dg.RowTemplate.Height = fnt.Height + 6
        For Each r As DataGridViewRow In dg.Rows
            r.Height = dg.RowTemplate.Height
        Next

        ' The font size is saved only after it has been applied, so the stored value always
        ' matches what the grid shows.
        Me.Refresh()

        'Update the registry settings
        F.R.write("statmonfontsize", pSize.ToString)

        'Slight resize of the MDI app to get dg to refresh
        F.Size = New Size(F.Width - 1, F.Height - 1)
        F.Size = New Size(F.Width + 1, F.Height + 1)



    End Sub

    Public Sub _init()
        Try


            lFont.Visible = False
            ' Both debug labels appear only when F.appDebug is True. Label2 shows the data folder.
            Label1.Visible = F.appDebug
            Label2.Visible = F.appDebug

            lVer.Text = "V " & F.appVer
            If F.appRev <> "" Then lVer.Text &= " " & F.appRev
            _dir = My.Application.Info.DirectoryPath & "\"

            Label2.Text = _dir


            If Not System.IO.File.Exists(_dir & _fnameUser) Then
                F._closeError("Unable to locate data file" & vbNewLine & vbNewLine & _dir & _fnameUser)
                Exit Sub
            End If

            If Not System.IO.File.Exists(_dir & _fnamePref) Then
                F._closeError("Unable to locate data file" & vbNewLine & vbNewLine & _dir & _fnamePref)
                Exit Sub
            End If

            ' A missing or non-numeric font size is replaced by 20 before use, so _dgFontSet
            ' always receives a number.
            If Not IsNumeric(F.R.read("statmonfontsize")) Then F.R.write("statmonfontsize", "20")
            _dgFontSet(F._toInt(F.R.read("statmonfontsize")))

            If Not IsNumeric(F.R.read("statmonfreq")) Then F.R.write("statmonfreq", "1.0") '1 sec
            ' The frequency is stored in seconds and parsed with the invariant culture, so "0.5"
            ' means 500 ms on any locale. "1.0" gives the 1000 ms default.
            Timer1.Interval = CInt(Decimal.Parse(F.R.read("statmonfreq"), System.Globalization.CultureInfo.InvariantCulture) * 1000)
            Select Case F.R.read("statmonsortbyrow")
                Case "1", "2"      '1 = sort by row, 2 = sort by column
                Case Else
                    F.R.write("statmonsortbyrow", "1")
            End Select
            ' Only "1" and "2" survive the check above. "1" makes _sortByRow True and "2" makes it
            ' False.
            _sortByRow = F.R.check("statmonsortbyrow", "1")

            'Set column count
            Try
                ' If the conversion throws, _colCount keeps its prior value, which is 0 on the
                ' first run, and the check below then turns it into 4.
                _colCount = F._toInt(F.R.read("statmoncolcount"))
            Catch ex As Exception
            End Try

            If _colCount < 3 Then 'Make sure the col count is set to something 
                _colCount = 4
            End If

            ' The corrected count is written back so that the stored setting stays valid for the
            ' next run.
            F.R.write("statmoncolcount", _colCount.ToString)

            'Set how to display the user name
            Select Case F.R.read("statmondispnameorder")
                Case "2"
                    _dispNameOrder = dispNameOrder.FLM
                Case "3"
                    _dispNameOrder = dispNameOrder.FML
                Case Else
                    _dispNameOrder = dispNameOrder.LFM
            End Select

            Select Case F.R.read("statmondispfn")
                Case "2"
                    _dispFN = dispNamStyle.full
                Case "0"
                    _dispFN = dispNamStyle.none
                Case Else
                    _dispFN = dispNamStyle.initial
            End Select

            Select Case F.R.read("statmondispmn")
                Case "2"
                    _dispMN = dispNamStyle.full
                Case "0"
                    _dispMN = dispNamStyle.none
                Case Else
                    _dispMN = dispNamStyle.initial
            End Select


            'For display of the grid.
            _setcols(_colCount)


            ' The title row as high as the title's font, or Mono does not draw the title.
            tlpMain.RowStyles(0).Height = lTitle.PreferredHeight

            'Hide the legend by setting the legend height of the panel
            tlpMain.RowStyles(tlpMain.RowCount - 2).Height = 0
            ' The second to last row of tlpMain holds pnlLegend; it gets 20 pixels only when the
            ' preferences file has legend set to Y.
            If _legend Then tlpMain.RowStyles(tlpMain.RowCount - 2).Height = 20
            pnlLegend.Visible = _legend





            Timer1.Start()


        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' The button's Tag records what the next click should do, and btnPause_Click reads it; the
    ''' image shows the matching action.
    ''' </summary>
    Public Sub _scrollPause()
        Timer1.Stop()
        btnPause.Image = Me.imgStart
        btnPause.Tag = "start"

        'call the dlg's function
        _dlg._scrollPause()
    End Sub
    Public Sub _scrollStart()
        Timer1.Start()
        btnPause.Image = Me.imgPause
        btnPause.Tag = "pause"
        _dlg._scrollStart()
    End Sub
    Public Sub _setcols(ByVal pCol As Integer)
        'how many rows and cols to display the grid and also re-sizes the columns to equally fill in the datagridview
        '   pCol = # of cols to display, each col is 1 user
        _colCount = pCol

        ' The timer is stopped while rows are rebuilt so that a tick can neither reload nor hide
        ' rows mid-build. It restarts only if it was running before.
        Dim wastimer As Boolean = Timer1.Enabled
        Timer1.Stop()
        dg.Rows.Clear()

        'Set all cols to visible false
        For i As Int32 = 0 To dg.Columns.Count - 1
            dg.Columns(i).Visible = False
        Next

        'Set sellected # of cols to visible
        For i As Int32 = 0 To pCol - 1
            ' This assumes the designer grid has at least pCol columns; _colCount never drops
            ' below 3.
            dg.Columns(i).Visible = True
        Next

        'Build the array of user data
        _getData()

        'Set all cells to Username
        Dim a As Integer = -1               'current user index
        ' This adds one row beyond the quotient, so the last users always get a row. For example,
        ' 10 users in 4 columns gives 2.5, which _toInt converts before the extra row is added.
        dg.RowCount = F._toInt((_us.Length / _colCount)) + 1

        If _sortByRow Then
            'Sort By Row
            'For each row, cycle through the columns
            For r As Int32 = 0 To dg.RowCount - 1
                ' When a reaches past the end of _us, the index error ends this row's loop and is
                ' swallowed. Later cells stay blank, and the remaining rows fail the same way at
                ' their first cell.
                Try
                    For c As Int32 = 0 To _colCount - 1
                        'Get the next user index
                        a += 1
                        dg(c, r).Value = _getName(a)
                        ' Only a status starting with F changes the color, to red. An empty or any
                        ' other status keeps the default color, since Rows.Clear gave fresh cells.
                        Select Case Mid(_us(a).status, 1, 1)
                            Case "F"
                                dg.Rows(r).Cells(c).Style.ForeColor = Color.Red
                            Case ""

                            Case Else

                        End Select
                    Next
                Catch ex As Exception

                End Try
            Next
        Else
            'SortBy Column
            'For each col, cycle through the rows
            For c As Integer = 0 To dg.ColumnCount - 1
                Try
                    For r As Int32 = 0 To dg.RowCount - 1
                        'Get the next user index
                        a += 1
                        ' In column order the users run down each column. For example, with 3
                        ' rows, users 0 to 2 fill column 0 and user 3 starts column 1.
                        dg(c, r).Value = _getName(a)
                        Select Case Mid(_us(a).status, 1, 1)
                            Case "F"
                                dg.Rows(r).Cells(c).Style.ForeColor = Color.Red
                            Case ""

                            Case Else

                        End Select
                    Next
                Catch ex As Exception

                End Try
            Next

        End If

        dg.AutoResizeRows(DataGridViewAutoSizeRowsMode.DisplayedCells)
        dg.ClearSelection()
        If wastimer Then Timer1.Start()
    End Sub
    Private Function _getName(ByVal pN As Integer) As String
        ' Each part that is shown is followed by one space, so the result ends with a space. A
        ' part set to none is left out entirely. For example, last name Lane, first name Ann and
        ' middle name Kay, in LFM order with both parts as initials, gives "Lane A K ".
        _getName = ""
        'Format probe name based on how the user wants to see it
        Select Case _dispNameOrder
            Case dispNameOrder.FLM
                Select Case _dispFN
                    Case dispNamStyle.initial
                        _getName &= Mid(_us(pN).fn, 1, 1) & " "
                    Case dispNamStyle.full
                        _getName &= _us(pN).fn & " "
                End Select

                ' In FLM order the middle name comes after the last name.
                _getName &= _us(pN).ln & " "

                Select Case _dispMN
                    Case dispNamStyle.initial
                        _getName &= Mid(_us(pN).mn, 1, 1) & " "
                    Case dispNamStyle.full
                        _getName &= _us(pN).mn & " "
                End Select

            Case dispNameOrder.FML
                Select Case _dispFN
                    Case dispNamStyle.initial
                        _getName &= Mid(_us(pN).fn, 1, 1) & " "
                    Case dispNamStyle.full
                        _getName &= _us(pN).fn & " "
                End Select

                Select Case _dispMN
                    Case dispNamStyle.initial
                        _getName &= Mid(_us(pN).mn, 1, 1) & " "
                    Case dispNamStyle.full
                        _getName &= _us(pN).mn & " "
                End Select

                _getName &= _us(pN).ln & " "

            Case dispNameOrder.LFM
                _getName &= _us(pN).ln & " "

                Select Case _dispFN
                    Case dispNamStyle.initial
                        _getName &= Mid(_us(pN).fn, 1, 1) & " "
                    Case dispNamStyle.full
                        _getName &= _us(pN).fn & " "
                End Select

                Select Case _dispMN
                    Case dispNamStyle.initial
                        _getName &= Mid(_us(pN).mn, 1, 1) & " "
                    Case dispNamStyle.full
                        _getName &= _us(pN).mn & " "
                End Select

        End Select
    End Function

    Private Sub btnPause_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPause.Click
        ' The Tag is "pause" while the grid is scrolling, as set in the Load handler and in
        ' _scrollStart, so a click stops scrolling. Any other Tag value restarts it.
        If btnPause.Tag = "pause" Then
            _scrollPause()
        Else
            _scrollStart()
        End If

    End Sub

    Private Sub uc_statusMonitor_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        dg.ColumnHeadersVisible = False
        dg.RowHeadersVisible = False
        dg.DefaultCellStyle.Padding = New Padding(0)
        dg.GridColor = Color.White

        dg.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft

        btnPause.Tag = "pause"
        ' Keeps the options dialog in the running state, matching the "pause" Tag set above.
        _dlg._scrollStart()
    End Sub
    Public Sub _stop()
        Timer1.Stop()
    End Sub
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        'Reload the data files when they have changed
        If Now.Subtract(_dtCheckLast) >= _tsFileCheck Then
            Try
                _getData()
            Catch ex As Exception
            End Try
        End If

        'Scroll one row by hiding the top row (Mono draws no FirstDisplayedScrollingRowIndex);
        'once the last row is in view, start again from the top
        Dim shown As Integer = 0
        For Each r As DataGridViewRow In dg.Rows
            If r.Visible Then shown += r.Height
        Next
        ' When the visible rows fit in the grid's client area, the end of the list is on screen,
        ' so every row is shown again to restart from the top. Otherwise the first visible row is
        ' hidden, which moves the list up by one row per tick.
        If shown <= dg.ClientSize.Height Then
            For Each r As DataGridViewRow In dg.Rows
                r.Visible = True
            Next
        Else
            For Each r As DataGridViewRow In dg.Rows
                If r.Visible Then
                    r.Visible = False
                    Exit For
                End If
            Next
        End If
    End Sub
    Private Sub dg_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dg.Resize
        'Mono's grid draws from its first visible row at each resize, never from a row above it;
        'show every row first so the scroll starts again from the top
        For Each r As DataGridViewRow In dg.Rows
            r.Visible = True
        Next
    End Sub
    Private Sub _parseUser(ByVal pDat As String)
        ' Growing an empty array gives index 0, so the first call produces a one-element array.
        ' Each line becomes a _cDatUser built from its tab-separated fields.
        ReDim Preserve _us(_us.Length)
        _us(_us.Length - 1) = New _cDatUser(pDat.Split(CType(vbTab, Char)))
    End Sub


    Private Sub btnOptions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOptions.Click
        Me.Cursor = Cursors.WaitCursor
        ' On an Abort result the control closes through F._close and returns without restoring the
        ' arrow cursor.
        If _dlg.ShowDialog(Me) = System.Windows.Forms.DialogResult.Abort Then
            F._close()
            Exit Sub
        End If
        Me.Cursor = Cursors.Arrow
    End Sub
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Timer1.Stop()
        F.Close()
    End Sub

    Private Sub _getData()
        ' A reload is triggered by any change in either file's timestamp, even an older one,
        ' because the test is inequality.
        If _dtLastUser <> FileDateTime(_dir & _fnameUser) Or _dtLastPref <> FileDateTime(_dir & _fnamePref) Then
            _dtLastUser = FileDateTime(_dir & _fnameUser)
            _dtLastPref = FileDateTime(_dir & _fnamePref)
            ' The shown update time is the later of the two file timestamps.
            _dtLastUpdate = IIf(_dtLastUser >= _dtLastPref, _dtLastUser, _dtLastPref)

            lLastUpdate.Text = "Last Update Time: " & _dtLastUpdate.ToString("dd-MMM-yyyy    hh:mm:ss tt")
            _shiftName = ""
            _shiftStart = ""
            _shiftEnd = ""

            'Get the prefs
            For Each p As String In IO.File.ReadAllLines(_dir & _fnamePref)
                ' Each preference line is read as a key, a tab and a value. Unknown keys are
                ' ignored, and an unrecognized value for a name setting leaves the current style
                ' unchanged.
                Dim d() As String = p.Split(Microsoft.VisualBasic.vbTab)
                Select Case d(0)
                    Case "legend"
                        ' Only a value of exactly Y turns the legend on; any other value turns it
                        ' off.
                        _legend = d(1) = "Y" 'True
                    Case "shift_name"
                        _shiftName = d(1)
                    Case "shift_start"
                        _shiftStart = d(1)
                    Case "shift_end"
                        _shiftEnd = d(1)
                    Case "name_order"
                        Select Case d(1).ToUpper
                            Case "FLM"
                                _dispNameOrder = dispNameOrder.FLM
                            Case "FML"
                                _dispNameOrder = dispNameOrder.FML
                            Case "LFM"
                                _dispNameOrder = dispNameOrder.LFM
                        End Select
                    Case "name_fn"
                        Select Case d(1).ToUpper
                            Case "FULL"
                                _dispFN = dispNamStyle.full
                            Case "INITIAL"
                                _dispFN = dispNamStyle.initial
                            Case "NONE"
                                _dispFN = dispNamStyle.none
                        End Select
                    Case "name_mn"
                        Select Case d(1).ToUpper
                            Case "FULL"
                                _dispMN = dispNamStyle.full
                            Case "INITIAL"
                                _dispMN = dispNamStyle.initial
                            Case "NONE"
                                _dispMN = dispNamStyle.none
                        End Select
                End Select
            Next


            lTitle.Text = _shiftName
            Try
                ' Shift times are expected as hour:minute in 24-hour form, so "19:00" is shown as
                ' "7:00 PM". If a time is empty or malformed, the conversion throws and the title
                ' keeps whatever was already appended.
                lTitle.Text &= "   " & (New Date(Now.Year, Now.Month, Now.Day, _shiftStart.Split(":")(0), _shiftStart.Split(":")(1), 0)).ToString("h:mm tt")
                lTitle.Text &= " - " & (New Date(Now.Year, Now.Month, Now.Day, _shiftEnd.Split(":")(0), _shiftEnd.Split(":")(1), 0)).ToString("h:mm tt")
            Catch ex As Exception

            End Try

            'Get the user data and parse
            ReDim _us(-1)
            For Each t As String In IO.File.ReadAllLines(_dir & _fnameUser)
                _parseUser(t)
            Next

            ' This rebuilds the grid from the new data. The title and legend flag set above are
            ' already current when _init sizes the legend row after its own _setcols call.
            _setcols(_colCount)

            lTotal.Text = "Total:  " & _us.Length.ToString
        End If
        _dtCheckLast = Now

    End Sub
End Class
