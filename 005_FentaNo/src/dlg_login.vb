''' <summary>
''' Login dialog that checks a typed ID and PIN and closes with DialogResult.OK on success. The
''' Login button and Enter in the PIN box go through _login1, which counts repeated failures and may
''' disable the ID, and then _login2, which finds the stored PIN, compares it and may force a PIN
''' change through _PINChange. The methods share state through fields on F (_mgrID, _mgrPIN,
''' _mgrPINRetry, _mgrPINDT, _pinDays) rather than through parameters. The PIN Change button runs
''' _login2 and then _PINChange, so the current PIN has to be valid first.
''' </summary>
Public Class dlg_login
    ''' <summary>
    ''' Set on the first Activated event so that focus is placed once, not each time the dialog is
    ''' activated again, such as after a message box closes.
    ''' </summary>
    Private _isLoaded As Boolean

    Private Sub dlg_login_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        If Me._isLoaded Then Return
        ' A remembered ID filled in by Load sends focus to the PIN box; otherwise focus goes to
        ' the ID box.
        If Me.tbID.Text = "" Then
            Me.tbID.Focus()
        Else
            Me.tbPIN.Focus()
        End If
        Me._isLoaded = True
    End Sub

    Private Sub dlg_login_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.btnDebug.Visible = F._appDebug
        Me.tbID.Text = F.R.read("id_last")
        Me.cbxIDRemember.Checked = F.R.check("id_remember", "Y")
        If Me.tbID.Text = "" Then
            Me.tbID.TabStop = True
            Me.tbPIN.TabStop = True
        Else
            Me.tbID.TabStop = True
            Me.tbPIN.TabStop = True
        End If
    End Sub

    Private Function _fmb(ByVal pPrompt As String, ByVal pMsgBoxStyle As MsgBoxStyle, ByVal pMsg As String) As MsgBoxResult
        Return MsgBox(pPrompt, pMsgBoxStyle, pMsg)
    End Function

    Private Function fl(ByVal pS As String) As String
        Return F.fl(pS)
    End Function

    Private Sub tbPIN_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tbPIN.KeyDown
        ' Enter logs in as the Login button does, so the dialog closes on success.
        If e.KeyValue = Keys.Enter Then Me.btnLogin.PerformClick()
    End Sub
    Private Sub btnLogin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLogin.Click
        ' Values are written only when the box is checked; leaving it unchecked writes nothing, so
        ' earlier id_remember and id_last values stay as they were.
        If Me.cbxIDRemember.Checked Then
            F.R.write("id_remember", "Y")
            F.R.write("id_last", Me.tbID.Text)
        End If
        ' _login1 has already shown its message on failure, so the dialog just stays open.
        If Not Me._login1() Then Exit Sub
        Me.DialogResult = DialogResult.OK
        Me.Close()

    End Sub
    Public Function _login1() As Boolean

        Try
            ' If the setting can't be read, the limit is 0, which turns off both counting and
            ' disabling.
            Try : F._pinRetryLimit = F._prefGet("pin", "retry") : Catch ex As Exception : F._pinRetryLimit = 0 : End Try
            If F._pinRetryLimit > 0 Then
                ' F._mgrID still holds the ID from the previous attempt, so the count rises only
                ' for repeated tries with the same ID and is not reset when the ID changes.
                If Me.tbID.Text = F._mgrID Then F._mgrPINRetry += 1
            End If

            If Not Me._login2() Then

                ' With a limit of 3, the failure that brings the count to 3 disables the ID; a
                ' successful _login2 resets the count to 0.
                If F._pinRetryLimit > 0 And F._mgrPINRetry >= F._pinRetryLimit Then

                    F._PINSave(Me.tbID.Text, "disabled", Now)
                    Me._fmb(Me.fl("Max login attempts") & F._pinRetryLimit.ToString & ") " & Me.fl("exceeded") & ControlChars.NewLine & ControlChars.NewLine & Me.fl("ID has been disabled") & "," & ControlChars.NewLine & Me.fl("Please contact system administrator"), MsgBoxStyle.OkOnly, Me.fl("Error"))

                Else
                    Me._loginFailMsg()
                End If
                Return False

            End If

        Catch ex As Exception
            ' Any exception is reported with the same generic failure message.
            Me._loginFailMsg()
            Return False
        End Try
        Return True
    End Function
    Public Function _login2() As Boolean

        Dim pin As String = ""
        F._mgrID = Me.tbID.Text
        F._mgrPIN = Me.tbPIN.Text
        ' A value of 0 or less turns off the expiry check below.
        Try : F._pinDays = F._prefGet("pin", "days") : Catch ex As Exception : F._pinDays = 365 : End Try
        ' Per-ID files matching "*_<ID>_P.t5t" in the app directory take precedence over the
        ' mgr_pin setting.
        Dim fAr As String() = IO.Directory.GetFiles(F._appDir, "*_" & F._mgrID & "_P.t5t")

        If fAr.Length > 0 Then

            ' fLast ends as the most recently written match; it stays empty only if no file is
            ' newer than the starting date.
            Dim fAge As Date = F.G.dtFirst, fLast As String = ""
            For Each fPath As String In fAr
                Dim fi As New IO.FileInfo(fPath)
                If fi.LastWriteTime > fAge Then
                    fAge = fi.LastWriteTime
                    fLast = fPath
                End If
            Next

            If fLast <> "" Then

                ' The file is tab-separated: field 1 holds the encoded PIN, and field 2 starts
                ' with a 12-character date stamp.
                Dim tLn As String = System.Text.Encoding.Default.GetString(IO.File.ReadAllBytes(fLast))
                Dim Ar As String() = tLn.Split(ControlChars.Tab)

                If Ar.Length > 1 Then
                    Try : pin = F.C.pin_dec(Ar(1)) : Catch ex As Exception : End Try
                    ' If there is no third field, the exception is swallowed and F._mgrPINDT keeps
                    ' its earlier value.
                    Try : F._mgrPINDT = F.G.dtsToDt(Mid(Ar(2), 1, 12)) : Catch ex As Exception : End Try
                End If
            End If

        Else

            pin = F.C.pin_dec(F._prefGet("mgr_pin", F._mgrID))
            Try : F._mgrPINDT = F.G.dtsToDt(F._prefGet("mgr_pindt", F._mgrID)) : Catch ex As Exception : End Try

        End If

        ' An empty pin means no stored PIN was found or it couldn't be decoded, so the ID itself
        ' is reported as invalid.
        If pin = "" Then F.mb(F.fl("User ID Invalid") & ControlChars.NewLine & ControlChars.NewLine & F._mgrID, MsgBoxStyle.OkOnly, "Error") : Return False

        Try
            If pin <> F._mgrPIN Then F.mb("PIN Invalid", MsgBoxStyle.OkOnly, "Error") : Return False
            ' F._mgrPINDT acts as an expiry date: _PINChange sets it to today plus _pinDays, and a
            ' date before today forces a change, as does the PIN 0000.
            If F._mgrPIN.ToLower = "0000" Or (F._pinDays > 0 And (F._mgrPINDT < Today)) Then
                If Not Me._PINChange Then Return False
            End If

            F._mgrName = F._prefGet("mgr_name", F._mgrID)
            F._mgrDept = F._prefGet("mgr_dept", F._mgrID)
            F._mgrPINRetry = 0
            ' The plain PIN is cleared once it is no longer needed.
            F._mgrPIN = ""
            Return True

        Catch ex As Exception
        End Try

        ' Reached only when an exception was raised inside the Try.
        Return False

    End Function
    Public Sub _loginFailMsg()
        Me._fmb(Me.fl("Invalid") & " " & Me.fl("Login"), MsgBoxStyle.OkOnly, Me.fl("Access Denied"))
    End Sub
    Private Sub btnPINChange_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPINChange.Click
        Try
            If Not Me._login2() Then Exit Sub
            ' If _login2 already forced a change, the change dialog opens a second time here.
            If Not Me._PINChange() Then Exit Sub
            Me.DialogResult = DialogResult.OK
            Me.Close()
        Catch ex As Exception
        End Try
    End Sub
    Public Function _PINChange() As Boolean
        Dim d As New dlg_pinChange
        If d.ShowDialog(Me) <> DialogResult.OK Then Me._loginFailMsg() : Return False
        ' With _pinDays of 90, the new PIN expires 90 days from today.
        F._mgrPINDT = Today.AddDays(F._pinDays)
        Try : F._pinLength = F._prefGet("pin", "length") : Catch ex As Exception : End Try
        F._PINSave(F._mgrID, d._pinNew1, F._mgrPINDT)
        Return True
    End Function
    Private Sub btnDebug_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDebug.Click

        ' Each mgr_pin entry overwrites the fields, so the last one in F._pref wins.
        For Each p As _cDatPref In F._pref
            If p.typ = "mgr_pin" Then
                Me.tbID.Text = p.nam
                Me.tbPIN.Text = F.C.pin_dec(p.val)
                Me.tbPIN.PasswordChar = ""
            End If
        Next

    End Sub
End Class
