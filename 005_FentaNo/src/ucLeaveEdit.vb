' A user control that hides a leave-editing panel until a manager logs in. _init reads _mgrID and
' shows only the login prompt when it is empty. A successful login dialog copies F._mgrID and
' reveals the person selector and edit panel. Selecting a person stores that user's values in _u
' and shows their name.
Option Explicit On
Option Strict On

Public Class ucLeaveEdit

    Public _mgrID As String = ""

    Public _u As _cDatUser

    Public Sub _init()
        If _mgrID <> "" Then
            '-- we are logged in
        Else
            _logOut()
        End If
    End Sub


    Private Sub btnLogin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLogin.Click
        Using dl As New dlg_login
            If dl.ShowDialog(Me) <> Windows.Forms.DialogResult.OK Then Exit Sub
        End Using
        ' Reached only when the dialog returned OK; the manager ID is read from F after the dialog
        ' closes.
        _mgrID = F._mgrID
        _login()
    End Sub

    Private Sub btnSelectPerson_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectPerson.Click
        Using sDialog As New dlg_select_person
            Dim uid As String = ""
            Dim u As _cDatUser

            If sDialog.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                '-- we want to handle it
                uid = ""
                ' If no user in F._users matches the chosen uid, uid stays empty and the method
                ' exits without touching the label.
                For Each u In F._users
                    If sDialog._uid = u.uid Then
                        uid = sDialog._uid
                        _u = New _cDatUser(u._getVals)
                        Exit For
                    End If
                Next

                If uid = "" Then Exit Sub

                lName.Text = _u.nam
            End If
        End Using
    End Sub

    Private Sub _logOut()
        ' Centres the label horizontally at 100 pixels from the top; with a width of 400 and a
        ' label width of 100, x is 150.
        lLogin.Location = New Point(CInt((Me.Width / 2) - (lLogin.Width / 2)), 100)
        lLogin.Visible = True
        btnLogin.Visible = True
        btnSelectPerson.Visible = False
        pEdit.Visible = False
    End Sub
    Private Sub _login()
        lLogin.Visible = False
        btnLogin.Visible = False
        btnSelectPerson.Visible = True
        pEdit.Visible = True
    End Sub
End Class
