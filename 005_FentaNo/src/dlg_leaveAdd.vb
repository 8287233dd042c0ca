''' <summary>
''' Asks dlg_leaveEdit for one leave range: _dtS first day, _dtE last day and _typ the leave type.
''' </summary>
Public Class dlg_leaveAdd

    Public _dtS As Date
    Public _dtE As Date
    Public _typ As String = ""

    Private Sub dlg_leaveAdd_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = F.fl("Add") & " " & F.fl("Leave Time")
        Label1.Text = F.fl("Begin Date")
        Label2.Text = F.fl("End Date")
        Label3.Text = F.fl("Leave Type")
        btnSave.Text = F.fl("Save")
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        If tbTyp.Text.Trim = "" Then
            F.mb(F.fl("Leave Type") & " " & F.fl("Invalid"), MsgBoxStyle.OkOnly, "Error")
            Exit Sub
        End If
        _dtS = cbDTB.Value.Date
        _dtE = cbDTE.Value.Date
        _typ = tbTyp.Text.Trim
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

End Class
