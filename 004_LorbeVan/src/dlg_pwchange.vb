''' <summary>
''' Dialog that gathers a current password and a new one typed twice, and closes with
''' DialogResult.OK only when every check in the click handler passes. The caller first passes the
''' user id and current password to _init, which also sets the tab order. After an OK result, the
''' public fields hold the trimmed values that were checked.
''' </summary>
Public Class dlg_pwchange

  Public _id As String
  Public _pwcur As String
  Public _pwnew1 As String
  Public _pwnew2 As String

  Public Sub _init(ByVal pID As String, ByVal pPwCur As String)

    tbPWCur.Text = pPwCur
    _id = pID

    ' When no current password is passed in, tabbing starts at the current-password box; otherwise
    ' that box comes last so typing starts at the new password.
    If tbPWCur.Text = "" Then
      tbPWCur.TabIndex = 1
      tbPWNew1.TabIndex = 2
      tbPWNew2.TabIndex = 3
    Else
      tbPWCur.TabIndex = 3
      tbPWNew1.TabIndex = 1
      tbPWNew2.TabIndex = 2
    End If

  End Sub

  Private Sub dlg_pwchange_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    Text = F.fl("Change") & " " & F.fl("Password")
    Label1.Text = F.fl("Current") & " " & F.fl("Password")
    Label2.Text = F.fl("New") & " " & F.fl("Password")
    Label3.Text = F.fl("Re-Enter") & " " & F.fl("New") & " " & F.fl("Password")
    btnChangePW.Text = F.fl("Change") & " " & F.fl("Password")
  End Sub


  Private Sub btnChangePW_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnChangePW.Click

    Dim errstr As String = ""

    ' Trimmed values are stored in the public fields, so the caller reads exactly the strings that
    ' were checked.
    _pwcur = tbPWCur.Text.Trim
    _pwnew1 = tbPWNew1.Text.Trim
    _pwnew2 = tbPWNew2.Text.Trim

    'check existing password valid
    If (Not F._pwCheck(_id, _pwcur)) Then
      ' Each early Exit Sub leaves the dialog open, so the later checks run only after F._pwCheck
      ' returns True.
      F._fmb(F.fl("Invalid") & " " & F.fl("Current") & " " & F.fl("Password"), MsgBoxStyle.OkOnly, F.fl("Error"))
      Exit Sub
    End If

    'new pw 1/2 match check
    If (Not (_pwnew1 = _pwnew2)) Then
      F._fmb(F.fl("Password Mismatch"), MsgBoxStyle.OkOnly, F.fl("Error"))
      Exit Sub
    End If

    'complexity check
    If (Not F._pwLengthCheck(_pwnew1)) Then
      ' Complexity failures are collected in errstr rather than stopping at the first one, so a
      ' single message lists all of them.
      errstr &= F.fl("Password length must be at least") & " " & F._prefGet("pw", "length") & " " & F.fl("alpha or numeric characters") & "." & vbCrLf
    End If
    If (Not F._pwAlphaCheck(_pwnew1)) Then
      errstr &= F.fl("At least one upper and one lower case character required") & vbCrLf
    End If
    If (Not F._pwNumericCheck(_pwnew1)) Then
      errstr &= F.fl("At least one numeric character required") & vbCrLf
    End If
    ' This compares the trimmed values, so a new password that differs from the old one only by
    ' surrounding spaces is rejected.
    If (_pwcur = _pwnew1) Then
      errstr &= F.fl("New password may not be same as old password")
    End If
    If (_pwnew1 = _id) Then
      errstr &= F.fl("New password may not be same as user id")
    End If
    If Not (errstr = "") Then
      F._fmb(F.fl("Invalid") & " " & F.fl("New") & " " & F.fl("Password") & vbCrLf & vbCrLf & F.fl("Error") & "..." & vbCrLf & errstr, MsgBoxStyle.OkOnly, "Error")
      Exit Sub
    End If

    'everything checks out so set return result and let form code change the password
    Me.DialogResult = Windows.Forms.DialogResult.OK
    ' Setting DialogResult to OK before closing is what tells the caller to go ahead with the
    ' change.
    Me.Close()

  End Sub

End Class
