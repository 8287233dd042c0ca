''' <summary>
''' Lists the items checked in MainForm.SmartlogList and keeps at most one of them checked.
''' ItemCheck records the clicked index, and MouseUp then rewrites every check state to match it.
''' The Read button closes the dialog with OK so the caller can read SelectedItem.
''' </summary>
Public Class dlg_select_sl
    Public SelectedItem As String = ""
    Public _idx As Integer = -1
    Public _checking As Boolean = False
    Public Sub CopyCheckedItems()
        For Each sl In MainForm.SmartlogList.CheckedItems
            lbSL.Items.Add(sl)
        Next
    End Sub

    Private Sub lbSL_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles lbSL.ItemCheck
        ' MouseUp sets _checking while it rewrites the check states, so those changes in code do
        ' not replace the index the user clicked.
        If _checking Then Exit Sub
        _idx = e.Index
        SelectedItem = lbSL.Items(_idx)
    End Sub

    Private Sub lbSL_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lbSL.MouseUp
        _checking = True
        lbSL.ClearSelected()
        For i As Integer = 0 To lbSL.Items.Count - 1
            lbSL.SetItemCheckState(i, IIf(i = _idx, CheckState.Checked, CheckState.Unchecked))
        Next
        _checking = False
    End Sub


    Private Sub btnRead_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRead.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK ' read Smartlog
        Me.Close()
    End Sub
End Class
