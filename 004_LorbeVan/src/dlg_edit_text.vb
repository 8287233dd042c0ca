''' <summary>
''' Text entry dialog: _init sets the title and kind of edit, and Save validates the text by that
''' kind, storing it in _txt and returning DialogResult.OK on success.
''' </summary>
Public Class dlg_edit_text
    Inherits System.Windows.Forms.Form
    Public Enum editType
        dept = 1
        shift = 2
        g1 = 3
        g2 = 4
        other = 5
    End Enum
    Public Sub _init(ByVal pTitle As String, ByVal pTyp As editType)
        eTyp = pTyp
        Text = pTitle
        btnSave.Text = F.fl("Save")
    End Sub
    Public _txt As String = ""
    Public eTyp As editType
    Private Sub dlg_edit_text_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        tbTxt.Focus()
    End Sub

    Private Sub btnSave_Click(sender As System.Object, e As System.EventArgs) Handles btnSave.Click
        ' Dept, shift, g1 and g2 values must pass isAlphaNumDS, while other uses isTextValid. On
        ' failure the dialog stays open and _txt is left unchanged.
        Select Case eTyp
            Case editType.g1, editType.g2, editType.shift, editType.dept
                If Not F.G.isAlphaNumDS(tbTxt.Text) Then
                    F._fmb(F.fl("Invalid") & " " & F.fl("Value"), MsgBoxStyle.OkOnly, F.fl("Error"))
                    Exit Sub
                End If
            Case Else
                If Not F.G.isTextValid(tbTxt.Text) Then
                    F._fmb(F.fl("Invalid") & " " & F.fl("Value"), MsgBoxStyle.OkOnly, F.fl("Error"))
                    Exit Sub
                End If
        End Select

        _txt = tbTxt.Text
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Close()
    End Sub
End Class
