''' <summary>
''' Confirm-change dialog offering Save, Cancel or Return to Edit. The caller reads _rv after it
''' closes; closing by any other means leaves _rv at _return.
''' </summary>
Public Class dlg_ce

    Public _rv As rvtyp = rvtyp._return
    Public Enum rvtyp
        _cancel = 1
        _save = 2
        _return = 3
    End Enum

    Public Sub _init(ByVal pMsg As String)
        lMsg.Text = pMsg.Trim(ControlChars.Cr).Trim(ControlChars.Cr)
        ' Height adds 10 per carriage-return-separated line, e.g. "a" CR "b" gives 120. Trailing
        ' CRs are trimmed from the label but still counted here.
        Me.Height = 100 + (pMsg.Split(ControlChars.Cr).Length * 10)
    End Sub
    Private Sub btnReturn_Click(sender As System.Object, e As System.EventArgs) Handles btnReturn.Click
        _rv = rvtyp._return
        Close()
    End Sub

    Private Sub btnCancel_Click(sender As System.Object, e As System.EventArgs) Handles btnCancel.Click
        _rv = rvtyp._cancel
        Close()
    End Sub

    Private Sub btnSave_Click(sender As System.Object, e As System.EventArgs) Handles btnSave.Click
        _rv = rvtyp._save
        Close()

    End Sub

    Private Sub dlg_ce_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        Text = F.fl("Confirm") & " " & F.fl("Change")
        btnCancel.Text = F.fl("Cancel")
        btnSave.Text = F.fl("Save")
        btnReturn.Text = F.fl("Return to Edit")
    End Sub
End Class
