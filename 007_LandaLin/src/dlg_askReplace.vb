''' <summary>
''' _init puts pNum into the label text where the NNN placeholder appears, so it must run before the
''' dialog is shown, and a second call has no effect. Each button stores append or replace in
''' _result and closes the dialog; otherwise _result stays _nothing.
''' </summary>
Public Class dlg_askReplace
    Enum _resultVal
        _nothing
        _append
        _replace
    End Enum
    Public _result As _resultVal = _resultVal._nothing

    Public Sub _init(ByVal pNum As Integer)
        lMsg.Text = lMsg.Text.Replace("NNN", pNum.ToString)
    End Sub

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        _result = _resultVal._append
        Me.Close()
    End Sub

    Private Sub btnReplace_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReplace.Click
        _result = _resultVal._replace
        Me.Close()
    End Sub
End Class
