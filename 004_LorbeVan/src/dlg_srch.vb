''' <summary>
''' Lists the users (only the administrator's department when F._adminDeptLimit) to pick one for
''' modify or delete; sorted through dlg_sort, filtered through dlg_filter. OK leaves the pick in _user.
''' </summary>
Public Class dlg_srch
    Public _user As _cDatUser = Nothing
    Private _colNames As String = "lnam^fnam^mnam^uid^tid^dep^shi^group1^group2"

    Public Sub _init()
        Text = F.fl("Select") & " " & F.fl("User")
        btnSort.Text = F.fl("Sort")
        btnFilter.Text = F.fl("Filter")
        btnSelect.Text = F.fl("Select") & "  "
        dg._formatGrid(_colNames, F.fl("Last Name") & "^" & F.fl("First Name") & "^" & F.fl("Middle Name") & "^" & F.fl("User ID") & "^" & F.fl("Test ID") & "^" & _
                       F.fl("Department") & "^" & F.fl("Shift") & "^" & F._prefGet("groupname", "g1") & "^" & F._prefGet("groupname", "g2"))
        For Each u As _cDatUser In F._users
            If u Is Nothing Then Continue For
            If F._adminDeptLimit AndAlso u.dep <> F._adminDept Then Continue For
            dg._add(u.lnam & "", u.fnam & "", u.mnam & "", u.uid & "", u.tid & "", u.dep & "", u.shi & "", u.group1 & "", u.group2 & "")
        Next
        dg._sort("lnam^fnam", dg._sortAsc)
        _footSet()
    End Sub

    Private Sub _footSet()
        Dim n As Integer = 0
        For Each r As DataGridViewRow In dg.dg.Rows
            If r.Visible Then n += 1
        Next
        dg._footSet(F.fl("Users") & ": " & n.ToString & " / " & dg.dg.Rows.Count.ToString)
    End Sub

    Private Sub btnSort_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSort.Click
        Dim d As New dlg_sort
        d._init(dg, _colNames.Split("^"c))
        If d.ShowDialog(Me) <> Windows.Forms.DialogResult.OK Then Exit Sub
        dg._sort(String.Join("^", d._colNames), IIf(d._order = "A", dg._sortAsc, dg._sortDsc))
    End Sub

    Private Sub btnFilter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFilter.Click
        Dim d As New dlg_filter
        d._loadIt(dg)
        d.ShowDialog(Me)
        _footSet()
    End Sub

    Private Sub btnSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelect.Click
        If dg.dg.CurrentCell Is Nothing Then Exit Sub
        _select(dg.dg.CurrentCell.RowIndex)
    End Sub

    Private Sub dg__cellDoubleClickAfter(ByVal pCol As Integer, ByVal pRow As Integer, ByVal pVal As Object) Handles dg._cellDoubleClickAfter
        _select(pRow)
    End Sub

    ''' <summary>
    ''' Answers OK with the user of grid row pRow.
    ''' </summary>
    Private Sub _select(ByVal pRow As Integer)
        If pRow < 0 OrElse Not dg.dg.Rows(pRow).Visible Then Exit Sub
        Dim uid As String = dg._getValue("uid", pRow)
        _user = Array.Find(F._users, Function(u) u IsNot Nothing AndAlso u.uid = uid)
        If _user Is Nothing Then Exit Sub
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
End Class
