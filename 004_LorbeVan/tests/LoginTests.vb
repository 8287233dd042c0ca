Imports Xunit
Imports System.Windows.Forms

''' <summary>
''' Start, login, password change, auto-refresh, close.
''' </summary>
Public Class LoginTests
    Const PREF As String = "NORTAREL_RA_PREF"

    Shared Function Pw(cur As String, n1 As String, n2 As String) As Action(Of Form)
        Return Sub(x)
                   Dim d As LorbeVan.dlg_pwchange = x
                   d.tbPWCur.Text = cur : d.tbPWNew1.Text = n1 : d.tbPWNew2.Text = n2
                   d.btnChangePW.PerformClick()
               End Sub
    End Function

    <Fact>
    Public Sub StartShowsLoginWithRememberedIdAndWatcher()
        H.Init()
        Dim r As New LorbeVan._cREGISTRY
        r.write("id_remember", "Y") : r.write("id_last", "1002")
        Dim f As LorbeVan.F = H.Start()
        Try
            Assert.True(f.pLogin.Visible)
            Assert.False(f.pMenu.Visible)
            Assert.True(f.cbxIDRemember.Checked)
            Assert.Equal("1002", f.tbID.Text)
            Assert.Equal(5, f.dgU.dg.Rows.Count)
            Assert.True(f.T._t.IsAlive)
        Finally
            H.Done(f)
            r.write("id_remember", "")
        End Try
    End Sub

    <Fact>
    Public Sub StartWithoutUserFileTellsAndCloses()
        Dim f As LorbeVan.F = H.Start(Sub() IO.File.Delete(IO.Path.Combine(H.Dir, "NORTAREL_RA_USER")))
        Assert.True(f.IsDisposed)
        Assert.Null(f.T)
        Assert.Contains("Unable to locate data files", String.Join("|", H.StartMsgs.Msgs))
    End Sub

    <Fact>
    Public Sub LoginRefusesUnknownIdAndWrongPasswordThenOpensMenu()
        Dim f As LorbeVan.F = H.Start()
        Try
            Dim d As Driver = H.Login(f, "9999", "x", Nothing, Nothing)
            Assert.Contains("User ID Invalid", d.Msgs(0))
            Assert.Contains("Invalid Login", d.Msgs(1))
            d = H.Login(f, "1002", "wrong", Nothing)
            Assert.Contains("Invalid Login", d.Msgs(0))
            Assert.True(f.pLogin.Visible)
            d = H.Login(f, "1002", "Secret12")
            Assert.Empty(d.Seen)
            Assert.True(f.pMenu.Visible)
            Assert.Equal("Bob Boss", f.lAdmin.Text)
            Assert.True(f._adminDeptLimit)
            Assert.Equal("Assembly", f._adminDept)
        Finally
            H.Done(f)
        End Try
    End Sub

    <Fact>
    Public Sub PasswordPasswordForcesChangeThatIsSavedAndLogsInAfterRestart()
        Dim f As LorbeVan.F = H.Start()
        Try
            Dim d As Driver = H.Login(f, "1001", "password", Sub(x) x.Close(), Nothing)
            Assert.Equal("dlg_pwchange", d.Seen(0))
            Assert.Contains("Invalid Login", d.Msgs(0))
            Assert.True(f.pLogin.Visible)
            d = H.Login(f, "1001", "password", Pw("wrong", "Abcdefg1", "Abcdefg1"), Nothing, Pw("password", "Abcdefg1", "Abcdefg2"), Nothing,
                        Pw("password", "abc", "abc"), Nothing, Pw("password", "Abcdefg1", "Abcdefg1"))
            Assert.Contains("Invalid Current Password", d.Msgs(0))
            Assert.Contains("Password Mismatch", d.Msgs(1))
            Assert.Contains("at least 8", d.Msgs(2))
            Assert.Contains("upper and one lower", d.Msgs(2))
            Assert.Contains("numeric character", d.Msgs(2))
            Assert.Equal(3, d.Msgs.Count)
            Assert.True(f.pMenu.Visible)
            Assert.Equal("Ada Admin", f.lAdmin.Text)
            Dim tx() As String = H.Tx("P_")
            Assert.Single(tx)
            Assert.EndsWith("_1001.T5T", tx(0))
            Dim p() As String = Text.Encoding.Default.GetString(IO.File.ReadAllBytes(tx(0))).Split(vbTab)
            Assert.Equal("1001", p(0))
            Assert.Equal("Abcdefg1", f.C.pw_dec(p(1)))
            Assert.Contains("apwe" & vbTab & "1001" & vbTab & Today.AddDays(90).ToString("yyMMdd") & "235959", H.FileText(PREF))
        Finally
            H.Done(f)
        End Try
        ' The PREF file the program wrote (Chr(128..255) in the password) reads back on the next start.
        f = H.Start(fresh:=False)
        Try
            Dim d As Driver = H.Login(f, "1001", "Abcdefg1")
            Assert.Empty(d.Seen)
            Assert.True(f.pMenu.Visible)
        Finally
            H.Done(f)
        End Try
    End Sub

    <Fact>
    Public Sub MenuPasswordChangeRefusesOldPasswordAndWritesTxFile()
        Dim f As LorbeVan.F = H.Start()
        Try
            H.Login(f, "1002", "Secret12")
            Dim d As New Driver({Pw("Secret12", "Secret12", "Secret12"), Nothing, Pw("Secret12", "Newpass9", "Newpass9")})
            H.Click(f.btnPWChange2)
            d.Finish()
            Assert.Contains("same as old password", d.Msgs(0))
            Assert.True(f._pwCheck("1002", "Newpass9"))
            Assert.False(f._pwCheck("1002", "Secret12"))
            Assert.Single(H.Tx("P_"))
        Finally
            H.Done(f)
        End Try
    End Sub

    <Fact>
    Public Sub PasswordRulesAndExpiryFollowPref()
        Dim f As LorbeVan.F = H.Start(Sub() H.Edit(PREF, "apwe" & vbTab & "1002" & vbTab & "301231235959", "apwe" & vbTab & "1002" & vbTab & "200101235959"))
        Try
            Assert.False(f._pwLengthCheck("Abcdef1"))
            Assert.True(f._pwLengthCheck("Abcdefg1"))
            Assert.False(f._pwAlphaCheck("abcdefg1"))
            Assert.True(f._pwAlphaCheck("aBcdefg1"))
            Assert.False(f._pwNumericCheck("Abcdefgh"))
            Assert.True(f._pwNumericCheck("Abcdefg1"))
            Assert.Equal(Today.AddDays(91).AddSeconds(-1), f._pwGetExpDateNew("1002"))
            ' An expired password (apwe in the past, pw/freq 90) forces the change dialog.
            Dim d As Driver = H.Login(f, "1002", "Secret12", Sub(x) x.Close(), Nothing)
            Assert.Equal("dlg_pwchange", d.Seen(0))
            Assert.True(f.pLogin.Visible)
        Finally
            H.Done(f)
        End Try
    End Sub

    <Fact>
    Public Sub PrefChangedByAnotherProgramIsReloaded()
        Dim f As LorbeVan.F = H.Start()
        Try
            Assert.Equal("Line", f._prefGet("groupname", "g1"))
            ' The other program leaves a blank line before the later records.
            H.Edit(PREF, "g1" & vbTab & "Line", "g1" & vbTab & "Cell" & vbCrLf)
            IO.File.SetLastWriteTime(IO.Path.Combine(H.Dir, PREF), Now.AddMinutes(1))
            H.Pump(Function() f._prefGet("groupname", "g1") = "Cell")
            Assert.Equal("Cell", f._prefGet("groupname", "g1"))
        Finally
            H.Done(f)
        End Try
    End Sub

    <Fact>
    Public Sub CloseStopsWatcherAndSavesLayout()
        Dim f As LorbeVan.F = H.Start()
        Dim t As Threading.Thread = f.T._t
        Dim r As New LorbeVan._cREGISTRY
        r.write("split", "")
        f.Close()
        H.Pump(Function() Not t.IsAlive, 5000)
        Assert.False(t.IsAlive)
        Assert.True(f.IsDisposed)
        Assert.Equal("stop", r.read("tCmd"))
        Assert.NotEqual("", r.read("split"))
    End Sub
End Class
