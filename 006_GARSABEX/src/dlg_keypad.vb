''' <summary>
''' Collects a number typed on on-screen digit buttons and returns it through DialogResult. The
''' caller sets the caption and starting digits with _init before showing the dialog, then reads
''' lValue.Text after an OK result. The digit, back and clear buttons edit the label as plain text,
''' and only save reads it as a number, accepting 600 through 9999.
''' </summary>
Public Class dlg_keypad
    ''' <summary>
    ''' The starting value is kept as given, so digits pressed later are appended after it.
    ''' </summary>
    Public Sub _init(ByVal pTitle As String, ByVal pValue As String)
        lTitle.Text = pTitle
        lValue.Text = pValue
    End Sub

    Private Sub dlg_keypad_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        ' Val gives 0 for an empty label, so a blank entry fails this check. For example, "0600"
        ' reads as 600 and is accepted, while "599" is rejected.
        If Val(lValue.Text) < 600 Then
            MsgBox(lTitle.Text & " value must be greater than 600", MsgBoxStyle.OkOnly, "Invalid Value")
            Exit Sub
        End If
        If Val(lValue.Text) > 9999 Then
            MsgBox(lTitle.Text & " value must be less than 10,000", MsgBoxStyle.OkOnly, "Invalid Value")
            Exit Sub
        End If
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>
    ''' Each digit button appends to the end of the text with no length limit, so the range is
    ''' checked only on save.
    ''' </summary>
    Private Sub btn1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn1.Click
        lValue.Text &= "1"
    End Sub

    Private Sub btn2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn2.Click
        lValue.Text &= "2"
    End Sub

    Private Sub btn3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn3.Click
        lValue.Text &= "3"
    End Sub

    Private Sub btn4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn4.Click
        lValue.Text &= "4"
    End Sub

    Private Sub btn5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn5.Click
        lValue.Text &= "5"
    End Sub

    Private Sub btn6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn6.Click
        lValue.Text &= "6"
    End Sub

    Private Sub btn7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn7.Click
        lValue.Text &= "7"
    End Sub

    Private Sub btn8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn8.Click
        lValue.Text &= "8"
    End Sub

    Private Sub btn9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn9.Click
        lValue.Text &= "9"
    End Sub

    Private Sub btn0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn0.Click
        lValue.Text &= "0"
    End Sub

    Private Sub btnBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBack.Click
        Try
            ' On an empty label the length passed is -1 and Left raises an error. The empty Catch
            ' ignores it, so the label stays empty.
            lValue.Text = Strings.Left(lValue.Text, lValue.Text.Length - 1)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub btnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClear.Click
        lValue.Text = ""
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
End Class
