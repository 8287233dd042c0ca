Imports Xunit
Imports LandaLin

''' <summary>The jobs of MainForm and its Scan and System pages, from the program's start.</summary>
Public Class MainFormTests

    <Fact>
    Public Sub SmartlogsPortsBaudAndWaitAreSavedAndRestored()
        Dim bus As Smartlog.Bus = Nothing
        Dim port As String = Line({3}, bus)
        Try
            Ui.Run(Sub()
                       Dim f As MainForm = Ui.Start()
                       Assert.Equal(64, f.SmartlogList.Items.Count)
                       Assert.True(f.baud9600.Checked And f.btnNTO_2.Checked)
                       Ui.Click(f.AllSmartlogsBox)
                       Assert.Equal(64, f.SmartlogList.CheckedItems.Count)
                       Ui.Click(f.AllSmartlogsBox)
                       Assert.Equal(0, f.SmartlogList.CheckedItems.Count)
                       f.SmartlogList.SetItemChecked(5, True)
                       f.SmartlogList.SetItemChecked(12, True)
                       Ui.Click(f.btnCOMRefresh)
                       f.ComPortList.SetItemChecked(f.ComPortList.FindStringExact(port), True)
                       f.baud19200.PerformClick()
                       f.btnNTO_5.PerformClick()
                       Assert.Equal("Net Wait Time:  5 Sec ", f.btnNTO.Text)

                       f = Ui.Restart(f)
                       Assert.Equal({"05", "12"}, f.SmartlogList.CheckedItems.Cast(Of String).ToArray)
                       Assert.Equal({port}, f.ComPortList.CheckedItems.Cast(Of String).ToArray)
                       Assert.True(f.baud19200.Checked And Not f.baud9600.Checked)
                       Assert.Equal("Baud: 19200", f.btnBaud.Text)
                       Assert.True(f.btnNTO_5.Checked)
                       Assert.True(f._getPorts())
                       Assert.Equal({"/dev/ttyS" & port}, f._spPorts)

                       ' 10 s can be picked but is not kept: the next start falls back to 2 s.
                       f.btnNTO_10.PerformClick()
                       f = Ui.Restart(f)
                       Assert.True(f.btnNTO_2.Checked And Not f.btnNTO_10.Checked)
                   End Sub)
        Finally
            bus.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub PagesLogPaneSplittersAndPositionAreSaved()
        Ui.Run(Sub()
                   Dim f As MainForm = Ui.Start()
                   Assert.Equal(MainForm._pnlType.pScanP, f._pnlCur)
                   Assert.True(f._pnlScanP.Visible)
                   Assert.True(f.splitRight.Panel2Collapsed)
                   f.btnShowHideLog.PerformClick()
                   Assert.False(f.splitRight.Panel2Collapsed)

                   Ui.Click(f.btnSysCK)
                   Assert.True(f.SysCheckPanelView.Visible And Not f._pnlScanP.Visible)
                   Assert.True(f.splitRight.Panel2Collapsed)
                   ' No splitter is saved for the test page yet: it takes the fixed height and shows the log.
                   Ui.Click(f.btnTestr)
                   Assert.False(f.splitRight.Panel2Collapsed)
                   Ui.Click(f.btnSetup)
                   Assert.True(f._pnlSetup.Visible And Not f._pnlTestr.Visible)
                   Ui.Click(f.btnTestr)
                   Assert.True(f._pnlTestr.Visible And Not f._pnlSetup.Visible)
                   Assert.False(f.splitRight.Panel2Collapsed)

                   f.SplitLeft.SplitterDistance = 170
                   f.splitLog.SplitterDistance = 300
                   f.Location = New Point(40, 30)
                   f = Ui.Restart(f)
                   Assert.Equal(MainForm._pnlType.pTestr, f._pnlCur)
                   Assert.True(f.btnShowHideLog.Checked And Not f.splitRight.Panel2Collapsed)
                   Assert.Equal(170, f.SplitLeft.SplitterDistance)
                   Assert.Equal(300, f.splitLog.SplitterDistance)
                   ' Saved; Mono centres a CenterScreen form after Load, so it does not show there.
                   Assert.StartsWith("40:30:", MainForm.Registry.read("app_pos_MainForm_LandaLin"))
               End Sub)
    End Sub

    <Fact>
    Public Sub ScanOfTwoStandInNodesFillsTheGridAndAnAbsentNodeIsOffline()
        Dim bus As Smartlog.Bus = Nothing
        Dim port As String = Line({3, 5}, bus)
        Try
            bus.Nodes(5).Firmware = "4.21"
            bus.Nodes(5).PinEnabled = "Y"
            bus.Nodes(5).ClockOffset = TimeSpan.FromHours(-2)
            Ui.Run(Sub()
                       MainForm.Registry.write("com_wait", "500")
                       Dim f As MainForm = Ui.Start()
                       ' Nothing checked: the scan asks for the Smartlogs and the ports in its dialogs.
                       Ui.Answer = Function(w)
                                       If TypeOf w Is dlg_select_multi_sl Then
                                           For Each i As Integer In {3, 5, 7}
                                               DirectCast(w, dlg_select_multi_sl).lbSL.SetItemChecked(i, True)
                                           Next
                                           DirectCast(w, dlg_select_multi_sl).btnSelect.PerformClick()
                                       ElseIf TypeOf w Is dlg_select_ports Then
                                           Dim d As dlg_select_ports = w
                                           d.lbCP.SetItemChecked(d.lbCP.FindStringExact(port), True)
                                           d.btnSelect.PerformClick()
                                       End If
                                       Return True
                                   End Function
                       f._pnlScanP.btnScan.PerformClick()
                       Assert.Equal({"03", "05", "07"}, f.SmartlogList.CheckedItems.Cast(Of String).ToArray)
                       Assert.Equal({port}, f.ComPortList.CheckedItems.Cast(Of String).ToArray)

                       Dim g As uc__ancestor_dg = f._pnlScanP.ResultGrid
                       Assert.Equal(3, g._rowCount)
                       Dim v = Function(c As String, r As Integer) CStr(g._getValue(c, r))
                       Assert.Equal("/dev/ttyS" & port & vbCrLf & "Online", v("status", 0))
                       Assert.Equal("SlV5" & vbCrLf & "5.10", v("firm", 0))
                       Assert.Equal("SlV4" & vbCrLf & "4.21", v("firm", 1))
                       Assert.Equal("02 / 08", v("ids", 0))
                       Assert.Equal("3", v("idcount", 0))
                       Assert.Equal("Wrist Strap Only", v("deftest", 0))
                       Assert.Equal("3 sec", v("relay", 0))
                       Assert.Equal("No", v("pin", 0))
                       Assert.Equal("Yes", v("pin", 1))
                       Assert.Equal("Enabled" & vbCrLf & "(3) Retries", v("retry", 0))
                       Assert.Equal("No", v("tc", 0))
                       Assert.Equal(Now.AddDays(-1).ToString("yy/MM/dd"), v("lastsync", 0).Substring(0, 8))
                       Assert.StartsWith("SN=901000000005" & vbCrLf & "MF-Mode(0)" & vbCrLf & "ID Min 1" & vbCrLf & "ID Max 999999999", v("other", 1))
                       Assert.InRange(CDbl(g.dg.Rows(1).Tag), -7202000, -7199000)
                       Assert.Equal(Now.AddHours(-2).ToString("dd-MMM-yyyy hh"), v("time", 1).Substring(0, 14))
                       Assert.Equal("Offline", v("status", 2))
                       Assert.Equal("?", v("firm", 2))

                       Dim rpt As dlg_report = Nothing
                       Ui.Answer = Function(w)
                                       If TypeOf w Is dlg_report Then rpt = w
                                       Return False
                                   End Function
                       f._pnlScanP.btnReport.PerformClick()
                       Assert.Contains("Offline", rpt.rpt._txtGet(_cReport._delim.tab))
                   End Sub)
        Finally
            bus.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub SystemPageShowsTheSystemRowsAndRefreshes()
        Ui.Run(Sub()
                   Dim f As MainForm = Ui.Start()
                   Ui.Click(f.btnSysCK)
                   Dim p As uc_sysck = f.SysCheckPanelView
                   Dim rows = Function() Enumerable.Range(0, p.SystemGrid._rowCount).Select(Function(r) p.SystemGrid._getValue(0, r) & "|" & p.SystemGrid._getValue(1, r) & "|" & p.SystemGrid._getValue(2, r)).ToArray
                   Dim before = rows()
                   Assert.Contains("Computer|Name|" & Environment.MachineName, before)
                   Assert.Contains("Registry Test|Status|Write - PASS, Read - PASS", before)
                   Assert.Contains(before, Function(r) r.StartsWith("User|Name|"))
                   Assert.Contains(before, Function(r) r.StartsWith("OS|Ver/Name/Type|"))
                   Assert.Contains(before, Function(r) r.StartsWith("Date/Time|Time Zone|GMT "))
                   Assert.True(p.ProcessGrid._rowCount > 0)
                   Assert.Equal(p.ProcessGrid._rowCount.ToString, CStr(p.ProcessSummaryGrid._getValue("pcnt", 0)))

                   p.SystemGrid._clearData()
                   p.btnRefresh.PerformClick()
                   Assert.Equal(before.Length, rows().Length)
               End Sub)
    End Sub

    <Fact>
    Public Sub LogPanesShowCommandsAndRepliesCopyAndClear()
        Dim bus As Smartlog.Bus = Nothing
        Dim port As String = Line({3}, bus)
        Try
            Ui.Run(Sub()
                       MainForm.Registry.write("app_debug", "Y")
                       MainForm.Registry.write("app_logvis", "Y")
                       Dim f As MainForm = Ui.Start()
                       Assert.False(f.splitLog.Panel2Collapsed)
                       Dim x3 As New SmartlogDevice(3)
                       Assert.True(x3._checkX3Ver("/dev/ttyS" & port, True))
                       Dim main = Function() f.logMain.Grid.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(1).Value)).ToArray
                       Dim sr = Function() f.logDebug.Grid.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(1).Value)).ToArray
                       Assert.Equal("SL:03 /dev/ttyS" & port & " Get Version", main()(0))
                       Assert.Equal({"REC 5.10<cr>", "SND <esc>S03<esc>V?<cr>"}, sr().Take(2).ToArray)

                       f.logDebug.btnLogCopy.PerformClick()
                       Assert.StartsWith("0003" & vbTab & "REC 5.10<cr>" & vbNewLine & "0002" & vbTab & "SND <esc>S03<esc>V?<cr>", Clipboard.GetText)
                       Assert.EndsWith(vbNewLine & vbNewLine & "LandaLin " & f._appVer, Clipboard.GetText)
                       Dim rpt As dlg_report = Nothing
                       Ui.Answer = Function(w)
                                       If TypeOf w Is dlg_report Then rpt = w
                                       Return False
                                   End Function
                       f.logDebug.btnReport.PerformClick()
                       Assert.Contains("SND <esc>S03<esc>V?<cr>", rpt.rpt._txtGet(_cReport._delim.tab))
                       Ui.Seen.Clear()
                       f.logMain.btnLogClear.PerformClick()
                       Assert.Empty(main())
                       f.logMain.btnLogCopy.PerformClick()
                       Assert.Equal({"Log empty"}, Ui.Seen)

                       ' The debug setting is kept under the one name load reads.
                       f.btnShowDebugControls.PerformClick()
                       f = Ui.Restart(f)
                       Assert.False(f._appDebug)
                       Assert.True(f.splitLog.Panel2Collapsed)
                   End Sub)
        Finally
            bus.Dispose()
        End Try
    End Sub
End Class
