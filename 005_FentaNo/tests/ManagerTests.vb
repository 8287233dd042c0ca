Imports System.IO
Imports System.Text.RegularExpressions
Imports Xunit
Imports FentaNo

''' <summary>The manager jobs: login, PIN change, leave edit, reports and email.</summary>
Public Class ManagerTests
    Private Shared R As New _cREGISTRY
    Private Shared C As New _cCRYPT4("")

    ''' <summary>Adds leave_edit Y, the PIN rules and managers M01 (PIN 1357) and M02 (PIN 0000) to the preferences.</summary>
    Private Shared Sub MgrPref(Optional ByVal pPinDT As String = Nothing)
        If pPinDT Is Nothing Then pPinDT = Today.AddDays(30).ToString("yyMMdd") & "235959"
        For Each p In Directory.GetFiles(Fx.AppDir(), "T5RS_*.t5t") : File.Delete(p) : Next
        File.AppendAllText(Fx.AppDir() & "NORTAREL_RS_PREF", String.Join(vbCrLf, {
            "leave_edit	Y	", "pin	days	90", "pin	retry	3", "pin	length	4",
            "mgr_pin	M01	" & C.pin_enc("1357"), "mgr_pindt	M01	" & pPinDT, "mgr_name	M01	Mary Manager",
            "mgr_pin	M02	" & C.pin_enc("0000"), "mgr_pindt	M02	" & pPinDT}) & vbCrLf, Text.Encoding.Default)
    End Sub
    ''' <summary>The open Dlg calls, innermost last; only the innermost answers new dialogs.</summary>
    Private Shared ReadOnly _dlgs As New List(Of Object)
    ''' <summary>
    ''' Runs pOpen; each modal dialog it opens goes to pOn (message boxes are answered by their button
    ''' pAnswer, else their first, their text kept in Fx.Msgs). Calls nest: a dialog opened while pOn
    ''' runs goes to the Dlg that pOn called. A failure inside pOn is thrown here, after the dialog is closed.
    ''' </summary>
    Private Shared Sub Dlg(ByVal pOpen As Action, Optional ByVal pOn As Action(Of Form) = Nothing, Optional ByVal pAnswer As String = "OK")
        Dim me_ As New Object, err As Exception = Nothing
        Dim seen As New HashSet(Of Form)(Application.OpenForms.Cast(Of Form))
        Dim tm As New Windows.Forms.Timer With {.Interval = 50}
        AddHandler tm.Tick, Sub()
            If _dlgs.Last IsNot me_ Then Exit Sub
            For Each f As Form In Application.OpenForms.Cast(Of Form).ToArray
                If Not f.Modal OrElse seen.Contains(f) Then Continue For
                seen.Add(f)
                If f.GetType.Name.Contains("MessageBox") Then
                    Fx.Msgs.Add(CStr(f.GetType.GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f)))
                    Dim bs() As Button = f.Controls.OfType(Of Button).ToArray
                    Dim ok As Button = If(bs.FirstOrDefault(Function(b) b.Text.Replace("&", "") = pAnswer), bs.First)
                    ok.PerformClick()
                Else
                    Try
                        If err Is Nothing Then pOn(f)
                    Catch ex As Exception
                        err = ex
                    End Try
                    If Not f.IsDisposed AndAlso f.Visible Then f.Close()
                End If
            Next
        End Sub
        _dlgs.Add(me_) : tm.Start()
        Try
            pOpen()
        Finally
            tm.Stop() : tm.Dispose() : _dlgs.Remove(me_)
        End Try
        If err IsNot Nothing Then Throw New Exception(err.Message, err)
    End Sub
    ''' <summary>Opens User Detail for pName from the ESD Status page.</summary>
    Private Shared Sub Detail(ByVal f As F, ByVal pName As String, ByVal pOn As Action(Of dlg_hist))
        Dim row As Integer = f.p1.dg.dg.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells("nam").Value) = pName).Index
        Fx.Click(f, "btnP1_Click")
        Dlg(Sub() Fx.ClickCell(f.p1.dg.dg, "nam", row), Sub(x) pOn(CType(x, dlg_hist)))
    End Sub
    ''' <summary>From User Detail: Leave Time, then login as M01; the leave edit dialog goes to pOn.</summary>
    Private Shared Sub EditLeave(ByVal h As dlg_hist, ByVal pOn As Action(Of dlg_leaveEdit))
        Fx.Click(h.btnP2)
        Dlg(Sub() Fx.Click(h, "btnLogin_Click"), Sub(d)
            If TypeOf d Is dlg_login Then LogIn(CType(d, dlg_login), "M01", "1357") Else pOn(CType(d, dlg_leaveEdit))
        End Sub)
    End Sub
    ''' <summary>Add Date(s) in the leave edit dialog: pFrom to pTo of type pTyp.</summary>
    Private Shared Sub AddLeave(ByVal e As dlg_leaveEdit, ByVal pFrom As Date, ByVal pTo As Date, ByVal pTyp As String)
        Dlg(Sub() Fx.Click(e, "btnAdd_Click"), Sub(x)
            Dim a As dlg_leaveAdd = CType(x, dlg_leaveAdd)
            a.cbDTB.Value = pFrom : a.cbDTE.Value = pTo : a.tbTyp.Text = pTyp
            Fx.Click(a, "btnSave_Click")
        End Sub)
    End Sub
    ''' <summary>Fills a login dialog and clicks pButton; other dialogs go to pOn.</summary>
    Private Shared Sub LogIn(ByVal d As dlg_login, ByVal pID As String, ByVal pPIN As String, Optional ByVal pOn As Action(Of Form) = Nothing, Optional ByVal pButton As String = "btnLogin_Click")
        d.tbID.Text = pID : d.tbPIN.Text = pPIN
        Dlg(Sub() Fx.Click(d, pButton), If(pOn, Sub(x)
        End Sub))
    End Sub
    ''' <summary>One login through a new login dialog; True when it answers OK.</summary>
    Private Shared Function Attempt(ByVal pID As String, ByVal pPIN As String, Optional ByVal pOn As Action(Of Form) = Nothing, Optional ByVal pButton As String = "btnLogin_Click") As Boolean
        Using d As New dlg_login
            d.Show()
            LogIn(d, pID, pPIN, pOn, pButton)
            Return d.DialogResult = DialogResult.OK
        End Using
    End Function
    ''' <summary>Enters pairs of new PINs into the PIN change dialog, one click per pair.</summary>
    Private Shared Function NewPins(ByVal ParamArray pPairs() As String) As Action(Of Form)
        Return Sub(x)
            Dim p As dlg_pinChange = CType(x, dlg_pinChange)
            For i As Integer = 0 To pPairs.Length - 1 Step 2
                p.tbPINNew1.Text = pPairs(i) : p.tbPINNew2.Text = pPairs(i + 1)
                Dlg(Sub() Fx.Click(p.btnPINChange))
            Next
        End Sub
    End Function
    ''' <summary>The tab separated lines of the rows a grid shows, as the text report writes them.</summary>
    Private Shared Function Shown(ByVal pDG As DataGridView) As String()
        Return pDG.Rows.Cast(Of DataGridViewRow).Select(Function(r) String.Concat(r.Cells.Cast(Of DataGridViewCell).Where(Function(c) c.OwningColumn.Visible).Select(Function(c) CStr(c.FormattedValue).Trim & vbTab))).ToArray
    End Function
    ''' <summary>
    ''' Saves the report through pHandler: the folder browser opens at the remembered folder, pDir (when
    ''' given) is chosen and OK clicked. Returns the file written.
    ''' </summary>
    Private Shared Function SaveAs(ByVal rd As Form, ByVal pHandler As String, Optional ByVal pDir As String = Nothing) As String
        Dim key As String = "dir_rpt_" & CType(rd, dlg_report).rpt._name
        Dim opened As String = Nothing
        Dlg(Sub() Fx.Click(rd, pHandler), Sub(b)
            Dim fb As FolderBrowserDialog = CType(b.GetType.GetField("owner", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(b), FolderBrowserDialog)
            opened = fb.SelectedPath
            If pDir IsNot Nothing Then fb.SelectedPath = pDir
            b.Controls.OfType(Of Button).First(Function(x) x.Text = "OK").PerformClick()
        End Sub)
        If pDir Is Nothing Then Assert.Equal(R.read(key), opened)
        Assert.Contains("Saved to folder", Fx.Msgs.Last)
        Return Directory.GetFiles(R.read(key), CType(rd, dlg_report).rpt._file).Single
    End Function

    <Fact>
    Public Sub Login_FromUserDetail_OpensLeaveEdit()
        Fx.Run(Sub()
            MgrPref()
            Dim f As F = Fx.Start()
            Dim seen As New List(Of String)
            Detail(f, "Dan Leave", Sub(h)
                Fx.Click(h.btnP2)
                Assert.True(h.tsLeaveEdit.Visible And h.btnLogin.Visible) : Assert.False(h.btnLeaveEdit.Visible)
                Dlg(Sub() Fx.Click(h, "btnLogin_Click"), Sub(d)
                    seen.Add(d.Name)
                    If TypeOf d Is dlg_login Then LogIn(CType(d, dlg_login), "M01", "1357")
                End Sub)
                Assert.True(h.btnLeaveEdit.Visible)
            End Sub)
            Assert.Equal({"dlg_login", "dlg_leaveEdit"}, seen.ToArray)
            Assert.Empty(Fx.Msgs)
            Assert.Equal("Mary Manager", f._mgrName)
        End Sub)
    End Sub

    <Fact>
    Public Sub Login_WrongPinNewestPinFileRememberZeroPinAndLock()
        Fx.Run(Sub()
            MgrPref()
            Fx.Start()
            Assert.False(Attempt("M01", "1111"))
            Assert.Equal({"PIN Invalid", "Invalid Login"}, Fx.Msgs.ToArray)
            ' the newest PIN file overrides the preference
            Dim pf As String = Fx.AppDir() & "T5RS_{0}_M01_P.t5t"
            File.WriteAllText(String.Format(pf, "a"), "M01	" & C.pin_enc("9753") & "	" & Today.AddDays(9).ToString("yyMMdd") & "235959", Text.Encoding.Default)
            File.WriteAllText(String.Format(pf, "b"), "M01	" & C.pin_enc("2468") & "	" & Today.AddDays(9).ToString("yyMMdd") & "235959", Text.Encoding.Default)
            File.SetLastWriteTime(String.Format(pf, "a"), Now.AddHours(-1))
            Assert.False(Attempt("M01", "1357")) : Assert.False(Attempt("M01", "9753"))
            ' Remember ID keeps the ID and the box for the next login
            Using d As New dlg_login
                d.Show() : d.cbxIDRemember.Checked = True
                LogIn(d, "M01", "2468")
                Assert.Equal(DialogResult.OK, d.DialogResult)
            End Using
            Assert.Equal({"Y", "M01"}, {R.read("id_remember"), R.read("id_last")})
            Using d As New dlg_login
                d.Show()
                Assert.Equal("M01", d.tbID.Text) : Assert.True(d.cbxIDRemember.Checked)
            End Using
            ' PIN 0000 must be changed: a cancelled change refuses the login
            Dim changer As String = Nothing
            Fx.Msgs.Clear()
            Assert.False(Attempt("M02", "0000", Sub(x) changer = x.Name))
            Assert.Equal("dlg_pinChange", changer)
            Assert.All(Fx.Msgs, Sub(m) Assert.Equal("Invalid Login", m))
            ' pin/retry 3: the fourth wrong PIN in a row for one ID (the first is not counted) disables it
            For i As Integer = 1 To 3 : Attempt("M01", "1111") : Next
            Assert.DoesNotContain(Fx.Msgs, Function(m) m.Contains("Max login attempts"))
            Attempt("M01", "1111")
            Assert.Contains("Max login attempts", Fx.Msgs.Last)
            Assert.False(Attempt("M01", "2468"))
        End Sub)
    End Sub

    <Fact>
    Public Sub PinChange_RulesThenPinFileWrittenAndNewPinLogsIn()
        Fx.Run(Sub()
            MgrPref(Today.AddDays(-1).ToString("yyMMdd") & "235959")
            Fx.Start()
            ' an expired PIN must be changed; each broken rule is refused with its reason
            Assert.True(Attempt("M01", "1357", NewPins("2468", "2469", "12a", "12a", "1357", "1357", "0000", "0000", "9999", "9999", "2468", "2468")))
            Assert.Equal(5, Fx.Msgs.Count)
            Assert.Equal("PIN Mismatch", Fx.Msgs(0))
            Assert.Contains("at least 4", Fx.Msgs(1)) : Assert.Contains("four numeric digits", Fx.Msgs(1))
            Assert.Contains("same as old PIN", Fx.Msgs(2))
            Assert.Contains("may not be 0000", Fx.Msgs(3)) : Assert.Contains("may not be 9999", Fx.Msgs(4))
            Dim pf As String = Directory.GetFiles(Fx.AppDir(), "T5RS_*_M01_P.t5t").Single
            Assert.Matches("T5RS_\d{12}_\d{3}_M01_P\.t5t$", pf)
            Assert.Equal("M01	" & C.pin_enc("2468") & "	" & Today.AddDays(90).ToString("yyMMdd") & "235959", File.ReadAllText(pf, Text.Encoding.Default))
            ' the Change PIN button changes a valid PIN; the new one logs in, the old one no longer
            File.SetLastWriteTime(pf, Now.AddMinutes(-1))
            Assert.True(Attempt("M01", "2468", NewPins("3579", "3579"), "btnPINChange_Click"))
            Assert.True(Attempt("M01", "3579"))
            Assert.False(Attempt("M01", "2468"))
        End Sub)
    End Sub

    <Fact>
    Public Sub LeaveEdit_AddRangeDeleteRowsSaveShownInUserDetail()
        Fx.Run(Sub()
            MgrPref()
            Dim f As F = Fx.Start()
            Dim shown() As String = Nothing
            Detail(f, "Dan Leave", Sub(h)
                EditLeave(h, Sub(e)
                    Assert.Equal(5, e.dg.RowCount)
                    AddLeave(e, Today.AddDays(10), Today.AddDays(12), "Sick")
                    Assert.Equal(8, e.dg.RowCount)
                    ' the rows come sorted by type, then date: the new range, then the five Vacation days
                    Fx.ClickCell(e.dg.dg, "dts", 7)
                    Dlg(Sub() Fx.Click(e, "btnDelete_Click"), Nothing, "Yes")
                    Assert.Equal(7, e.dg.RowCount)
                    ' two dates: a click, then the next row added as Shift+click does (Mono reads Shift from the keyboard)
                    Fx.ClickCell(e.dg.dg, "dts", 3) : e.dg.dg.Rows(4).Selected = True
                    Dlg(Sub() Fx.Click(e, "btnDelete_Click"), Nothing, "Yes")
                    Assert.Equal("Do you want to delete 2 item(s)?", Fx.Msgs.Last)
                    Assert.Equal(5, e.dg.RowCount)
                    Fx.Click(e, "btnSave_Click")
                End Sub)
                shown = h.dgl.dg.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells("dt").Value).Substring(0, 6) & ":" & CStr(r.Cells("typ").Value)).ToArray
            End Sub)
            Dim want() As String = Enumerable.Range(10, 3).Select(Function(k) Today.AddDays(k).ToString("yyMMdd") & ":Sick").Concat(Enumerable.Range(0, 2).Select(Function(k) Today.AddDays(k).ToString("yyMMdd") & ":Vacation")).ToArray
            Assert.Equal(want, shown)
            Dim lf As String = Directory.GetFiles(Fx.AppDir(), "T5RS_*_T004_L.t5t").Single
            Assert.Matches("T5RS_\d{12}_\d{3}_T004_L\.t5t$", lf)
            Assert.Equal("T004	M01	" & String.Join("|", want), File.ReadAllText(lf))
            ' User Detail opened again shows the saved leave
            Detail(f, "Dan Leave", Sub(h) Assert.Equal(5, h.dgl.RowCount))
        End Sub)
    End Sub

    <Fact>
    Public Sub LeaveEdit_UserWithoutLeave_ShowsNoRowsAndAddsDates()
        Fx.Run(Sub()
            MgrPref()
            Dim f As F = Fx.Start()
            Detail(f, "Alice Pass", Sub(h)
                Assert.Equal(0, h.dgl.RowCount)
                EditLeave(h, Sub(e)
                    Assert.Equal(0, e.dg.RowCount)
                    AddLeave(e, Today, Today.AddDays(1), "Sick")
                    Fx.Click(e, "btnSave_Click")
                End Sub)
                Assert.Equal(2, h.dgl.RowCount)
            End Sub)
        End Sub)
    End Sub

    <Fact>
    Public Sub Report_SaveAsEachTypeRememberedCopyFromEachPageAndUserDetail()
        Fx.Run(Sub()
            Dim f As F = Fx.Start()
            Dim dir As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "fentano-" & Guid.NewGuid().ToString("N"))).FullName
            Dlg(Sub() Fx.Click(f.p1, "btnReport_Click"), Sub(rd)
                Dim rows() As String = Shown(f.p1.dg.dg)
                Dim txt As String = File.ReadAllText(SaveAs(rd, "btnTxt_Click", dir))
                Assert.All(rows, Sub(l) Assert.Contains(l & vbCrLf, txt))
                Assert.Contains("Total: 8", txt)
                ' the folder is remembered for the next Save As
                Dim fixd As String = File.ReadAllText(SaveAs(rd, "btnFixed_Click"))
                Dim alice As Date = Date.ParseExact(File.ReadLines(Fx.AppDir() & "NORTAREL_RS_USER").First.Split(vbTab)(3), "yyMMddHHmmss", Nothing)
                Assert.Matches("(?m)^1  Alice Pass +Pass +" & alice.ToString("dd-MMM-yyyy hh:mm:ss tt") & " ", fixd)
                Assert.DoesNotContain(vbTab, fixd)
                Dim xls As String = SaveAs(rd, "btnExcel_Click")
                Assert.Matches("ESD_Status-_.*_\d{6}_\d{6}\.xls$", xls)
                Dim html As String = SaveAs(rd, "btnHTML_Click")
                Assert.EndsWith(".html", html)
                For Each p In {xls, html}
                    Assert.Equal(8, Regex.Matches(File.ReadAllText(p), "<td class=lb>(Alice Pass|Bob Fail|Carol Expired|Dan Leave|Eve Untested|Frank Periodic|Gina NotRequired|Hank Timeout)</td>").Count)
                Next
                Dlg(Sub() Fx.Click(rd, "tsCopy_ButtonClick"))
                Assert.Equal("Data copied to clipboard", Fx.Msgs.Last)
                Assert.All(rows, Sub(l) Assert.Contains(l, Clipboard.GetText()))
            End Sub)
            ' the other pages and User Detail
            For Each pg In {New With {.b = "btnP2_Click", .u = CType(f.p2, Control), .g = f.p2.dg.dg}, New With {.b = "btnP3_Click", .u = CType(f.p3, Control), .g = f.p3.dg.dg}, New With {.b = "btnP4_Click", .u = CType(f.p4, Control), .g = f.p4.dg.dg}}
                Fx.Click(f, pg.b)
                Assert.True(pg.g.RowCount > 0)
                Dlg(Sub() Fx.Click(pg.u, "btnReport_Click"), Sub(rd) Assert.All(Shown(pg.g), Sub(l) Assert.Contains(l & vbCrLf, File.ReadAllText(SaveAs(rd, "btnTxt_Click", dir)))))
            Next
            Detail(f, "Alice Pass", Sub(h)
                Dlg(Sub() Fx.Click(h, "btnRpt_Click"), Sub(rd)
                    Dim txt As String = File.ReadAllText(SaveAs(rd, "btnTxt_Click", dir))
                    Assert.Contains("User ID	U001	|	Retest Frequency	12 Hr. 00 Min.	", txt)
                    Assert.All(Shown(h.dg.dg), Sub(l) Assert.Contains(l & vbCrLf, txt))
                End Sub)
            End Sub)
        End Sub)
    End Sub

    <Fact>
    Public Sub Email_ReportReachesLocalReceiverSettingsSaved()
        Dim box As String = Path.Combine(Path.GetTempPath(), "fentano-mail-" & Guid.NewGuid().ToString("N"))
        Dim host As String = "127.0.0.1"
        ' port 25 on 127.0.0.1, or on another loopback address when that one is taken
        For i As Integer = 0 To 20
            Try
                Dim probe As New Net.Sockets.TcpListener(Net.IPAddress.Parse(host), 25)
                probe.Start() : probe.Stop() : Exit For
            Catch ex As Net.Sockets.SocketException
                host = "127.0.5." & New Random().Next(2, 250)
            End Try
        Next
        Dim stubs As String = Fx.AppDir()
        Do Until Directory.Exists(Path.Combine(stubs, "stubs")) : stubs = Path.GetDirectoryName(stubs.TrimEnd(Path.DirectorySeparatorChar)) : Loop
        Dim smtp As Process = Process.Start(New ProcessStartInfo("/usr/bin/python3", Path.Combine(stubs, "stubs", "smtp_receiver.py") & " -n -l " & host & ":25 -c aiosmtpd.handlers.Mailbox " & box) With {.UseShellExecute = False})
        Try
            For i As Integer = 0 To 50
                Try
                    Using New Net.Sockets.TcpClient(host, 25) : End Using
                    Exit For
                Catch ex As Net.Sockets.SocketException
                    Threading.Thread.Sleep(100)
                End Try
            Next
            Fx.Run(Sub()
                Dim f As F = Fx.Start()
                Dlg(Sub() Fx.Click(f.p1, "btnReport_Click"), Sub(rd)
                    Dlg(Sub() Fx.Click(rd, "btnEmail_Click"), Sub(x)
                        Dim m As dlg_email_smtp = CType(x, dlg_email_smtp)
                        m.tbServ.Text = "127.0.6.1" : m.tbFrom.Text = "not an address"
                        m.tbTo1.Text = "a@example.com" : m.tbTo2.Text = "not an address" : m.tbTo3.Text = "b@example.com" : m.tbTo4.Text = "c@example.com"
                        m.cbxRemember.Checked = True
                        Dlg(Sub() Fx.Click(m, "btnSend_Click"))
                        Assert.StartsWith("From Address", Fx.Msgs.Single)
                        ' no server there: the error is shown and the dialog stays for another try
                        m.tbFrom.Text = "esd@example.com"
                        Dlg(Sub() Fx.Click(m, "btnSend_Click"))
                        Assert.Equal(2, Fx.Msgs.Count) : Assert.True(m.Visible)
                        m.tbServ.Text = host
                        Dlg(Sub() Fx.Click(m, "btnSend_Click"))
                    End Sub)
                End Sub)
                Assert.Equal(2, Fx.Msgs.Count)
                Dim mail As String = File.ReadAllText(Directory.GetFiles(Path.Combine(box, "new")).Single)
                Assert.Matches("(?m)^To: a@example.com, b@example.com, c@example.com\r?$", mail)
                Assert.Matches("(?m)^Subject: .* ESD Status: ", mail)
                Assert.Contains("<td class=lb>Alice Pass</td>", Regex.Replace(Regex.Replace(mail, "=\r?\n", ""), "=([0-9A-F]{2})", Function(m) ChrW(Convert.ToInt32(m.Groups(1).Value, 16))))
                Assert.Equal({host, "esd@example.com", "a@example.com, b@example.com, c@example.com", "Y"}, {R.read("email_serv"), R.read("email_from"), R.read("email_to"), R.read("email_save")})
                ' saved settings come back; with no valid recipient nothing is sent
                Using m As New dlg_email_smtp
                    m._init(New _cReport("x", f.p1.dg.dg))
                    Assert.Equal({host, "esd@example.com", "a@example.com", "b@example.com", "c@example.com"}, {m.tbServ.Text, m.tbFrom.Text, m.tbTo1.Text, m.tbTo2.Text, m.tbTo3.Text})
                    m.tbTo1.Text = "nobody" : m.tbTo2.Text = "" : m.tbTo3.Text = "" : m.tbTo4.Text = ""
                    m.Show()
                    Dlg(Sub() Fx.Click(m, "btnSend_Click"))
                End Using
                Assert.Equal(3, Fx.Msgs.Count)
                Assert.Single(Directory.GetFiles(Path.Combine(box, "new")))
            End Sub)
        Finally
            smtp.Kill() : smtp.WaitForExit(5000)
        End Try
    End Sub
End Class
