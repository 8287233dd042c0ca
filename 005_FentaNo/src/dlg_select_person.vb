''' <summary>
''' Lists the users of F._users for ucLeaveEdit; OK answers the chosen user's ID in _uid.
''' </summary>
Public Class dlg_select_person

    Public _uid As String = ""

    Private Sub dlg_select_person_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = F.fl("Select Person")
        btnSelect.Text = F.fl("Select")
        For Each u As _cDatUser In F._users
            lbUsers.Items.Add(u.nam & " (" & u.uid & ")")
        Next
    End Sub

    Private Sub btnSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelect.Click, lbUsers.DoubleClick
        If lbUsers.SelectedIndex < 0 Then Exit Sub
        _uid = F._users(lbUsers.SelectedIndex).uid
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

End Class
