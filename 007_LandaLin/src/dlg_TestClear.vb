''' <summary>
''' Asks which of two clear options to apply, stores the checkbox states in public flags for the
''' caller, and only closes with OK when at least one option is checked.
''' </summary>
Public Class dlg_TestClear

    Public _clearSL As Boolean = False
    Public _clearScreen As Boolean = False

    Private Sub btnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClear.Click
        _clearScreen = cbxScreen.Checked
        _clearSL = cbxSmartlog.Checked

        ' With both boxes unchecked the dialog stays open.
        If (Not _clearScreen And Not _clearSL) Then
            MsgBox("Check one or both options to continue", MsgBoxStyle.OkOnly, "Nothing checked")
            Exit Sub
        End If

        ' OK tells a ShowDialog caller that the flags hold a confirmed choice.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
End Class
