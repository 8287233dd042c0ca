Imports System.IO
Imports Xunit
Imports FentaNo

''' <summary>The rules the pages rest on: status order and expiry, leave entries, ageing.</summary>
Public Class RuleTests
    ''' <summary>A user line: status code, last test, retest, periodic, required, leave, clock-in.</summary>
    Private Shared Function U(ByVal pSta As String, ByVal pTdt As Date, Optional ByVal pRet As String = "12:00", Optional ByVal pPer As String = "N",
                              Optional ByVal pReq As String = "21", Optional ByVal pLeave As String = "", Optional ByVal pTc As Date = Nothing) As String
        Return New _cDatUser(String.Join(vbTab, {"X", pSta, "F", pTdt.ToString("yyMMddHHmmss"), "01", pReq, pRet, pPer, "", "", "", "", "-", "U1", "T1", pTc.ToString("yyMMddHHmmss"), pLeave})).sta
    End Function

    <Fact>
    Public Sub Status_ExpiryWindowsAndOrderOfTheRules()
        Fx.Run(Sub()
                   Dim n As Date = Now
                   Dim today As String = n.ToString("yyMMdd") & ":Sick"
                   Assert.Equal("Pass", U("P", n.AddHours(-11).AddMinutes(-50)))
                   Assert.Equal("Pass Expired", U("P", n.AddHours(-12).AddMinutes(-10)))
                   Assert.Equal("Pass", U("P", n.AddHours(-8).AddMinutes(-20), "08:30"))
                   Assert.Equal("Not Tested", U("P", n.AddHours(-37)))
                   Assert.Equal("Fail", U("F", n.AddHours(-23)))
                   Assert.Equal("Not Tested", U("F", n.AddHours(-25)))
                   Assert.Equal("Time Out", U("TO", n.AddHours(-1)))
                   ' a live result beats leave; leave beats periodic, periodic beats not required
                   Assert.Equal("Fail", U("F", n.AddHours(-1), pLeave:=today))
                   Assert.Equal("Leave", U("P", n.AddDays(-3), pPer:="Y", pLeave:="010101:Sick|" & today))
                   Assert.Equal("Periodic", U("P", n.AddDays(-3), pPer:="Y", pReq:="33"))
                   Assert.Equal("Not Required", U("P", n.AddDays(-3), pReq:="33"))
                   Dim f As F = FentaNo.My.MyProject.Forms.F
                   f._nciEna = True : f._nciExp = 24
                   Assert.Equal("Not Clocked In", U("P", n.AddDays(-3), pTc:=n.AddHours(-25)))
                   Assert.Equal("Not Tested", U("P", n.AddDays(-3), pTc:=n.AddHours(-2)))
               End Sub)
    End Sub

    <Fact>
    Public Sub LeaveEntry_DateAndType()
        Fx.Run(Sub()
                   Dim l As New _cDatLeaveDate("261215:Vacation")
                   Assert.Equal("15-Dec-2026", l.dts)
                   Assert.Equal("261215000000", l.dt)
                   Assert.Equal("Vacation", l.typ)
               End Sub)
    End Sub

    <Fact>
    Public Sub EsdStatus_WithoutStat24_AgesTestsPastTheirRetest()
        Fx.Run(Sub()
                   File.WriteAllText(Fx.AppDir() & "NORTAREL_RS_PREF", File.ReadAllText(Fx.AppDir() & "NORTAREL_RS_PREF").Replace("stat24	Y", "stat24	N"))
                   Dim f As F = Fx.Start()
                   Dim sta = f.p1.dg.dg.Rows.Cast(Of DataGridViewRow).ToDictionary(Function(r) CStr(r.Cells("nam").Value), Function(r) CStr(r.Cells("sta").Value))
                   Assert.Equal("Pass", sta("Alice Pass"))
                   Assert.Equal("Not Tested", sta("Carol Expired"))
               End Sub)
    End Sub
End Class
