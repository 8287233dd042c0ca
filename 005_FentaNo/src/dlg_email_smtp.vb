' Sends a report's HTML as an email over SMTP. _init fills the server, sender and up to four
' recipient boxes from values stored under the email_ keys, and builds the body and subject from
' the report. _send checks the fields, adds the sender and recipients to the shared message, and
' sends it. After a successful send it stores or blanks the fields, depending on the Remember box,
' and closes the form. Enter moves focus from box to box; in the last recipient box it asks for
' confirmation and sends.
Imports System.Net.Mail

Public Class dlg_email_smtp
    Public _from As MailAddress
    Public _to As MailAddress
    ''' <summary>
    ''' Begun in _init with body and subject and finished in _send, so _init must run before any
    ''' send.
    ''' </summary>
    Public _mm As New MailMessage
    Public _rep As _cReport

    Private Sub dlg_email_smtp_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        _tbFocus(tbServ)
        Label1.Text = F.fl("Email Server")
        Label2.Text = F.fl("From")
        Label3.Text = F.fl("To")
        cbxRemember.Text = F.fl("Remember this Address")
        btnSend.Text = F.fl("Send Email")
    End Sub

    Public Sub _init(ByRef pRep As _cReport)
        Try
            _rep = pRep

            tbServ.Text = F.R.read("email_serv")
            tbFrom.Text = F.R.read("email_from")

            Dim _idx As Integer = 0
            ' Stored as "a@x, b@y"; splitting on commas and trimming gives one value per box, and
            ' values past the fourth are ignored.
            For Each _t As String In F.R.read("email_to").Split(","c)
                _idx += 1
                Select Case _idx
                    Case 1 : tbTo1.Text = _t.Trim
                    Case 2 : tbTo2.Text = _t.Trim
                    Case 3 : tbTo3.Text = _t.Trim
                    Case 4 : tbTo4.Text = _t.Trim
                End Select
            Next

            cbxRemember.Checked = F.R.check("email_save", "Y")
            _mm.IsBodyHtml = True
            _mm.Body = _rep._htmlGet()
            ' Example: the app name, an underscore, the current timestamp, a space, then the
            ' report name.
            _mm.Subject = F._appName & "_" & F.G.dtsDMYHMA(Now()) & " " & _rep._name
        Catch ex As Exception

        End Try
    End Sub

    Private Sub _send()
        Dim _msg As String = ""

        Try
            ' Only the first recipient box is required; the other three are optional.
            If tbServ.Text.Trim = "" Then _msg &= "Mail Server" & vbCrLf
            If tbFrom.Text.Trim = "" Then _msg &= "From Address" & vbCrLf
            If tbTo1.Text.Trim = "" Then _msg &= "To Address"
        Catch ex As Exception

        End Try

        If _msg <> "" Then
            F.mb(F.fl("The following are required:") & vbCrLf & vbCrLf & _msg, MsgBoxStyle.OkOnly, "Incomplete")
            Exit Sub
        End If

        Try
            ' The MailAddress constructor throws on a malformed address, and the message is shown
            ' before returning.
            _mm.From = New MailAddress(tbFrom.Text)
        Catch ex As Exception
            F.mb(F.fl("From Address") & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.OkOnly, "Error")
            Exit Sub
        End Try
        _mm.Sender = New MailAddress(tbFrom.Text)
        ' A failed send leaves the dialog open; cleared so a retry does not add the recipients twice.
        _mm.To.Clear()
        ' Entries that fail the validity check, including blank boxes, are skipped rather than
        ' reported.
        If F.G._emailIsValid(tbTo1.Text) Then _mm.To.Add(tbTo1.Text)
        If F.G._emailIsValid(tbTo2.Text) Then _mm.To.Add(tbTo2.Text)
        If F.G._emailIsValid(tbTo3.Text) Then _mm.To.Add(tbTo3.Text)
        If F.G._emailIsValid(tbTo4.Text) Then _mm.To.Add(tbTo4.Text)

        Dim _client As New SmtpClient
        Try
            _client.Host = tbServ.Text
            _client.Send(_mm)
        Catch ex As Exception
            ' An inner exception whose text mentions "resolved" is treated as a failed server-name
            ' lookup and gets a clearer message. Any other error shows the raw text. Exit Sub
            ' keeps the dialog open for a retry, and Finally still disposes the client.
            If ex.InnerException IsNot Nothing AndAlso ex.InnerException.ToString.Contains("resolved") Then
                F.mb(ex.Message & vbCrLf & vbCrLf & F.fl("Could not locate server") & " " & tbServ.Text, MsgBoxStyle.OkOnly, "Error")
            Else
                MsgBox(ex.Message)
            End If
            Exit Sub
        Finally
            _client.Dispose()
        End Try

        ' Reached only after a send succeeds, so a failed attempt never changes the stored values.
        Try
            If cbxRemember.Checked Then
                F.R.write("email_save", "Y")
                F.R.write("email_serv", tbServ.Text)
                F.R.write("email_from", tbFrom.Text)
                Dim _to As String = ""
                ' Example: "a@x", blank, "b@y", blank builds "a@x, b@y, ". The next step drops the
                ' trailing two characters, giving the comma list that _init splits.
                _to += IIf(F.G._emailIsValid(tbTo1.Text), tbTo1.Text & ", ", "")
                _to += IIf(F.G._emailIsValid(tbTo2.Text), tbTo2.Text & ", ", "")
                _to += IIf(F.G._emailIsValid(tbTo3.Text), tbTo3.Text & ", ", "")
                _to += IIf(F.G._emailIsValid(tbTo4.Text), tbTo4.Text & ", ", "")
                If _to <> "" Then _to = Mid(_to, 1, _to.Length - 2)
                F.R.write("email_to", _to)
            Else
                ' Unchecking clears every stored value, so the next _init opens with empty boxes.
                F.R.write("email_save", "N")
                F.R.write("email_serv", "")
                F.R.write("email_from", "")
                F.R.write("email_to", "")
            End If
        Catch ex As Exception

        End Try

        Me.Close()
    End Sub

    Private Sub btnSend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSend.Click
        _send()
    End Sub

    ''' <summary>
    ''' The hidden accept button takes Enter for the form; the fields' KeyUp handlers move to the next
    ''' field or offer to send, so it does nothing more.
    ''' </summary>
    Private Sub btnDefault_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDefault.Click
    End Sub

    Private Sub tbServ_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tbServ.KeyUp
        If e.KeyValue = Keys.Enter Then _tbFocus(tbFrom)
    End Sub

    Private Sub tbFrom_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tbFrom.KeyUp
        If e.KeyValue = Keys.Enter Then _tbFocus(tbTo1)
    End Sub

    Private Sub tbTo1_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tbTo1.KeyUp
        If e.KeyValue = Keys.Enter Then _tbFocus(tbTo2)
    End Sub

    Private Sub tbTo2_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tbTo2.KeyUp
        If e.KeyValue = Keys.Enter Then _tbFocus(tbTo3)
    End Sub

    Private Sub tbTo3_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tbTo3.KeyUp
        If e.KeyValue = Keys.Enter Then _tbFocus(tbTo4)
    End Sub

    Private Sub tbTo4_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tbTo4.KeyUp
        If e.KeyValue = Keys.Enter Then
            ' Only the last box sends on Enter, and only after the user answers Yes.
            If F.mb("Send Email?", MsgBoxStyle.YesNo, "Confirm Send") <> Windows.Forms.DialogResult.Yes Then Exit Sub
            _send()
        End If
    End Sub

    Private Sub _tbFocus(ByRef pTB As TextBox)
        pTB.Focus()
        ' Puts the caret at the end of the text, so typing appends to it.
        pTB.SelectionStart = pTB.Text.Length
    End Sub
End Class
