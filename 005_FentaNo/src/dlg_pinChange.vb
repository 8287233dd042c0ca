''' <summary>
''' Asks for a new PIN twice and checks it. On load, the labels are set to translated text. On
''' click, the trimmed entries go into _pinNew1 and _pinNew2. If they differ, the dialog stops at
''' once. Otherwise every rule that fails adds its message to mStr, so the user sees all the
''' problems together. Any failure clears both boxes and keeps the dialog open. On success, it
''' closes with OK.
''' </summary>
Public Class dlg_pinChange
    Inherits System.Windows.Forms.Form

    Public _pinNew1 As String
    Public _pinNew2 As String

    Private Sub dlg_PINchange_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.Text = F.fl("Change") & " " & F.fl("PIN")
        Label2.Text = F.fl("New") & " " & F.fl("PIN")
        Label3.Text = F.fl("Re-Enter") & " " & F.fl("New") & " " & F.fl("PIN")
        btnPINChange.Text = F.fl("Change") & " " & F.fl("PIN")

    End Sub

    Private Sub btnChangePIN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPINChange.Click

        Dim mStr As String = ""

        _pinNew1 = tbPINNew1.Text.Trim
        _pinNew2 = tbPINNew2.Text.Trim

        ' A mismatch is reported alone, and the later rules do not run.
        If (_pinNew1 <> _pinNew2) Then
            F.mb("PIN Mismatch", MsgBoxStyle.OkOnly, "Error") : Exit Sub
        End If
        If (_pinNew1.Length < F._pinLength) Then
            mStr = mStr & F.fl("PIN length must be at least") & " " & F._pinLength.ToString & " " & F.fl("alpha or numeric characters") & "." & vbCrLf
        End If
        ' The \z anchor rejects a trailing newline. The pattern accepts one or more ASCII digits
        ' of any length; length is checked by the rule above.
        If (Not (System.Text.RegularExpressions.Regex.IsMatch(_pinNew1, "^[0-9]+\z"))) Then
            mStr = mStr & F.fl("PIN must be four numeric digits") & vbCrLf
        End If
        ' The new PIN is compared with F._mgrPIN and, below, with F._mgrID.
        If (F._mgrPIN = _pinNew1) Then
            mStr = mStr & F.fl("New PIN may not be same as old PIN") & vbCrLf
        End If
        If (_pinNew1 = F._mgrID) Then
            mStr = mStr & F.fl("New PIN may not be same as Login ID") & vbCrLf
        End If
        If (_pinNew1.ToLower = "0000") Then
            mStr = mStr & F.fl("New PIN may not be 0000") & vbCrLf
        End If
        If (_pinNew1.ToLower = "9999") Then
            mStr = mStr & F.fl("New PIN may not be 9999") & vbCrLf
        End If
        If (mStr <> "") Then
            tbPINNew1.Text = "" : tbPINNew2.Text = ""
            tbPINNew1.Focus()
            F.mb(F.fl("Invalid New PIN") & vbCrLf & vbCrLf & F.fl("Error") & "..." & vbCrLf & mStr, MsgBoxStyle.OkOnly, "Error") : Exit Sub
        End If
        ' Every rule passed, so the caller can read _pinNew1.
        Me.DialogResult = Windows.Forms.DialogResult.OK : Me.Close()

    End Sub

End Class
