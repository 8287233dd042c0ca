Imports Xunit
Imports LandaLin

''' <summary>
''' The Setup page and the Test page (ID list, download, ID read, data read, export), each from the
''' program's start against two stand-in units (nodes 01 and 02) on one serial line.
''' </summary>
Public Class SetupTestPageTests
    Private _bus As Smartlog.Bus

    ''' <summary>Starts the program with nodes 01 and 02 and the stand-in's port checked, on pPage.</summary>
    Private Function _open(ByVal pPage As String) As MainForm
        Dim port As String = Line(New Integer() {1, 2}, _bus)
        Dim f As MainForm = Start()
        f.SmartlogList.SetItemChecked(1, True)
        f.SmartlogList.SetItemChecked(2, True)
        f.ComPortList.SetItemChecked(f.ComPortList.FindStringExact(port), True)
        Click(If(pPage = "setup", CType(f.btnSetup, Control), f.btnTestr))
        Pump(100)
        Return f
    End Function
    Private Sub _run(ByVal pBody As Action)
        Try
            Run(pBody)
        Finally
            If _bus IsNot Nothing Then _bus.Dispose()
        End Try
    End Sub
    ''' <summary>Picks pNode in dlg_select_sl, answers Yes to message boxes, OK to dlg_minmaxid.</summary>
    Private Function _answer(ByVal pNode As String) As Func(Of Form, Boolean)
        Return Function(d As Form)
                   If TypeOf d Is dlg_select_sl Then
                       Dim s As dlg_select_sl = d
                       s.lbSL.SetItemChecked(s.lbSL.Items.IndexOf(pNode), True)
                       s.btnRead.PerformClick()
                       Return True
                   End If
                   If TypeOf d Is dlg_minmaxid Then DirectCast(d, dlg_minmaxid).btnContinue.PerformClick() : Return True
                   If d.GetType.Name = "MessageBoxForm" AndAlso Not d.Text.Contains("Complete") Then d.DialogResult = DialogResult.Yes : Return True
                   Return False
               End Function
    End Function
    Private Function _ids(ByVal pNode As Integer) As String
        Return String.Join(",", _bus.Nodes(pNode).Ids)
    End Function
    Private Sub _list(ByVal t As uc_testr, ByVal pMin As Integer, ByVal pMax As Integer, ByVal pTest As String)
        t.dgIDD._clearData()
        t.cbIDMin.Value = pMin : t.cbIDMax.Value = pMax
        t.cbDef.SelectedItem = pTest
        t.btnAdd.PerformClick()
    End Sub

    <Fact>
    Public Sub Setup_ReadsChangesAndSavesToAllSelected()
        _run(Sub()
                 Dim f As MainForm = _open("setup")
                 Dim s As uc_setup = f._pnlSetup
                 s.btnRead.PerformClick()
                 Assert.Equal(2, s.dgSL._rowCount)
                 Assert.Equal("Wrist Strap Only", s.cbTest.Text)
                 Assert.Equal("3 sec", s.cbRelay.Text)
                 s.cbTest.SelectedItem = "User Choice" : s.cbRelay.SelectedItem = "0.5 sec"
                 s.cbxPin.Checked = True : s.nudRetry.Value = 5 : s.cbxTC.Checked = True
                 s.cbMemFull.SelectedIndex = 1 : s.tbIDMin.Text = "10" : s.tbIDMax.Text = "20"
                 s.btnSave.PerformClick()
                 For Each n As Integer In New Integer() {1, 2}
                     Dim d As Smartlog.Node = _bus.Nodes(n)
                     Assert.Equal("199|005|Y|5|Y|1|10|20", String.Join("|", d.DefaultTest, d.RelayTime, d.PinEnabled, d.PinRetries, d.TimeClock, d.MemoryFullMode, d.IdMin, d.IdMax))
                     Assert.StartsWith(Now.ToString("yyMMdd"), d.LastSync)
                 Next
                 ' Read back after the save.
                 Assert.Equal("User Choice", s.dgSL._getValue("deftest", 1))
             End Sub)
    End Sub

    <Fact>
    Public Sub Setup_SetSNInDebugAndMasterReset()
        _run(Sub()
                 Dim f As MainForm = _open("setup")
                 Dim s As uc_setup = f._pnlSetup
                 f.btnShowDebugControls.PerformClick()
                 Assert.True(s.btnDebugSetSN.Visible)
                 Answer = Function(d As Form)
                              If TypeOf d Is dlg_edit_text Then
                                  DirectCast(d, dlg_edit_text).tbTxt.Text = "901234567890"
                                  DirectCast(d, dlg_edit_text).btnSave.PerformClick()
                                  Return True
                              End If
                              Return _answer("02")(d)
                          End Function
                 s.btnDebugSetSN.PerformClick()
                 Assert.Equal("901234567890", _bus.Nodes(2).SerialNumber)
                 Assert.Equal("901000000001", _bus.Nodes(1).SerialNumber)

                 _bus.Nodes(1).Baud = "38400" : _bus.Nodes(2).Baud = "38400"
                 Dim text As String = ""
                 Answer = Function(d As Form)
                              If Not TypeOf d Is dlg_master_reset Then Return False
                              Dim m As dlg_master_reset = d
                              text = m.LabellNNN.Text
                              m.cbxV4Baud.Checked = False
                              m.btnOK.PerformClick()
                              Return True
                          End Function
                 s.btnMasterReset.PerformClick()
                 Assert.Equal("You are about to reset 2 Smartlog(s)", text)
                 For Each n As Integer In New Integer() {1, 2}
                     Dim d As Smartlog.Node = _bus.Nodes(n)
                     Assert.Equal("199|000|9600|0|0", String.Join("|", d.DefaultTest, d.RelayTime, d.Baud, d.Ids.Count, d.Transactions.Count))
                 Next
             End Sub)
    End Sub

    <Fact>
    Public Sub TestPage_IDList()
        _run(Sub()
                 Dim f As MainForm = _open("test")
                 Dim t As uc_testr = f._pnlTestr
                 _list(t, 1, 5, "Footwear Only")
                 Assert.Equal(5, t.dgIDD._rowCount)
                 Assert.Equal("066", t.dgIDD._getValue("cd", 4))
                 t.dgIDD._clickRow = 2 : t.btn003.PerformClick()
                 Assert.Equal("003|Access Denied (Log)", t.dgIDD._getValue("cd", 2) & "|" & t.dgIDD._getValue("des", 2))
                 t.dgIDD._clickRow = 0 : t.btnDeleteThisID.PerformClick()
                 Assert.Equal("2", t.dgIDD._getValue("id", 0))
                 t.btn9TestIds.PerformClick()
                 Assert.Equal(7, t.dgIDD._rowCount)
                 Answer = _answer("")
                 t.btnClearIds.PerformClick()
                 Assert.Equal(0, t.dgIDD._rowCount)

                 ' From a text file: zero-padded to the longest line, bounds confirmed in dlg_minmaxid,
                 ' then added to the units (dlg_askAddDeleteReplace) with that search range.
                 Dim fn As String = IO.Path.Combine(Temp, "ids.txt")
                 IO.File.WriteAllLines(fn, New String() {"7", "120", "45"})
                 Dim bounds As String = ""
                 Answer = Function(d As Form)
                              If TypeOf d Is dlg_minmaxid Then bounds = DirectCast(d, dlg_minmaxid).tbIDMin.Text & "-" & DirectCast(d, dlg_minmaxid).tbIDMax.Text
                              If d.Text = "Open" Then Return _chooseFile(d, fn)
                              If TypeOf d Is dlg_askAddDeleteReplace Then DirectCast(d, dlg_askAddDeleteReplace).btnAdd.PerformClick() : Return True
                              Return _answer("")(d)
                          End Function
                 t.btnFileLoad.PerformClick()
                 Assert.Equal("007-120", bounds)
                 Assert.Equal("007,120,045", String.Join(",", Enumerable.Range(0, t.dgIDD._rowCount).Select(Function(r) CStr(t.dgIDD._getValue("id", r)))))
                 Assert.Equal("007066,120066,045066|007|120", String.Join(",", _bus.Nodes(2).Ids.Skip(3)) & "|" & _bus.Nodes(2).IdMin & "|" & _bus.Nodes(2).IdMax)
             End Sub)
    End Sub

    <Fact>
    Public Sub TestPage_AddDemoIDsIsReachableWithTheMouse()
        _run(Sub()
                 Dim f As MainForm = _open("test")
                 Dim t As uc_testr = f._pnlTestr
                 Dim s As ToolStrip = t.ToolStrip4
                 If t.btn9TestIds.Placement = ToolStripItemPlacement.Overflow Then
                     _mouseClick(s, s.OverflowButton)
                     s = s.OverflowButton.DropDown
                 End If
                 _mouseClick(s, t.btn9TestIds)
                 Assert.Equal(7, t.dgIDD._rowCount)
             End Sub)
    End Sub
    ''' <summary>Moves the mouse onto pItem's middle in pStrip, which must show it there, and clicks.</summary>
    Private Sub _mouseClick(ByVal pStrip As ToolStrip, ByVal pItem As ToolStripItem)
        Dim p As New Point(pItem.Bounds.X + pItem.Width \ 2, pItem.Bounds.Y + pItem.Height \ 2)
        Assert.True(pStrip.ClientRectangle.Contains(p), pItem.Text & " at " & p.ToString & " lies outside " & pStrip.ClientRectangle.ToString)
        Dim m As New MouseEventArgs(MouseButtons.Left, 1, p.X, p.Y, 0)
        For Each ev As String In {"OnMouseMove", "OnMouseDown", "OnMouseUp"}
            GetType(ToolStrip).GetMethod(ev, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(pStrip, New Object() {m})
        Next
        Pump(100)
    End Sub

    ''' <summary>Types the path into Mono's file dialog and presses its Open button.</summary>
    Private Function _chooseFile(ByVal d As Form, ByVal pFile As String) As Boolean
        Dim all As New List(Of Control)
        Dim walk As Action(Of Control) = Sub(c As Control)
                                             all.Add(c)
                                             For Each k As Control In c.Controls : walk(k) : Next
                                         End Sub
        walk(d)
        all.OfType(Of ComboBox).First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = pFile
        all.OfType(Of Button).First(Function(b) b.Text.Replace("&", "") = "Open").PerformClick()
        Return True
    End Function

    <Fact>
    Public Sub TestPage_DownloadReplaceAddDeleteClearAndMinMax()
        _run(Sub()
                 Dim f As MainForm = _open("test")
                 Dim t As uc_testr = f._pnlTestr
                 Answer = _answer("")
                 _list(t, 8, 10, "Wrist Strap Only")
                 t.btnDownloadReplace.PerformClick()
                 Assert.Equal("8048,9048,10048", _ids(1))
                 Assert.Equal(_ids(1), _ids(2))
                 ' The search range from the list, compared zero-padded to the longest ID.
                 Assert.Equal("08|10", _bus.Nodes(2).IdMin & "|" & _bus.Nodes(2).IdMax)
                 Assert.Equal("2", MainForm.Registry.read("last_idlength_test"))
                 _list(t, 10, 11, "Footwear Only")
                 t.btnDownloadAddOrUpdate.PerformClick()
                 Assert.Equal("8048,9048,10066,11066", _ids(2))
                 _list(t, 8, 8, "Footwear Only")
                 t.btnDownloadDelete.PerformClick()
                 Assert.Equal("9048,10066,11066", _ids(1))
                 Assert.Equal(_ids(1), _ids(2))

                 Answer = Function(d As Form)
                              If Not TypeOf d Is dlg_minmaxid Then Return False
                              DirectCast(d, dlg_minmaxid).tbIDMin.Text = "5"
                              DirectCast(d, dlg_minmaxid).tbIDMax.Text = "900"
                              DirectCast(d, dlg_minmaxid).btnContinue.PerformClick()
                              Return True
                          End Function
                 t.btnSetMinMax.PerformClick()
                 Assert.Equal("5|900", _bus.Nodes(1).IdMin & "|" & _bus.Nodes(1).IdMax)
                 Assert.Equal("5|900", _bus.Nodes(2).IdMin & "|" & _bus.Nodes(2).IdMax)

                 Answer = _answer("")
                 t.btnSLClearIDs.PerformClick()
                 Assert.Equal("|", _ids(1) & "|" & _ids(2))
             End Sub)
    End Sub

    <Fact>
    Public Sub TestPage_DownloadOfAnIDStartingWithEKeepsTheOtherIDs()
        _run(Sub()
                 Dim f As MainForm = _open("test")
                 Dim t As uc_testr = f._pnlTestr
                 Dim fn As String = IO.Path.Combine(Temp, "ide.txt")
                 IO.File.WriteAllLines(fn, New String() {"E2024"})
                 Answer = Function(d As Form)
                              If d.Text = "Open" Then Return _chooseFile(d, fn)
                              If TypeOf d Is dlg_askAddDeleteReplace Then DirectCast(d, dlg_askAddDeleteReplace).btnAdd.PerformClick() : Return True
                              Return _answer("")(d)
                          End Function
                 t.btnFileLoad.PerformClick()
                 Assert.Matches("^00000101048,00000102066,00000103129,E2024\d{3}$", _ids(1))
             End Sub)
    End Sub

    <Fact>
    Public Sub TestPage_DownloadToV3TakesNumericIDsAndNoAddOrDelete()
        _run(Sub()
                 Dim f As MainForm = _open("test")
                 Dim t As uc_testr = f._pnlTestr
                 _bus.Nodes(1).Firmware = "3.05"
                 Answer = _answer("")
                 _list(t, 7, 7, "Footwear Only")
                 t.btnDebugAdd10AlphaIDs.PerformClick()
                 t.btnDownloadReplace.PerformClick()
                 ' "ABC001" goes to the V3 unit as "000001", the same ID as the list's "000001".
                 Assert.Equal("7066,000001066,000002066,000003066", String.Join(",", _bus.Nodes(1).Ids.Take(4)))
                 Assert.Equal(11, _bus.Nodes(1).Ids.Count)
                 Assert.Equal("7066,000001066,000002066,ABC001066", String.Join(",", _bus.Nodes(2).Ids.Take(4)))
                 Assert.Equal("1", _bus.Nodes(1).IdMin)
                 Dim before As String = _ids(1)
                 t.btnDownloadDelete.PerformClick()
                 Assert.Equal(before, _ids(1))
                 Assert.Empty(_bus.Nodes(2).Ids)
             End Sub)
    End Sub

    <Fact>
    Public Sub TestPage_IDReadOfDownloadedListAndReport()
        _run(Sub()
                 Dim f As MainForm = _open("test")
                 Dim t As uc_testr = f._pnlTestr
                 Answer = _answer("02")
                 ' The 8-character ID comes last.
                 _list(t, 9999999, 10000000, "Footwear And Wrist")
                 _idsWhole(t.dgIDD)
                 t.btnDebugAdd10AlphaIDs.PerformClick()
                 t.btnDownloadReplace.PerformClick()
                 t.btnSLReadIDs.PerformClick()
                 Assert.Equal(14, t.dgIDR._rowCount)
                 _idsWhole(t.dgIDR)
                 For r As Integer = 0 To t.dgIDD._rowCount - 1
                     Assert.Equal(t.dgIDD._getValue("id", r) & "|" & t.dgIDD._getValue("des", r), t.dgIDR._getValue("id", r) & "|" & t.dgIDR._getValue("des", r))
                 Next
                 Assert.EndsWith("Smartlog 02", t.dgIDR.lFoot.Text)
                 Dim rpt As String = ""
                 Answer = Function(d As Form)
                              If TypeOf d Is dlg_report Then rpt = d.Text & vbLf & DirectCast(d, dlg_report).rpt._txtGet(_cReport._delim.tab)
                              Return False
                          End Function
                 t.btnRptIDRead.PerformClick()
                 Assert.StartsWith("ID Read - Smartlog 02", rpt)
                 Assert.Contains("ABC010", rpt)
             End Sub)
    End Sub

    ''' <summary>Each ID of pList fits in its Test ID column, inside the cell's padding.</summary>
    Private Sub _idsWhole(ByVal pList As uc__ancestor_dg)
        For Each r As DataGridViewRow In pList.dg.Rows
            Dim c As DataGridViewCell = r.Cells("id")
            Assert.True(c.OwningColumn.Width >= TextRenderer.MeasureText(CStr(c.Value), c.InheritedStyle.Font).Width + c.InheritedStyle.Padding.Horizontal, CStr(c.Value) & " cut at width " & c.OwningColumn.Width)
        Next
    End Sub

    <Fact>
    Public Sub TestPage_DataReadResetClearAndReport()
        _run(Sub()
                 Dim f As MainForm = _open("test")
                 Dim t As uc_testr = f._pnlTestr
                 Dim held As String = String.Join(",", _bus.Nodes(1).Transactions)
                 Answer = _answer("01")
                 t.btnTestRead.PerformClick()
                 Assert.Equal(3, t.dgTR._rowCount)
                 Assert.Equal(held, String.Join(",", Enumerable.Range(0, 3).Select(Function(r) CStr(t.dgTR._getValue("raw", r)))))
                 Assert.Equal("00000101|WRIST PASS", t.dgTR._getValue("id", 0) & "|" & t.dgTR._getValue("dat", 0))
                 Assert.Equal("FOOT AND WRIST PASS", t.dgTR._getValue("dat", 2))
                 Assert.Equal(" Data Read - Smartlog 01", t.lDataReadTitle.Text)
                 Dim rpt As String = ""
                 Answer = Function(d As Form)
                              If TypeOf d Is dlg_report Then rpt = d.Text
                              Return False
                          End Function
                 t.btnRptTRRead.PerformClick()
                 Assert.Equal("Test Read - Smartlog 01", rpt)

                 Answer = _answer("01")
                 t.btnTestReadReset.PerformClick()
                 Assert.Equal(3, t.dgTR._rowCount)
                 Assert.Empty(_bus.Nodes(1).Transactions)
                 Assert.Equal(3, _bus.Nodes(2).Transactions.Count)
                 t.btnTRClear.PerformClick()
                 Assert.Empty(_bus.Nodes(2).Transactions)
                 t.btnTRClearScreen.PerformClick()
                 Assert.Equal(0, t.dgTR._rowCount)
             End Sub)
    End Sub

    <Fact>
    Public Sub TestPage_UnitNotOnLineIsReported()
        _run(Sub()
                 Dim f As MainForm = _open("test")
                 Dim t As uc_testr = f._pnlTestr
                 f.SmartlogList.SetItemChecked(1, False)
                 f.SmartlogList.SetItemChecked(2, False)
                 f.SmartlogList.SetItemChecked(5, True)
                 t.btnTestRead.PerformClick()
                 Assert.Single(Seen)
                 Assert.Equal("Tests = 0   Smartlog 05", t.dgTR.lFoot.Text)
             End Sub)
    End Sub

    <Fact>
    Public Sub TestPage_ExportToTeam()
        _run(Sub()
                 Dim f As MainForm = _open("test")
                 Dim t As uc_testr = f._pnlTestr
                 Dim dir As String = IO.Path.Combine(Temp, "exp" & Guid.NewGuid.ToString("N"))
                 IO.Directory.CreateDirectory(dir)
                 MainForm.Registry.write("dir_exp", dir)
                 Answer = _answer("02")
                 t.btnTestRead.PerformClick()
                 ' The folder dialog opens on dir_exp; OK keeps it.
                 Answer = Function(d As Form)
                              If TypeOf d Is dlg_select_sl Then Return False
                              If d.GetType.Name = "MessageBoxForm" Then Return False
                              d.DialogResult = DialogResult.OK
                              Return True
                          End Function
                 t.btnExpTrans.PerformClick()
                 Dim files() As String = IO.Directory.GetFiles(dir, "NORTAREL_SL_02_TxExp_*.txt")
                 Assert.Single(files)
                 Dim lines() As String = IO.File.ReadAllLines(files(0))
                 Assert.Equal("02" & vbTab & "3", lines(0))
                 Assert.Equal(_bus.Nodes(2).Transactions.ToArray, lines.Skip(1).ToArray)
             End Sub)
    End Sub
End Class
