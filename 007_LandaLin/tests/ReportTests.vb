Imports Xunit
Imports LandaLin

''' <summary>The report dialog (Save As, Copy) and the email dialog, with the local SMTP receiver.</summary>
Public Class ReportTests

    ''' <summary>Answers a folder dialog with OK (keeping the folder it opened on) and closes message boxes.</summary>
    Private Shared Function _okFolder(ByVal w As Form) As Boolean
        If w.GetType.Name = "MessageBoxForm" Then Return False
        w.DialogResult = DialogResult.OK
        Return True
    End Function

    <Fact>
    Public Sub SystemReportSavesTxtFixedXlsHtmlAndCopies()
        Ui.Run(Sub()
                   Dim dir As String = IO.Path.Combine(Ui.Temp, "rpt")
                   IO.Directory.CreateDirectory(dir)
                   MainForm.Registry.write("dir_rpt_System Scan", dir)
                   Dim f As MainForm = Ui.Start()
                   Ui.Click(f.btnSysCK)
                   Dim d As dlg_report = Nothing
                   Ui.Answer = Function(w)
                                   If TypeOf w Is dlg_report Then d = w
                                   Return False
                               End Function
                   f.SysCheckPanelView.ReportButton.PerformClick()
                   Assert.Equal("System Scan", d.Text)

                   Ui.Answer = AddressOf _okFolder
                   Dim saved = Function(b As ToolStripItem, ext As String)
                                   For Each old As String In IO.Directory.GetFiles(dir) : IO.File.Delete(old) : Next
                                   b.PerformClick()
                                   Return IO.File.ReadAllText(IO.Directory.GetFiles(dir, "System_Scan_*" & ext).Single)
                               End Function
                   Assert.Contains("Registry Test" & vbTab & "Status" & vbTab & "Write - PASS, Read - PASS", saved(d.btnTxt, ".txt"))
                   Dim fixedText As String = saved(d.btnFixed, ".txt")
                   Assert.Contains("Registry Test", fixedText)
                   Assert.DoesNotContain(vbTab, fixedText)
                   Assert.Contains("Registry Test" & vbTab, saved(d.btnExcel, ".xls"))
                   Assert.Contains("Write - PASS, Read - PASS", saved(d.btnHTML, ".html"))
                   Assert.Equal(4, Ui.Seen.Where(Function(t) t = "Save as Complete").Count)

                   d.btnClipTxt.PerformClick()
                   Assert.Contains("Registry Test" & vbTab & "Status", Clipboard.GetText)
                   d.btnClipHTML.PerformClick()
                   Assert.Contains("Write - PASS, Read - PASS", Clipboard.GetText)
                   Assert.Equal("Copy Complete", Ui.Seen.Last)

                   ' A cancelled folder dialog writes nothing and says so.
                   Ui.Answer = Nothing
                   For Each old As String In IO.Directory.GetFiles(dir) : IO.File.Delete(old) : Next
                   d.btnTxt.PerformClick()
                   Assert.Empty(IO.Directory.GetFiles(dir))
                   Assert.Equal("Save as Canceled", Ui.Seen.Last)
               End Sub)
    End Sub

    <Fact>
    Public Sub LogReportSavesAsFile()
        Ui.Run(Sub()
                   Dim dir As String = IO.Path.Combine(Ui.Temp, "rptlog" & Guid.NewGuid.ToString("N"))
                   IO.Directory.CreateDirectory(dir)
                   Dim f As MainForm = Ui.Start()
                   f._logIt("Start ID Download")
                   Ui.Answer = Function(w)
                                   If TypeOf w Is dlg_report Then
                                       ' The folder dialog opens on the folder kept for the report's name.
                                       MainForm.Registry.write("dir_rpt_" & w.Text, dir)
                                       w.BeginInvoke(Sub()
                                                         DirectCast(w, dlg_report).btnTxt.PerformClick()
                                                         w.Close()
                                                     End Sub)
                                       Return True
                                   End If
                                   Return _okFolder(w)
                               End Function
                   f.logMain.btnReport.PerformClick()
                   Assert.Contains("Save as Complete", Ui.Seen)
                   Assert.Contains("Start ID Download", IO.File.ReadAllText(IO.Directory.GetFiles(dir, "*.txt").Single))
               End Sub)
    End Sub

    <Fact>
    Public Sub EmailSendsTheReportThroughTheLocalReceiverAndSavesSettings()
        Dim box As String = IO.Path.Combine(Ui.Temp, "mail-" & Guid.NewGuid().ToString("N"))
        Dim host As String = ""
        Dim smtp As Process = Nothing
        ' A loopback address of its own on port 25, so another part's receiver cannot collide.
        For i As Integer = 0 To 20
            host = "127.0.7." & New Random().Next(2, 250)
            Try
                Dim probe As New Net.Sockets.TcpListener(Net.IPAddress.Parse(host), 25)
                probe.Start() : probe.Stop()
                Exit For
            Catch ex As Net.Sockets.SocketException
            End Try
        Next
        ' stubs/smtp_receiver.py: aiosmtpd taking the long lines of Mono's HTML mail body.
        Dim receiver As String = IO.Path.Combine(IO.Path.GetDirectoryName(GetType(ReportTests).Assembly.Location), "smtp_receiver.py")
        smtp = Process.Start(New ProcessStartInfo("/usr/bin/python3", receiver & " -n -l " & host & ":25 -c aiosmtpd.handlers.Mailbox " & box) With {.UseShellExecute = False})
        Try
            Dim up As Boolean = False
            For i As Integer = 0 To 50
                Try
                    Using c As New Net.Sockets.TcpClient(host, 25)
                    End Using
                    up = True : Exit For
                Catch ex As Net.Sockets.SocketException
                    Threading.Thread.Sleep(100)
                End Try
            Next
            Assert.True(up, "SMTP receiver did not start")
            Ui.Run(Sub()
                       Dim f As MainForm = Ui.Start()
                       Dim rpt As New _cReport("Port Scan", f._pnlScanP.ResultGrid.dg)
                       Dim m As New dlg_email_smtp
                       m.LoadSettings(rpt)
                       m.tbServ.Text = host
                       m.tbFrom.Text = "service@example.com"
                       m.tbTo1.Text = "a@example.com"
                       m.tbTo2.Text = "not an address"
                       m.tbTo3.Text = "b@example.com"
                       m.cbxRemember.Checked = True
                       m.btnSend.PerformClick()
                       Assert.Empty(Ui.Seen)
                       Dim sent As String = IO.File.ReadAllText(IO.Directory.GetFiles(IO.Path.Combine(box, "new")).Single)
                       Assert.Matches("(?m)^To: a@example.com, b@example.com\r?$", sent)
                       Assert.Matches("(?m)^Subject: LandaLin_\d{14} Port Scan\r?$", sent)
                       Assert.Equal("a@example.com, b@example.com", MainForm.Registry.read("email_to"))

                       Dim m2 As New dlg_email_smtp
                       m2.LoadSettings(rpt)
                       Assert.Equal({host, "service@example.com", "a@example.com", "b@example.com", ""}, {m2.tbServ.Text, m2.tbFrom.Text, m2.tbTo1.Text, m2.tbTo2.Text, m2.tbTo3.Text})
                       ' Only invalid addresses: nothing is sent, the error is shown, the settings stay.
                       m2.tbTo1.Text = "nobody" : m2.tbTo2.Text = ""
                       m2.btnSend.PerformClick()
                       Assert.Single(Ui.Seen)
                       Assert.Single(IO.Directory.GetFiles(IO.Path.Combine(box, "new")))
                       Assert.Equal("a@example.com, b@example.com", MainForm.Registry.read("email_to"))
                   End Sub)
        Finally
            smtp.Kill()
            smtp.WaitForExit(5000)
        End Try
    End Sub
End Class
