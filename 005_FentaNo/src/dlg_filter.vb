''' <summary>
''' A dialog where the user picks, column by column, which values of a parent grid to show or hide,
''' and turns the picks into a filter expression for that grid. One of the three _init methods must
''' run before the form is shown. Each one fills _cols (display names), _coln (column keys) and
''' _vals (the checkable values of each column) at matching indexes, then restores saved picks. The
''' column list chooses which _vals array the grid binds to, so ticks land directly in the shared
''' _cDG_cbx objects. Filter saves the picks, builds the expression, passes it to _dg._filter and
''' asks the parent to refresh; Clear All resets both.
''' </summary>
Public Class dlg_filter
    Private _objName As String
    Private _cols() As String
    Private _coln() As String
    ''' <summary>
    ''' One array per column, at the same index as _cols and _coln; each element carries its column
    ''' key, its value and a sel tick.
    ''' </summary>
    Private _vals()() As _cDG_cbx
    ''' <summary>
    ''' True means only ticked values are shown; false means every value except the ticked ones is
    ''' shown.
    ''' </summary>
    Private _inc As Boolean
    Private _dg As uo_DGV
    Private _parentObj As Object


    Private Sub dlg_filter_dg_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Uses _objName, so an _init method must already have set it.
        F.R.frmLocGet(_objName, Me, False)
        dgV.ClearSelection()
        Me.Text = F.fl("Filter Data")
        Label1.Text = F.fl("Select Column and Value to Filter")
        cbxAll.Text = F.fl("Select All / None")
        Label2.Text = F.fl("Filter Method")
        rbExc.Text = F.fl("Show all except selected values")
        rbInc.Text = F.fl("Show only selected values")
        btnClearAll.Text = F.fl("Clear All Filters")
        btnFilter.Text = F.fl("Filter")


    End Sub
    Private Sub dlg_filter_dg_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        F.R.frmLocSave(_objName, Me)
    End Sub

    Public Sub _initAttend(ByRef pName As String, ByRef pDGO As uo_DGV, ByRef pObj As Object)
        _parentObj = pObj
        _objName = pName
        _dg = pDGO

        _cols = New String() {F.G.fl("Department"), F.G.fl("Shift"), F._gr1, F._gr2}
        ' These keys become each value's col, so they appear in the saved pairs and in the
        ' expression built by btnFilter_Click.
        _coln = New String() {"dep", "shi", "g1", "g2"}

        lbCols.Items.AddRange(_cols)

        ' ReDim 3 gives four slots, 0 to 3, one per column above.
        ReDim _vals(3)
        _addColVals(0, "dep", F._fltDep)
        _addColVals(1, "shi", F._fltShi)
        _addColVals(2, "g1", F._fltG1)
        _addColVals(3, "g2", F._fltG2)

        _fmtDG()
        _filterGet()

    End Sub
    Public Sub _initESDStatus(ByRef pName As String, ByRef pDGO As uo_DGV, ByRef pObj As Object)
        _parentObj = pObj
        _objName = pName
        _dg = pDGO
        _cols = New String() {F.G.fl("Certification Expire Date"), F.G.fl("Department"), F._gr1, F._gr2, _
                              F.G.fl("Location"), F.G.fl("Periodic"), F.G.fl("Required Test"), F.G.fl("Status"), F.G.fl("Shift")}
        _coln = New String() {"certs", "dep", "g1", "g2", "loc", "per", "req", "sta", "shi"}

        lbCols.Items.AddRange(_cols)

        ReDim _vals(8)
        ' The values are those the grid shows: expiry dates as certs holds them, location codes.
        _addColVals(0, "certs", F._fltCert)
        _addColVals(1, "dep", F._fltDep)
        _addColVals(2, "g1", F._fltG1)
        _addColVals(3, "g2", F._fltG2)
        _addColVals(4, "loc", F._fltNid)
        _addColVals(5, "per", New String() {"Y", "N"})
        _addColVals(6, "req", F._fltReq)
        _addColVals(7, "sta", F._fltSta)
        _addColVals(8, "shi", F._fltShi)

        _fmtDG()
        _filterGet()

    End Sub
    Public Sub _initESDLog(ByRef pName As String, ByRef pDGO As uo_DGV, ByRef pObj As Object)
        _parentObj = pObj
        _objName = pName
        _dg = pDGO

        _cols = New String() {F.G.fl("Name"), F.G.fl("User ID"), F.G.fl("Test ID"), F.G.fl("Day"), _
                              F.G.fl("Test Type"), F.G.fl("Test Result"), F.G.fl("Fail Code"), F.G.fl("Location"), _
                              F.G.fl("Department"), F.G.fl("Shift"), F._gr1, F._gr2}

        _coln = New String() {"nam", "uid", "tid", "day", "tt", "tr", "fc", "loc", "dep", "shi", "g1", "g2"}


        lbCols.Items.AddRange(_cols)

        ReDim _vals(11)
        _addColVals(0, "nam", F._fltName)
        _addColVals(1, "uid", F._fltUid)
        _addColVals(2, "tid", F._fltTid)
        _addColVals(3, "day", New String() {F.fl("Mon"), F.fl("Tue"), F.fl("Wed"), F.fl("Thu"), F.fl("Fri"), F.fl("Sat"), F.fl("Sun")})
        _addColVals(4, "tt", New String() {"-", F.fl("Wrist"), F.fl("Foot")})
        _addColVals(5, "tr", New String() {"-", F.fl("Pass"), F.fl("Fail")})
        _addColVals(6, "fc", New String() {"-", F.fl("High"), F.fl("Low")})

        _addColVals(7, "loc", F._fltLoc)
        _addColVals(8, "dep", F._fltDep)
        _addColVals(9, "shi", F._fltShi)
        _addColVals(10, "g1", F._fltG1)
        _addColVals(11, "g2", F._fltG2)


        _fmtDG()
        _filterGet()
        ' Runs after _filterGet, so it replaces whichever column _filterGet selected.
        lbCols.SelectedIndex = 0

    End Sub

    Private Sub _filterSave()
        F.R.write("filter_" & _objName & "_inc", IIf(_inc, "Y", "N"))

        Dim p As String = ""
        Dim c As Integer
        For Each o() As _cDG_cbx In _vals
            For c = 0 To o.Length - 1
                If o(c).sel Then
                    ' Saves ticks as col:val pairs joined by "|". For example, ticking Sales under
                    ' dep and 1 under shi gives "dep:Sales|shi:1|".
                    p += o(c).col + ":" + o(c).val + "|"
                End If
            Next
        Next
        ' Drops the trailing "|". With nothing ticked, p stays empty and an empty string is
        ' written.
        If p.Length > 1 Then p = Mid(p, 1, p.Length - 1)
        F.R.write("filter_" & _objName & "_vals", p)
    End Sub

    Private Sub _filterGet()
        Dim cnt As Integer = 0
        Dim col As String = ""

        ' Only an explicit "N" switches to exclude mode; any other stored value leaves the radio
        ' buttons as they are.
        If F.R.read("filter_" & _objName & "_inc") = "N" Then
            rbExc.Checked = True : rbInc.Checked = False
        End If
        _inc = rbInc.Checked

        ' A piece without ":" throws on index 1 and is skipped by the empty Catch, and so is the
        ' single empty piece from an empty saved string.
        For Each p As String In F.R.read("filter_" & _objName & "_vals").Split("|"c)
            Dim s1 As String
            Dim s2 As String
            Try
                s1 = p.Split(":"c)(0)
                s2 = p.Split(":"c)(1)
                For Each o() As _cDG_cbx In _vals
                    For c As Integer = 0 To o.Length - 1
                        If o(c).col = s1 And o(c).val = s2 Then
                            ' Remembers the column of the first restored tick, so the list opens
                            ' on it.
                            If col = "" Then col = o(c).col
                            o(c).sel = True
                            cnt += 1

                        End If
                    Next
                Next
            Catch ex As Exception
            End Try
        Next

        If col <> "" Then
            Dim idx As Integer = Array.IndexOf(_coln, col)
            If idx > -1 Then lbCols.SelectedIndex = idx
        Else
            ' With nothing restored, the second column in the list is selected.
            lbCols.SelectedIndex = 1
        End If

        ' If any pick was restored, the user may clear everything. Answering Yes clears the grid
        ' filter and all ticks, then reloads the state.
        If cnt > 0 Then
            If F.mb(F.fl("There are currently") & " " & cnt.ToString & " " & F.fl("filters set") + vbCrLf + vbCrLf + _
               F.fl("Do you want to clear current filters?"), MsgBoxStyle.YesNo, "Reset Filter(s)?") <> Windows.Forms.DialogResult.Yes Then Exit Sub
            _clearAll()
            _filterGet()
        End If

    End Sub

    Private Sub _addColVals(ByVal pIDX As Integer, ByVal pCol As String, ByVal pO() As Object)
        ' Starting from an empty array means a column with no values binds to an empty list rather
        ' than to Nothing.
        _vals(pIDX) = New _cDG_cbx() {}
        For c As Integer = 0 To pO.Length - 1
            ' The inner array grows one element per value. An empty pO leaves this slot an empty
            ' array.
            ReDim Preserve _vals(pIDX)(c)
            _vals(pIDX)(c) = New _cDG_cbx(pCol, CType(pO(c), String))
        Next
    End Sub

    Private Sub _fmtDG()
        dgV.ColumnHeadersVisible = False
        dgV.RowHeadersVisible = False
        dgV.AlternatingRowsDefaultCellStyle.BackColor = Color.GhostWhite

        dgV.AllowDrop = False
        dgV.AllowUserToAddRows = False
        dgV.AllowUserToDeleteRows = False
        dgV.AllowUserToOrderColumns = False
        dgV.AllowUserToResizeColumns = False
        dgV.AllowUserToResizeRows = False
        dgV.GridColor = Color.White

        dgV.ReadOnly = True

    End Sub


    Private Sub lbCols_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbCols.SelectedIndexChanged
        _selCol()
    End Sub

    Private Sub _selCol()
        Try
            ' Resetting to Nothing first forces the grid to rebuild its columns for the new array.
            dgV.DataSource = Nothing
            ' Binds the shared array itself, so ticking a cell writes into the same objects that
            ' _filterSave and btnFilter_Click read.
            dgV.DataSource = _vals(lbCols.SelectedIndex)

            ' If a column is missing, for example when no column is selected, the exception is
            ' swallowed by the empty Catch.
            dgV.Columns("col").Visible = False
            dgV.Columns("sel").Width = 30
            dgV.Columns("val").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            dgV.ClearSelection()

        Catch ex As Exception
        End Try

        ' If cbxAll was checked, this fires cbxAll_CheckedChanged, which unticks every row of the
        ' column just bound.
        cbxAll.Checked = False

    End Sub

    Private Sub dgv_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgV.CellClick
        ' As in _selCol, if cbxAll was checked, this first unticks every row. Only then is the
        ' clicked row toggled.
        cbxAll.Checked = False
        dgV.ClearSelection()
        ' A click on any cell of a row toggles that row's tick.
        dgV.Item("sel", e.RowIndex).Value = Not dgV.Item("sel", e.RowIndex).Value
    End Sub

    Private Sub cbxAll_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxAll.CheckedChanged
        For Each r As DataGridViewRow In dgV.Rows
            r.Cells("sel").Value = cbxAll.Checked
        Next
    End Sub

    Private Sub btnFilter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFilter.Click
        _filterSave()

        Dim p, oper As String
        Dim c As Integer
        Dim sel As Boolean
        Dim s() As String = {}

        ' Include mode joins the values of one column with =/OR. Exclude mode joins them with
        ' <>/AND.
        oper = IIf(_inc, "=", "<>")

        For Each o() As _cDG_cbx In _vals
            sel = False
            For c = 0 To o.Length - 1
                If o(c).sel Then
                    If Not sel Then
                        ' Adds one element to s for each column that has at least one tick.
                        ReDim Preserve s(s.Length)
                        sel = True
                    End If
                    ' Single quotes are doubled, so O'Neil becomes 'O''Neil'. In include mode, dep
                    ' values A and B build "dep='A'  OR dep='B'  OR ".
                    s(s.Length - 1) += o(c).col + oper + "'" + Replace(CStr(o(c).val), "'", "''") + "' " + IIf(_inc, " OR ", " AND ")

                End If
            Next
            If sel Then
                ' Cuts the trailing " OR " (4 chars) or " AND " (5 chars), leaving "dep='A'  OR
                ' dep='B' ".
                s(s.Length - 1) = Mid(s(s.Length - 1), 1, s(s.Length - 1).Length - IIf(_inc, 4, 5))

            End If
        Next


        p = ""
        For c = 0 To s.Length - 1
            ' Column groups are always joined with AND, for example "(dep='A'  OR dep='B' ) AND
            ' (shi='1' )". With no ticks, p stays "".
            p += "(" + s(c) + ")" + IIf(c < s.Length - 1, " AND ", "")
        Next

        _dg._filter(p)

        ' The finished expression is also written under the key filter_<name>_parms.
        F.R.write("filter_" & _objName & "_parms", p)

        Try
            ' This is a late-bound call on Object. A parent without _summary throws, and the
            ' exception is ignored.
            _parentObj._summary()
        Catch ex As Exception
        End Try

    End Sub

    Private Sub rbInc_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbInc.CheckedChanged, rbExc.CheckedChanged
        ' Both radio buttons share this handler, so _inc always follows rbInc.
        _inc = rbInc.Checked
    End Sub

    Private Sub btnClearAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClearAll.Click
        _clearAll()
    End Sub

    Private Sub _clearAll()
        _dg._filterClear(_objName)
        ' Unticks every value in every column, not just the one on screen. _selCol then rebinds
        ' the grid so the cleared state is shown.
        For Each o As _cDG_cbx() In _vals
            For Each c As _cDG_cbx In o
                c.sel = False
            Next
        Next
        _selCol()

        Try
            _parentObj._summary()
        Catch ex As Exception
        End Try


    End Sub

End Class
