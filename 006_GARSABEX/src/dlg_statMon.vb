''' <summary>
''' A settings dialog that shows the current state of F and F.pnlMon and writes changes straight
''' back to them. On load it checks the size radio button that matches F's width and height. It
''' fills the three pickers from values read through F.R, and sets the sort buttons from
''' pnlMon._sortByRow. Each later control change then calls F.R.write and pnlMon members at once, so
''' there is no apply step. Closing returns OK from Close and Abort from Shutdown; the pause
''' button's text is its only record of the scroll state.
''' </summary>
Public Class dlg_statMon
    ''' <summary>
    ''' Stays False until the end of Load. The size radio handlers and the font handler return early
    ''' while it is False, so the checks made during Load do not call F._size or _dgFontSet.
    ''' </summary>
    Dim _isLoaded As Boolean = False
    Private Sub dlg_statMon_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        MyBase.Cursor = Cursors.Arrow
    End Sub

    ''' <summary>
    ''' The width and height buttons are enabled only while Custom is checked; it is called after
    ''' every size change so they follow the selection.
    ''' </summary>
    Private Sub _rbSet()
        btnHeight.Enabled = False
        btnWidth.Enabled = False
        If rbDSCustom.Checked Then
            btnHeight.Enabled = True
            btnWidth.Enabled = True
        End If
    End Sub

    Private Sub dlg_statMon_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Location = New Point(0, 0)
        ' The key is built as "width:height", so 1280 by 720 gives "1280:720" and checks rbDS1280.
        ' Any other pair, such as 800 by 480, falls to Custom and puts the current numbers on the
        ' two buttons.
        Select Case (F.Width.ToString() & ":" & F.Height.ToString())
            Case "1920:1080"
                rbDS1920.Checked = True
            Case "1440:1080"
                rbDS1440.Checked = True
            Case "1280:720"
                rbDS1280.Checked = True
            Case "1024:600"
                rbDS1024.Checked = True
            Case Else
                rbDSCustom.Checked = True
                btnHeight.Text = "Height = " & F.Height.ToString()
                btnWidth.Text = "Width = " & F.Width.ToString()
        End Select
        _rbSet()

        lrScrollSpeed._initFont(20)
        lrScrollSpeed._init(New String() {"0.1", "0.2", "0.3", "0.4", "0.5", "0.6", "0.7", "0.8", "0.9", "1.0", "1.5", "2.0", "2.5", "3.0", "3.5", "4.0", "4.5", "5.0", "5.5", "6.0", "6.5", "7.0", "7.5", "8.0", "8.5", "9.0"})
        ' The stored code is handed back to the picker to select its entry; the speed handler
        ' writes _getCode under the same key.
        lrScrollSpeed._setCode(F.R.read("statmonfreq"))

        lrColCount._initFont(20)
        lrColCount._init(New String() {"1", "2", "3", "4", "5", "6", "7", "8", "9"})
        lrColCount._setCode(F.R.read("statmoncolcount"))

        lrFontSize._initFont(20)
        lrFontSize._init(New String() {"20", "30", "40", "50", "60"})
        lrFontSize._setCode(F.R.read("statmonfontsize"))

        ' Setting these fires CheckedChanged, which is not guarded by _isLoaded, so _setDisp
        ' already writes the sort setting and calls _setcols during load.
        rbSortByCol.Checked = (Not F.pnlMon._sortByRow)
        rbSortByRow.Checked = (F.pnlMon._sortByRow)


        MyBase.Cursor = Cursors.Arrow
        _isLoaded = True
    End Sub

  
    Private Sub lrFontSize_selectChanged() Handles lrFontSize._selectChanged
        If Not _isLoaded Then Exit Sub
        MyBase.Cursor = Cursors.WaitCursor
        Try
            ' Any exception, including a failed CInt, is swallowed; the cursor is still reset
            ' after the Try.
            F.pnlMon._dgFontSet(CInt(lrFontSize._getCode()))
        Catch ex As Exception
        End Try
        MyBase.Cursor = Cursors.Arrow
    End Sub
    Private Sub lr__selectChanged() Handles lrScrollSpeed._selectChanged
        MyBase.Cursor = Cursors.WaitCursor
        Try
            F.R.write("statmonfreq", lrScrollSpeed._getCode())
            F.pnlMon.Timer1.Stop()
            ' The text is read as seconds with the invariant culture, so "0.1" parses the same
            ' under any locale. Multiplying by 1000 gives milliseconds, so "1.5" becomes 1500 and
            ' "0.1" becomes 100. Stop and Start around the change make the timer begin a fresh
            ' count at the new interval.
            F.pnlMon.Timer1.Interval = CInt(Decimal.Parse(lrScrollSpeed._getText(), System.Globalization.CultureInfo.InvariantCulture) * 1000)
            F.pnlMon.Timer1.Start()
        Catch ex As Exception
        End Try
        MyBase.Cursor = Cursors.Arrow
    End Sub

    Private Sub lrColCount__selectChanged() Handles lrColCount._selectChanged
        MyBase.Cursor = Cursors.WaitCursor
        Try
            F.R.write("statmoncolcount", lrColCount._getCode())
            F.pnlMon._setcols(CInt(lrColCount._getCode()))
        Catch ex As Exception
        End Try
        MyBase.Cursor = Cursors.Arrow
    End Sub

    Private Sub btnPause_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPause_ReStart.Click
        Try
            ' The case-insensitive button text decides the action; _scrollPause and _scrollStart
            ' below only swap that text between "Start Scroll" and "Pause Scroll".
            If (btnPause_ReStart.Text.ToLower.Contains("pause")) Then
                F.pnlMon._scrollPause()
            Else
                F.pnlMon._scrollStart()
            End If
        Catch ex As Exception
        End Try
    End Sub
    Public Sub _scrollPause()
        btnPause_ReStart.Text = "Start Scroll"
    End Sub
    Public Sub _scrollStart()
        btnPause_ReStart.Text = "Pause Scroll"
    End Sub


    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        DialogResult = DialogResult.OK
        Me.Close()
    End Sub


    Private Sub rbDispFNNone_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbSortByRow.CheckedChanged, rbSortByCol.CheckedChanged
        _setDisp()
    End Sub
    Private Sub _setDisp()
        F.pnlMon._sortByRow = rbSortByRow.Checked
        ' Row order is stored as "1" and column order as "2".
        F.R.write("statmonsortbyrow", CStr(IIf(rbSortByRow.Checked, "1", "2")))
        ' Passes the current column count again so the new sort order is applied.
        F.pnlMon._setcols(CInt(lrColCount._getCode()))
    End Sub

    Private Sub rbDS1920_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbDS1920.CheckedChanged
        If (Not _isLoaded) Then Exit Sub
        ' CheckedChanged also fires for the button being unchecked, so only the newly checked one
        ' calls F._size.
        If (rbDS1920.Checked) Then
            F._size(1920, 1080)
            _rbSet()
        End If
    End Sub


    Private Sub rbDS1440_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbDS1440.CheckedChanged
        If (Not _isLoaded) Then Exit Sub
        If (rbDS1440.Checked) Then
            F._size(1440, 1080)
            _rbSet()
        End If
    End Sub

    Private Sub rbDS1280_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbDS1280.CheckedChanged
        If (Not _isLoaded) Then Exit Sub
        If (rbDS1280.Checked) Then
            F._size(1280, 720)
            _rbSet()
        End If
    End Sub

    Private Sub rbDS1024_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbDS1024.CheckedChanged
        If (Not _isLoaded) Then Exit Sub
        If (rbDS1024.Checked) Then
            F._size(1024, 600)
            _rbSet()
        End If
    End Sub

    ''' <summary>
    ''' Uses Click, so choosing Custom again just refreshes the labels and button states without
    ''' changing F's size.
    ''' </summary>
    Private Sub rbDSCustom_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbDSCustom.Click
        _showCustomSize()
    End Sub

    Private Sub btnShutdown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShutdown.Click
        ' Abort lets the caller tell Shutdown apart from Close, which returns OK.
        DialogResult = DialogResult.Abort
        Me.Close()
    End Sub

    Private Sub btnWidth_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWidth.Click
        Dim d As New dlg_keypad
        d._init("Width", CStr(F.Width))
        ' Cancelling the keypad leaves the size unchanged; otherwise the height keeps F's current
        ' value.
        If (d.ShowDialog(Me) <> Windows.Forms.DialogResult.OK) Then Exit Sub
        F._size(CInt(d.lValue.Text), F.Height)
        _showCustomSize()
    End Sub

    Private Sub btnHeight_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHeight.Click
        Dim d As New dlg_keypad
        d._init("Height", CStr(F.Height))
        If (d.ShowDialog(Me) <> Windows.Forms.DialogResult.OK) Then Exit Sub
        ' Mirrors the width handler, with the width kept at F's current value.
        F._size(F.Width, CInt(d.lValue.Text))
        _showCustomSize()
    End Sub
    Private Sub _showCustomSize()
        btnHeight.Text = "Height = " & F.Height.ToString()
        btnWidth.Text = "Width = " & F.Width.ToString()
        _rbSet()
    End Sub
End Class
