''' <summary>
''' Displays a minimum and maximum ID, preset by _init, and closes with OK when Continue is clicked.
''' </summary>
Public Class dlg_minmaxid

    Public Sub _init(ByVal pIDMin As String, ByVal pIDMax As String)
        tbIDMin.Text = pIDMin
        tbIDMax.Text = pIDMax
    End Sub

    Private Sub btnContinue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnContinue.Click
        ' A ShowDialog caller receives this OK result once the form closes.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
End Class
