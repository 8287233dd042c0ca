''' <summary>
''' Asks for a new leave type name, validates it and hands it back through _leaveName, closing with
''' OK only when every check passes. _init must be called first; otherwise _leaves is Nothing and
''' the duplicate loop throws. The name is trimmed, must be at least two characters long, may
''' contain only letters, digits, space, comma, slash, period and hyphen, and must differ, ignoring
''' case, from every entry in _leaves.
''' </summary>
Public Class dlg_leave_new


    Public _leaveName As String = ""
    Private _leaves As String()

    Public Sub _init(ByVal pLeaves As String())
        _leaves = pLeaves
        Array.Sort(_leaves)
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub dlg_leave_new_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = F.fl("New") & " " & F.fl("Leave Type")
        Label2.Text = F.fl("Leave Type")
        btnSave.Text = F.fl("Continue")
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Dim c As String
        ' Trimming first means " a " counts as length 1 and is rejected.
        Dim s As String = tbLTName.Text.Trim
        If s.Length < 2 Then
            F._fmb(F.fl("Leave Type") & " " & F.fl("length must be") & " >= 2", MsgBoxStyle.OkOnly, F.fl("Error"))
            Exit Sub
        End If

        For x As Integer = 0 To s.Length - 1
            c = s.Chars(x)
            ' The empty Case branches accept these punctuation marks, and upper-casing lets
            ' lower-case letters match the list, so "sick-2" passes.
            Select Case c.ToString.ToUpper
                Case " "
                Case ","
                Case "/"
                Case "."
                Case "-"
                Case Else
                    If Not "ABCDEFGHIJKLMNOPQRSTUVWXYZ1234567890".Contains(c.ToString.ToUpper) Then
                        F._fmb(F.fl("New") & " " & F.fl("Leave Type") & " is invalid", MsgBoxStyle.OkOnly, F.fl("Error"))
                        Exit Sub
                    End If
            End Select
        Next
        For Each leave As String In _leaves
            ' Comparison ignores case, so "sick" is refused when "Sick" already exists.
            If leave.ToLower = s.ToLower Then
                F._fmb(F.fl("Duplicate") & " " & F.fl("Leave Type"), MsgBoxStyle.OkOnly, F.fl("Error"))
                Exit Sub
            End If
        Next
        _leaveName = tbLTName.Text.Trim
        DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

End Class
