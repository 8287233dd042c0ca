Imports Xunit
Imports BRIVALIX

Public Class JobTests
    Private Function Has(ByVal pPart As String) As Boolean
        Return Msgs.Exists(Function(m) m.Contains(pPart))
    End Function

    <Fact>
    Public Sub Start_ShowsLoginPanelInPrefLanguage()
        Dim f As MainForm = Start(Prefs.Replace("lang=EN", "lang=DE"), Alice)
        Assert.True(f.pnlLogin.Visible)
        Assert.False(f.pnlStatus.Visible)
        Assert.Equal("Anmelden", f.lTitleLogin.Text)
        Assert.Equal("PIN eingeben", f.lLogin2.Text)
        Assert.Equal("V 5.6.00", f.VersionLabel.Text)
        f.tTOD_Tick(Nothing, Nothing)
        Assert.StartsWith(Now.ToString("dd-MMM-yyyy"), f.TodLabel.Text)
        Assert.Equal("-", f.lLoginDuration.Text)
        Assert.Empty(Msgs)
    End Sub

    <Fact>
    Public Sub Start_MissingFile_ShowsMessageAndCloses()
        Start(Prefs, Alice).Close()
        IO.File.Move(Dir & "BRIVALIX_LANG", Dir & "BRIVALIX_LANG.off")
        Try
            ' Load runs directly: Mono hangs a test host that shows a form disposed in its Load
            ' (the program itself exits, as tried by hand).
            Dim f As MainForm = Open(False)
            f.F_Load(f, EventArgs.Empty)
            Assert.True(f.IsDisposed)
            Assert.True(Has("Unable to locate file"))
            Assert.True(Has("BRIVALIX_LANG"))
            Assert.False(Has("BRIVALIX_USER"))
        Finally
            IO.File.Move(Dir & "BRIVALIX_LANG.off", Dir & "BRIVALIX_LANG")
        End Try
    End Sub

    <Fact>
    Public Sub SignIn_RefusesUnknownIdAndWrongPin_LocksAfterRetries()
        Dim f As MainForm = Start(Prefs, Alice)
        Assert.False(SignIn(f, "7777", "1234"))
        Assert.True(Has("Invalid ID|"))
        Assert.Single(Tx("7777", "U"))
        Assert.False(SignIn(f, "1001", "1111"))
        Assert.False(SignIn(f, "1001", "1111"))
        Assert.True(Has("Invalid PIN|"))
        Assert.Empty(Tx("1001", "F"))
        Assert.False(SignIn(f, "1001", "1111"))
        Assert.Single(Tx("1001", "F"))
        Assert.True(Has("PIN Retry Limit Exceeded"))
        Msgs.Clear()
        Assert.False(SignIn(f, "1001", "1234"))
        Assert.True(Has("PIN Retry Limit Exceeded"))
        Assert.Empty(Tx("1001", "I"))
    End Sub

    <Fact>
    Public Sub SignIn_LockAndPinFilesKeepToTheirOwnId()
        Dim f As MainForm = Start(Prefs, User("107", "A", "1234", 60, 480, 365), User("5107", "B", "1234", 60, 480, 365), User("101", "C", "1234", 60, 480, 365), User("5101", "D", "1234", 60, 480, 365))
        For i As Integer = 1 To 3 : SignIn(f, "5107", "1111") : Next
        Assert.Single(Tx("5107", "F"))
        Assert.True(SignIn(f, "5101", "1234"))
        NewPins.Enqueue("2468")
        f.btnPINChange.PerformClick()
        f.btnLogOut.PerformClick()
        Assert.True(SignIn(f, "107", "1234"))
        f.btnLogOut.PerformClick()
        Assert.True(SignIn(f, "101", "1234"))
    End Sub

    <Fact>
    Public Sub SignIn_UserWithChangedPinIsLockedAfterRetries()
        Dim f As MainForm = Start(Prefs, User("5101", "D", "1234", 60, 480, 365))
        Assert.True(SignIn(f, "5101", "1234"))
        NewPins.Enqueue("2468")
        f.btnPINChange.PerformClick()
        f.btnLogOut.PerformClick()
        For i As Integer = 1 To 3 : SignIn(f, "5101", "1111") : Next
        Assert.Single(Tx("5101", "F"))
    End Sub

    <Fact>
    Public Sub SignIn_WrongPinCountKeepsToOneId()
        Dim f As MainForm = Start(Prefs, User("5101", "D", "1234", 60, 480, 365), User("5103", "E", "1234", 60, 480, 365))
        Assert.False(SignIn(f, "5101", "1111"))
        Assert.False(SignIn(f, "5103", "1111"))
        Assert.False(SignIn(f, "5103", "1111"))
        Assert.Empty(Tx("5103", "F"))
        Assert.True(SignIn(f, "5103", "1234"))
    End Sub

    <Fact>
    Public Sub SignIn_ShowsStatus()
        Dim f As MainForm = Start(Prefs.Replace("checkESD=N", "checkESD=P").Replace("checkCert=N", "checkCert=P"), Alice)
        Assert.True(SignIn(f, "1001", "1234"))
        Assert.Empty(Msgs)
        Assert.Single(Tx("1001", "I"))
        Dim u As New _cDatUser(Alice)
        Assert.Equal("Alice Smith", f.lName.Text)
        Assert.Equal("Assembly", f.lDept.Text)
        Assert.Equal(f.Globals.dtsDisplay(u.te), f.LastTestValue.Text)
        Assert.Equal(f.Globals.dtsDisplay(u.te.AddMinutes(480)), f.NextTestValue.Text)
        Assert.Equal(f.Globals.dtToDMY(u.certDT), f.lCertE.Text)
        Assert.Equal(f.Globals.dtsDisplay(Now), f.lLoginTime.Text)
        Threading.Thread.Sleep(1100)
        f.tTOD_Tick(Nothing, Nothing)
        Assert.Matches("^0:00:0[1-9]$", f.lLoginDuration.Text)
        Assert.True(f.btnPINChange.Visible)
    End Sub

    <Fact>
    Public Sub SignIn_EsdCheck_NoneWarnPrevent()
        Dim expired As String = User("1001", "Alice Smith", "1234", 600, 480, 365)
        For Each mode As String In {"N", "W", "P"}
            Dim f As MainForm = Start(Prefs.Replace("checkESD=N", "checkESD=" & mode), expired)
            Assert.Equal(mode <> "P", SignIn(f, "1001", "1234"))
            Assert.Equal(If(mode = "N", 0, 1), Tx("1001", "E").Length)
            Assert.Equal(mode = "W", Has("ESD Test Expired|ESD Test Expired"))
            Assert.Equal(mode = "P", Has("Access Denied|ESD Test Expired"))
            Assert.Equal(If(mode = "P", 1, 0), Tx("1001", "D").Length)
        Next
    End Sub

    <Fact>
    Public Sub SignIn_CertCheck_NoneWarnPrevent()
        Dim expired As String = User("1001", "Alice Smith", "1234", 60, 480, -1)
        For Each mode As String In {"N", "W", "P"}
            Dim f As MainForm = Start(Prefs.Replace("checkCert=N", "checkCert=" & mode), expired)
            Assert.Equal(mode <> "P", SignIn(f, "1001", "1234"))
            Assert.Equal(If(mode = "N", 0, 1), Tx("1001", "C").Length)
            Assert.Equal(mode = "W", Has("Certification Expired|Certification Expired on:"))
            Assert.Equal(mode = "P", Has("Access Denied|Certification Expired on:"))
        Next
        Dim f2 As MainForm = Start(Prefs.Replace("checkCert=N", "checkCert=P"), User("1001", "Alice Smith", "1234", 60, 480, Nothing))
        Assert.False(SignIn(f2, "1001", "1234"))
        Assert.True(Has("Access Denied|No Certification Date Recorded for:"))
    End Sub

    <Fact>
    Public Sub SignIn_Pin0000OrExpired_ForcesChange()
        Dim f As MainForm = Start(Prefs, User("1002", "Bob Jones", "0000", 60, 480, 365), User("1004", "Dan Old", "4321", 60, 480, 365, -1))
        NewPins.Enqueue("5678")
        Assert.True(SignIn(f, "1002", "0000"))
        Assert.Single(Tx("1002", "P"))
        Assert.EndsWith(vbTab & f.Cipher.pin_enc("5678"), IO.File.ReadAllText(Tx("1002", "P")(0), Text.Encoding.Default))
        f.btnLogOut.PerformClick()
        Assert.False(SignIn(f, "1002", "0000"))
        Assert.True(SignIn(f, "1002", "5678"))
        f.btnLogOut.PerformClick()
        ' An expired PIN asks too; cancelling the change signs nobody in.
        Msgs.Clear()
        Assert.False(SignIn(f, "1004", "4321"))
        Assert.True(Has("PIN Change Canceled|"))
        Assert.Empty(Tx("1004", "I"))
    End Sub

    <Fact>
    Public Sub ChangePin_KeyButton_NewPinSignsIn()
        Dim f As MainForm = Start(Prefs, Alice)
        Assert.True(SignIn(f, "1001", "1234"))
        NewPins.Enqueue("2468")
        f.btnPINChange.PerformClick()
        Assert.Single(Tx("1001", "P"))
        f.btnLogOut.PerformClick()
        Assert.False(SignIn(f, "1001", "1234"))
        Assert.True(SignIn(f, "1001", "2468"))
    End Sub

    <Fact>
    Public Sub SignOut_WritesOutFileAndShowsLogin()
        Dim f As MainForm = Start(Prefs, Alice)
        Assert.True(SignIn(f, "1001", "1234"))
        f.btnLogOut.PerformClick()
        Assert.Single(Tx("1001", "O"))
        Assert.True(f.pnlLogin.Visible)
        Assert.True(f.lLogin2.Visible)
        Assert.False(f.pnlStatus.Visible)
    End Sub

    <Fact>
    Public Sub RememberId_FillsIdAtNextStart()
        Dim f As MainForm = Start(Prefs, Alice)
        Assert.Equal("", f.IdBox.Text)
        f.cbxIDRemember.Checked = True
        SignIn(f, "1001", "1234")
        f = Open()
        Assert.Equal("1001", f.IdBox.Text)
        Assert.True(f.cbxIDRemember.Checked)
    End Sub

    <Fact>
    Public Sub Close_SavesPositionRestoredAtNextStart()
        Dim f As MainForm = Start(Prefs, Alice)
        f.Location = New Point(33, 44)
        f.Close()
        Assert.StartsWith("33:44:", f.Registry.read("app_pos_F_MainForm"))
        Assert.Equal("close", f.Registry.read("wait"))
        Assert.Equal(New Point(33, 44), Open().Location)
    End Sub

    <Fact>
    Public Sub SignIn_WithoutPinWhenPinNotRequired()
        Dim f As MainForm = Start(Prefs.Replace("pinReq=Y", "pinReq=N"), Alice)
        Assert.False(f.tbPIN.Visible)
        Assert.True(SignIn(f, "1001", ""))
    End Sub

    <Fact>
    Public Sub SignIn_SeesUsersAddedWhileRunning()
        Dim f As MainForm = Start(Prefs, Alice)
        IO.File.AppendAllText(Dir & "BRIVALIX_USER", User("1005", "Eve New", "1357", 60, 480, 365) & vbCrLf, Text.Encoding.Default)
        IO.File.SetLastWriteTime(Dir & "BRIVALIX_USER", Now.AddMinutes(1))
        Assert.True(SignIn(f, "1005", "1357"))
    End Sub
End Class
