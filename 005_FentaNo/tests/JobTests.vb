Imports System.IO
Imports Xunit
Imports FentaNo

''' <summary>One test per job of the program, each from its start through the real forms.</summary>
Public Class JobTests
    Private Shared R As New _cREGISTRY

    Private Shared Function Names(ByVal pDG As uo_DGV) As String()
        Return pDG.dg.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells("nam").Value)).ToArray
    End Function
    ''' <summary>The value under label pLabel in a page's two-row summary grid.</summary>
    Private Shared Function Sum(ByVal pDG As DataGridView, ByVal pLabel As String) As String
        For c As Integer = 0 To pDG.ColumnCount - 1
            If CStr(pDG.Item(c, 0).Value) = pLabel Then Return CStr(pDG.Item(c, 1).Value)
        Next
        Return Nothing
    End Function
    ''' <summary>Sets dlg_dt_edit to pFrom 00:00:00 .. pTo 23:59:59 and saves it.</summary>
    Private Shared Sub PickRange(ByVal d As Form, ByVal pFrom As Date, ByVal pTo As Date)
        Dim e As dlg_dt_edit = CType(d, dlg_dt_edit)
        e.dF.Value = pFrom : e.dT.Value = pTo
        e.tFH.SelectedIndex = 0 : e.tFM.SelectedIndex = 0 : e.tFS.SelectedIndex = 0
        e.tTH.SelectedIndex = 23 : e.tTM.SelectedIndex = 59 : e.tTS.SelectedIndex = 59
        Fx.Click(e, "btnSave_Click")
    End Sub
    ''' <summary>Lines of a data file whose date field pIdx lies in the range.</summary>
    Private Shared Function LinesIn(ByVal pFile As String, ByVal pIdx As Integer, ByVal pFrom As Date, ByVal pTo As Date) As String()
        Return File.ReadAllLines(Fx.AppDir() & pFile).Where(Function(l) l.Contains(vbTab)).Where(Function(l)
                  Dim t As Date = Date.ParseExact(l.Split(vbTab)(pIdx), "yyMMddHHmmss", Nothing)
                  Return t >= pFrom AndAlso t <= pTo
              End Function).ToArray
    End Function

    <Fact>
    Public Sub Start_LoadsFilesAndRestoresPageSummaryAndPosition()
        Fx.Run(Sub()
                   R.write("last_page", "2") : R.write("show_summary", "N") : R.write("app_pos_F_F", "40:30:900:640")
                   ' A blank line before the preferences, and no line break after the last test
                   Dim pf As String = Fx.AppDir() & "NORTAREL_RS_PREF", hf As String = Fx.AppDir() & "NORTAREL_RS_HIST"
                   File.WriteAllText(pf, vbCrLf & File.ReadAllText(pf))
                   File.WriteAllText(hf, File.ReadAllText(hf).TrimEnd())
                   Dim f As F = Fx.Start()
                   Assert.Equal(8, f._users.Length)
                   Assert.Equal("Team", f._gr1)
                   Assert.Equal(File.ReadAllLines(hf).Length, f._hist.Length)
                   Assert.True(f._tc.Length > 0 AndAlso f.btnP4.Visible)
                   Assert.True(f.p2.Visible) : Assert.False(f.p1.Visible)
                   Assert.True(f.p2.split.Panel2Collapsed)
                   Assert.Equal(New Point(40, 30), f.Location) : Assert.Equal(New Size(900, 640), f.Size)
                   f.Location = New Point(70, 80)
                   f.Close()
                   Assert.Equal("70:80:900:640", R.read("app_pos_F_F"))
               End Sub)
    End Sub

    <Fact>
    Public Sub Start_MissingFile_ShowsMessageAndCloses()
        Fx.Run(Sub()
                   File.Delete(Fx.AppDir() & "NORTAREL_RS_USER")
                   Dim f As F = Nothing
                   Fx.Modal(Sub() f = Fx.Start())
                   Assert.Contains("NORTAREL_RS_USER", Fx.Msgs.Single)
                   Assert.True(f.IsDisposed)
               End Sub)
    End Sub

    <Fact>
    Public Sub EsdStatus_StatusColourPerUserAndSummary()
        Fx.Run(Sub()
                   Dim f As F = Fx.Start()
                   Dim want As New Dictionary(Of String, Object()) From {
                       {"Alice Pass", {"Pass", Color.Green}}, {"Bob Fail", {"Fail", Color.Red}},
                       {"Carol Expired", {"Pass Expired", Color.Black}}, {"Dan Leave", {"Leave", Color.BlueViolet}},
                       {"Eve Untested", {"Not Tested", Color.Orange}}, {"Frank Periodic", {"Periodic", Color.Gray}},
                       {"Gina NotRequired", {"Not Required", Color.Gray}}, {"Hank Timeout", {"Time Out", Color.Black}}}
                   Assert.Equal(want.Keys.OrderBy(Function(k) k).ToArray, Names(f.p1.dg))
                   For Each r As DataGridViewRow In f.p1.dg.dg.Rows
                       Dim w() As Object = want(CStr(r.Cells("nam").Value))
                       Assert.Equal(w(0), r.Cells("sta").Value)
                       Assert.Equal(w(1), r.Cells("sta").Style.ForeColor)
                   Next
                   For Each lbl In {"Pass", "Fail", "Pass Expired", "Leave", "Not Tested", "Periodic", "Not Required"}
                       Assert.Equal("1", Sum(f.p1.dgS, lbl))
                   Next
                   Assert.Equal("8", Sum(f.p1.dgS, "Users Displayed"))
                   Assert.Equal("0", Sum(f.p1.dgS, "Users Filtered Out"))
               End Sub)
    End Sub

    <Fact>
    Public Sub TestLog_DateRangeJoinedToNamesWithSummary()
        Fx.Run(Sub()
                   Dim f As F = Fx.Start()
                   Fx.Click(f, "btnP2_Click")
                   Assert.True(f.p2.Visible)
                   Dim a As Date = Today.AddDays(-8), b As Date = Today.AddDays(-2)
                   Fx.Modal(Sub() Fx.Click(f.p2, "btnDateRange_Click"), , Sub(d) PickRange(d, a, b))
                   Dim want() As String = LinesIn("NORTAREL_RS_HIST", 2, a, b.AddDays(1).AddSeconds(-1))
                   Assert.Equal(want.Length, f.p2.dg.RowCount)
                   Assert.Equal(want.Where(Function(l) l.StartsWith("U001")).Count, Names(f.p2.dg).Count(Function(n) n = "Alice Pass"))
                   Assert.Equal(CStr(want.Length), Sum(f.p2.dgS, "Total Tests"))
                   Assert.Equal(CStr(want.Count(Function(l) l.Split(vbTab)(4) = "F")), Sum(f.p2.dgS, "Fail"))
                   ' a tester missing from the user file shows as Unknown
                   Fx.Modal(Sub() Fx.Click(f.p2, "btnDateRange_Click"), , Sub(d) PickRange(d, Today.AddDays(-1), Today))
                   Assert.Contains(f.p2.dg.dg.Rows.Cast(Of DataGridViewRow), Function(r) CStr(r.Cells("nam").Value) = "Unknown" AndAlso CStr(r.Cells("tid").Value) = "T099")
               End Sub)
    End Sub

    <Fact>
    Public Sub TestLog_FilterOnResult_KeepsEveryMatchAlsoAfterRestart()
        Fx.Run(Sub()
                   Dim f As F = Fx.Start()
                   Fx.Click(f, "btnP2_Click")
                   Dim a As Date = Today.AddDays(-15), b As Date = Today.AddDays(-1)
                   Fx.Modal(Sub() Fx.Click(f.p2, "btnDateRange_Click"), , Sub(d) PickRange(d, a, b))
                   ' the result of the row that was current while the codes became text
                   Dim tr As String = CStr(f.p2.dg.dg.CurrentRow.Cells("tr").Value)
                   Dim n As Integer = f.p2.dg.dg.Rows.Cast(Of DataGridViewRow).Count(Function(r) CStr(r.Cells("tr").Value) = tr)
                   Fx.Click(f.p2, "btnFilter_Click")
                   Dim fd As dlg_filter = Application.OpenForms.OfType(Of dlg_filter).Single
                   fd.lbCols.SelectedIndex = 5 ' Test Result
                   Fx.ClickCell(fd.dgV, "val", fd.dgV.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells("val").Value) = tr).Index)
                   Fx.Click(fd, "btnFilter_Click")
                   Assert.Equal(n, f.p2.dg.RowCount)
                   fd.Close() : f.Close()
                   f = Fx.Start()
                   Fx.Modal(Sub() Fx.Click(f.p2, "btnDateRange_Click"), , Sub(d) PickRange(d, a, b))
                   Assert.Equal(n, f.p2.dg.RowCount)
               End Sub)
    End Sub

    <Fact>
    Public Sub Attendance_MonthGridWithTestCountsSaved()
        Fx.Run(Sub()
                   Dim f As F = Fx.Start()
                   Fx.Click(f, "btnP3_Click")
                   ' This month's grid shows today's column with the test taken today.
                   Assert.True(f.p3.dg.dg.Columns("d" & Today.Day).Visible)
                   Assert.Equal("T", f.p3.dg.dg.Item("d" & Today.Day, Array.IndexOf(Names(f.p3.dg), "Alice Pass")).Value)
                   Dim day As Date = Enumerable.Range(3, 10).Select(Function(k) Today.AddDays(-k)).First(Function(x) x.DayOfWeek <> DayOfWeek.Saturday AndAlso x.DayOfWeek <> DayOfWeek.Sunday)
                   Fx.Modal(Sub() Fx.Click(f.p3, "btnChooseMonth_Click"), , Sub(d)
                                                                             Dim m As dlg_month_choose = CType(d, dlg_month_choose)
                                                                             m.cbMonth.SelectedIndex = day.Month - 1
                                                                             m.cbYear.SelectedIndex = m.cbYear.FindStringExact(day.Year.ToString)
                                                                             Fx.Click(m, "btnSave_Click")
                                                                         End Sub)
                   Assert.Equal(day.Month, f.p3.m)
                   Dim alice As Integer = Array.IndexOf(Names(f.p3.dg), "Alice Pass")
                   Assert.Equal("T", f.p3.dg.dg.Item("d" & day.Day, alice).Value)
                   Fx.Click(f.p3, "btnShowTestCount_Click")
                   Assert.Equal("Y", R.read("attlog_showtestcount"))
                   Assert.Equal("1", f.p3.dg.dg.Item("d" & day.Day, alice).Value)
               End Sub)
    End Sub

    <Fact>
    Public Sub TimeClock_RecordsInDateRange()
        Fx.Run(Sub()
                   Dim f As F = Fx.Start()
                   Fx.Click(f, "btnP4_Click")
                   Assert.True(f.p4.Visible)
                   Assert.Equal(LinesIn("NORTAREL_RS_TC", 1, Today, Today.AddDays(1).AddSeconds(-1)).Length, f.p4.dg.RowCount)
                   Dim a As Date = Today.AddDays(-9), b As Date = Today.AddDays(-3)
                   Fx.Modal(Sub() Fx.Click(f.p4, "btnDateRange_Click"), , Sub(d) PickRange(d, a, b))
                   Dim want() As String = LinesIn("NORTAREL_RS_TC", 1, a, b.AddDays(1).AddSeconds(-1))
                   Assert.True(want.Length > 0)
                   Assert.Equal(want.Length, f.p4.dg.RowCount)
               End Sub)
    End Sub

    <Fact>
    Public Sub Refresh_AutoRefreshReloadsChangedFile_SummaryShowHide()
        Fx.Run(Sub()
                   Dim f As F = Fx.Start()
                   Fx.Click(f.p1, "btnAutoRefresh_Click")
                   Assert.True(f._autoRefesh) : Assert.Equal("Y", R.read("auto_refresh"))
                   Dim uf As String = Fx.AppDir() & "NORTAREL_RS_USER"
                   File.AppendAllText(uf, "Ivy New	P	F	" & Now.AddHours(-1).ToString("yyMMddHHmmss") & "	01	21	12:00	N	Test	Day	Red	North	-	U009	T009		" & vbCrLf)
                   File.SetLastWriteTime(uf, Now.AddMinutes(1))
                   Fx.Pump(1500) ' the auto refresh timer ticks each second
                   Assert.Contains("Ivy New", Names(f.p1.dg))
                   Assert.Equal("9", Sum(f.p1.dgS, "Users Displayed"))
                   Fx.Click(f, "btnSumShowHide_Click")
                   Assert.Equal("N", R.read("show_summary")) : Assert.True(f.p1.split.Panel2Collapsed)
                   Fx.Click(f, "btnSumShowHide_Click")
                   Assert.Equal("Y", R.read("show_summary")) : Assert.False(f.p1.split.Panel2Collapsed)
               End Sub)
    End Sub

    <Fact>
    Public Sub Filter_IncludeExclude_SavedAndAppliedAtNextStart()
        Fx.Run(Sub()
                   Dim f As F = Fx.Start()
                   Fx.Click(f.p1, "btnFilter_Click")
                   Dim d As dlg_filter = Application.OpenForms.OfType(Of dlg_filter).Single
                   d.lbCols.SelectedIndex = 7 ' Status
                   For Each v In {"Pass", "Fail"}
                       Dim i As Integer = d.dgV.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells("val").Value) = v).Index
                       Fx.ClickCell(d.dgV, "val", i)
                   Next
                   Fx.Click(d, "btnFilter_Click")
                   Assert.Equal({"Alice Pass", "Bob Fail"}, Names(f.p1.dg))
                   d.rbExc.Checked = True
                   Fx.Click(d, "btnFilter_Click")
                   Assert.Equal(6, f.p1.dg.RowCount)
                   Assert.DoesNotContain("Alice Pass", Names(f.p1.dg))
                   Assert.Equal("2", Sum(f.p1.dgS, "Users Filtered Out"))
                   d.Close() : f.Close()
                   f = Fx.Start()
                   Assert.Equal(6, f.p1.dg.RowCount)
               End Sub)
    End Sub

    <Fact>
    Public Sub Filter_LocationAndCertification_OfferTheValuesTheGridHolds()
        Fx.Run(Sub()
                   Dim uf As String = Fx.AppDir() & "NORTAREL_RS_USER"
                   File.WriteAllText(uf, File.ReadAllText(uf).Replace("North	-	U001", "North	301231	U001"))
                   ' No area is listed, so its list of values is empty.
                   Dim pf As String = Fx.AppDir() & "NORTAREL_RS_PREF"
                   File.WriteAllText(pf, File.ReadAllText(pf).Replace("gr2	North" & vbCrLf, "") & "cert	301231" & vbCrLf)
                   Dim f As F = Fx.Start()
                   Fx.Click(f.p1, "btnRefresh_Click")
                   Fx.Click(f.p1, "btnFilter_Click")
                   Dim d As dlg_filter = Application.OpenForms.OfType(Of dlg_filter).Single
                   Dim pick = Sub(pCol As Integer, pVal As String)
                                  d.lbCols.SelectedIndex = pCol
                                  Fx.ClickCell(d.dgV, "val", d.dgV.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells("val").Value) = pVal).Index)
                              End Sub
                   pick(4, "01") ' Location
                   pick(0, "31-Dec-2030") ' Certification Expire Date, each value once after the reload
                   Assert.Equal({"-", "31-Dec-2030"}, d.dgV.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells("val").Value)).ToArray)
                   Fx.Click(d, "btnFilter_Click")
                   Assert.Equal({"Alice Pass"}, Names(f.p1.dg))
               End Sub)
    End Sub

    <Fact>
    Public Sub Sort_KeysSavedReappliedAndDateHeaderClicks()
        Fx.Run(Sub()
                   Dim f As F = Fx.Start()
                   Fx.Modal(Sub() Fx.Click(f.p1, "btnSort_Click"), , Sub(x)
                                                                       Dim d As dlg_sort = CType(x, dlg_sort)
                                                                       d.cb1.SelectedIndex = d.cb1.FindStringExact("Department")
                                                                       d.cb2.SelectedIndex = d.cb2.FindStringExact("Shift")
                                                                       d.cb3.SelectedIndex = d.cb3.FindStringExact("Name")
                                                                       d.rbDesc.Checked = True : d.cbxDefault.Checked = True
                                                                       Fx.Click(d, "btnSort_Click")
                                                                   End Sub)
                   Dim want() As String = {"Eve Untested", "Bob Fail", "Hank Timeout", "Gina NotRequired", "Dan Leave", "Frank Periodic", "Carol Expired", "Alice Pass"}
                   Assert.Equal(want, Names(f.p1.dg))
                   Assert.Equal("Department^Shift^Name^", R.read("sortcol"))
                   Assert.Equal("D", R.read("sortdir"))
                   f.Close()
                   f = Fx.Start()
                   Assert.Equal(want, Names(f.p1.dg))
                   Fx.ClickCell(f.p1.dg.dg, "tdts", -1)
                   Assert.Equal("Gina NotRequired", Names(f.p1.dg)(0))
                   Assert.Equal("Bob Fail", Names(f.p1.dg).Last)
                   Fx.ClickCell(f.p1.dg.dg, "tdts", -1)
                   Assert.Equal("Bob Fail", Names(f.p1.dg)(0))
                   Assert.Equal(SortOrder.Descending, f.p1.dg.dg.Columns("tdts").HeaderCell.SortGlyphDirection)
               End Sub)
    End Sub

    <Fact>
    Public Sub Search_PartialExactAndWrap()
        Fx.Run(Sub()
                   Dim f As F = Fx.Start()
                   Dim hits As New List(Of String)
                   Fx.Modal(Sub() Fx.Click(f.p1, "btnSearch_Click"), "Yes", Sub(x)
                                                                                 Dim d As dlg_search = CType(x, dlg_search)
                                                                                 d.cb1.SelectedIndex = d.cb1.FindStringExact("Name")
                                                                                 d.tbVal.Text = "AN" : d.rbPart.Checked = True
                                                                                 For i As Integer = 1 To 4
                                                                                     Fx.Click(d, "btnSearch_Click")
                                                                                     hits.Add(CStr(f.p1.dg.dg.SelectedRows(0).Cells("nam").Value))
                                                                                 Next
                                                                                 d.rbExact.Checked = True : d.tbVal.Text = "dan"
                                                                                 Fx.Click(d, "btnSearch_Click")
                                                                                 d.tbVal.Text = "dan leave"
                                                                                 Fx.Click(d, "btnSearch_Click")
                                                                                 hits.Add(CStr(f.p1.dg.dg.SelectedRows(0).Cells("nam").Value))
                                                                             End Sub)
                   ' Hank, the last row, is found and at once the search offers to start again from the top.
                   Assert.Equal({"Dan Leave", "Frank Periodic", "Dan Leave", "Frank Periodic", "Dan Leave"}, hits.ToArray)
                   ' exact "dan": nothing after Frank, so again from the top, where nothing matches either
                   Assert.Equal(3, Fx.Msgs.Count)
                   Assert.Contains("end of list", Fx.Msgs(0)) : Assert.Contains("end of list", Fx.Msgs(1)) : Assert.Contains("not found", Fx.Msgs(2))
                   Assert.Equal("dan leave", R.read("ESD_Status_SearchVal"))
               End Sub)
    End Sub

    <Fact>
    Public Sub ColumnShowHide_SavedAndReappliedAtNextStart()
        Fx.Run(Sub()
                   Dim f As F = Fx.Start()
                   Fx.Modal(Sub() Fx.Click(f.p1, "btnShowHide_Click"), , Sub(x)
                                                                           Dim d As dlg_colHideShow = CType(x, dlg_colHideShow)
                                                                           For i As Integer = 0 To d.dgC.RowCount - 1
                                                                               If {"dep", "tdts"}.Contains(CStr(d.dgC._getVal("col", i))) Then Fx.ClickCell(d.dgC.dg, "val", i)
                                                                           Next
                                                                       End Sub)
                   Assert.False(f.p1.dg.dg.Columns("dep").Visible)
                   Assert.Contains("dep:N", R.read("ColShowHide_ESD_Status"))
                   f.Close()
                   f = Fx.Start()
                   Assert.False(f.p1.dg.dg.Columns("dep").Visible) : Assert.False(f.p1.dg.dg.Columns("tdts").Visible)
                   Assert.True(f.p1.dg.dg.Columns("shi").Visible)
               End Sub)
    End Sub

    <Fact>
    Public Sub UserDetail_ShowsProfileHistoryAndLeave()
        Fx.Run(Sub()
                   Dim f As F = Fx.Start()
                   Dim row As Integer = Array.IndexOf(Names(f.p1.dg), "Dan Leave")
                   Dim h As dlg_hist = Nothing, hist As Integer, leave As Integer
                   Fx.Modal(Sub() Fx.ClickCell(f.p1.dg.dg, "nam", row), , Sub(x)
                                                                              h = CType(x, dlg_hist)
                                                                              hist = h.dg.RowCount : leave = h.dgl.RowCount
                                                                          End Sub)
                   Assert.Equal("Leave", h.lStatus.Text)
                   Assert.Equal("U004", h.lUid.Text)
                   Assert.Equal("12 Hr. 00 Min.", h.lRet.Text)
                   Assert.Equal(File.ReadAllLines(Fx.AppDir() & "NORTAREL_RS_HIST").Count(Function(l) l.StartsWith("U004")), hist)
                   Assert.Equal(5, leave)
               End Sub)
    End Sub
End Class
