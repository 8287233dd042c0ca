' Collects an SMTP server, a sender and up to four recipients, then mails a report's HTML as the
' message body. LoadSettings must run before the dialog is used: it keeps the report, fills the
' fields from the registry and sets the body and subject on the shared OutgoingMail. Sending runs
' through _send, from the button or from Enter in the last recipient box after a confirmation.
' Only a successful send saves or clears the remembered settings and closes the dialog. Enter in
' each earlier box moves focus to the next one.
Imports System.Net.Mail

Public Class dlg_email_smtp
    ''' <summary>
    ''' OutgoingMail is created once per dialog and reused by every send attempt, so _send clears
    ''' its To list before filling it.
    ''' </summary>
    Public _from As MailAddress, ToAddress As MailAddress, OutgoingMail As New MailMessage, Report As _cReport

    Private Sub dlg_email_smtp_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me._tbFocus(tbServ)

    End Sub

    Public Sub LoadSettings(ByRef pRep As _cReport)

        Me.Report = pRep

        tbServ.Text = MainForm.Registry.read("email_serv")
        tbFrom.Text = MainForm.Registry.read("email_from")

        ' Saved recipients are one comma-separated string. For example, "a@x, b@y" fills tbTo1 and
        ' tbTo2 with the trimmed parts, and any parts after the fourth are ignored.
        Dim i As Integer = 0, t As String = MainForm.Registry.read("email_to"), a As String
        For Each a In t.Split(","c)
            i += 1
            Select Case i
                Case 1 : Me.tbTo1.Text = a.Trim
                Case 2 : Me.tbTo2.Text = a.Trim
                Case 3 : Me.tbTo3.Text = a.Trim
                Case 4 : Me.tbTo4.Text = a.Trim
            End Select
        Next
        cbxRemember.Checked = MainForm.Registry.check("email_save", "Y")

        OutgoingMail.IsBodyHtml = True
        OutgoingMail.Body = Me.Report._htmlGet
        OutgoingMail.Subject = "LandaLin_" & MainForm.Globals.dtsYMDHHMS(Now) & " " & Me.Report._name

    End Sub

    Private Sub _send()
        ' Gathers every missing required field, so a single message lists them all.
        Dim s As String = ""
        If (tbServ.Text.Trim = "") Then s &= "Mail Server" & vbCrLf
        If (tbFrom.Text.Trim = "") Then s &= "From Address" & vbCrLf
        If (tbTo1.Text.Trim = "") Then s &= "To Address"

        If s <> "" Then
            MsgBox("The following are required:" & vbCrLf & vbCrLf & s, , "Incomplete")
            Return
        End If

        ' The MailAddress constructor throws on malformed text. The error is shown and the dialog
        ' stays open for correction.
        Try
            OutgoingMail.From = New MailAddress(tbFrom.Text)
        Catch ex As Exception
            MsgBox("From Address" & vbCrLf & vbCrLf & ex.Message)
            Return
        End Try
        OutgoingMail.Sender = New MailAddress(tbFrom.Text)
        OutgoingMail.To.Clear()
        ' Recipients that fail _emailIsValid are skipped without notice. Only tbTo1 being
        ' non-blank is checked earlier.
        If MainForm.Globals._emailIsValid(tbTo1.Text) Then OutgoingMail.To.Add(tbTo1.Text)
        If MainForm.Globals._emailIsValid(tbTo2.Text) Then OutgoingMail.To.Add(tbTo2.Text)
        If MainForm.Globals._emailIsValid(tbTo3.Text) Then OutgoingMail.To.Add(tbTo3.Text)
        If MainForm.Globals._emailIsValid(tbTo4.Text) Then OutgoingMail.To.Add(tbTo4.Text)

        Dim s1 As SmtpClient = New SmtpClient
        Try
            s1.Host = tbServ.Text
            s1.Send(OutgoingMail)
        Catch ex As Exception
            ' A name-resolution failure is recognised by the word "resolved" in the inner
            ' exception text. In that case the server name is added to the message.
            If ex.InnerException IsNot Nothing AndAlso ex.InnerException.ToString.Contains("resolved") Then
                MsgBox(ex.Message & vbCrLf & vbCrLf & "Could not locate server " & tbServ.Text)
            Else
                MsgBox(ex.Message)
            End If
            ' Returning here skips saving settings and closing, so the user can retry. The Finally
            ' block still disposes the client.
            Return
        Finally
            s1.Dispose()
        End Try

        If cbxRemember.Checked Then
            MainForm.Registry.write("email_save", "Y")
            MainForm.Registry.write("email_serv", tbServ.Text)
            MainForm.Registry.write("email_from", tbFrom.Text)

            ' Joins the valid recipients with ", " and then cuts the trailing separator. For
            ' example, two valid entries give "a@x, b@y", the same format LoadSettings splits.
            Dim s2 As String = ""
            s2 += IIf(MainForm.Globals._emailIsValid(tbTo1.Text), tbTo1.Text & ", ", "")
            s2 += IIf(MainForm.Globals._emailIsValid(tbTo2.Text), tbTo2.Text & ", ", "")
            s2 += IIf(MainForm.Globals._emailIsValid(tbTo3.Text), tbTo3.Text & ", ", "")
            s2 += IIf(MainForm.Globals._emailIsValid(tbTo4.Text), tbTo4.Text & ", ", "")
            If s2 <> "" Then s2 = Mid(s2, 1, s2.Length - 2)
            MainForm.Registry.write("email_to", s2)
        Else
            ' Unchecking Remember wipes the stored server, sender and recipients.
            MainForm.Registry.write("email_save", "N")
            MainForm.Registry.write("email_serv", "")
            MainForm.Registry.write("email_from", "")
            MainForm.Registry.write("email_to", "")
        End If

        Me.Close()
    End Sub

    Private Sub btnSend_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSend.Click
        _send()
    End Sub

    Private Sub tbServ_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tbServ.KeyUp
        If e.KeyValue = Keys.Return Then
            Me._tbFocus(tbFrom)
        End If
    End Sub

    Private Sub tbFrom_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tbFrom.KeyUp
        If e.KeyValue = Keys.Return Then
            Me._tbFocus(tbTo1)
        End If
    End Sub

    Private Sub tbTo1_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tbTo1.KeyUp
        If e.KeyValue = Keys.Return Then
            Me._tbFocus(tbTo2)
        End If
    End Sub

    Private Sub tbTo2_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tbTo2.KeyUp
        If e.KeyValue = Keys.Return Then
            Me._tbFocus(tbTo3)
        End If
    End Sub

    Private Sub tbTo3_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tbTo3.KeyUp
        If e.KeyValue = Keys.Return Then
            Me._tbFocus(tbTo4)
        End If
    End Sub

    Private Sub tbTo4_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tbTo4.KeyUp
        If e.KeyValue = Keys.Return Then
            ' Enter in the last box sends only after a Yes confirmation.
            If MsgBox("Send Email?", MsgBoxStyle.YesNo, "Confirm Send") <> MsgBoxResult.Yes Then Return
            _send()
        End If
    End Sub

    Private Sub _tbFocus(ByRef pTB As TextBox)
        pTB.Focus()
        ' Puts the caret after any existing text, so typing appends to it.
        pTB.SelectionStart = pTB.Text.Length
    End Sub

End Class
