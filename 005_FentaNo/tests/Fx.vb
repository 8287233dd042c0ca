Imports System.IO
Imports System.Threading
Imports Xunit
Imports FentaNo

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Test helpers for FentaNo: a private emulated registry (MONO_REGISTRY_PATH, set before any
''' registry use), data files beside the exe written relative to now, each test on its own STA
''' thread (fresh default forms), and answers for the message boxes and dialogs the code opens.
''' </summary>
Public Module Fx
    Public ReadOnly RegDir As String = _setReg()
    Private Function _setReg() As String
        Dim d As String = Path.Combine(Path.GetTempPath(), "fentano-tests-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(d)
        Environment.SetEnvironmentVariable("MONO_REGISTRY_PATH", d)
        Return d
    End Function

    ''' <summary>The folder the program reads its files from (F._appDir).</summary>
    Public Function AppDir() As String
        Return FentaNo.My.MyProject.Application.Info.DirectoryPath & Path.DirectorySeparatorChar
    End Function

    ''' <summary>Messages shown through MsgBox during the test, in order.</summary>
    Public Msgs As New List(Of String)

    ''' <summary>Runs pBody on a fresh STA thread with fresh data files and an empty registry key.</summary>
    Public Sub Run(ByVal pBody As Action)
        Dim reg As String = RegDir
        ' (_cREGISTRY.deleteAll finds no values on Mono: its key path ends with "\")
        Using k As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.LocalMachine.CreateSubKey("Software\NORTAREL")
            For Each v As String In k.GetValueNames : k.DeleteValue(v) : Next
        End Using
        For Each p In Directory.GetFiles(AppDir(), "T5RS_*.t5t") : File.Delete(p) : Next
        WriteData(Now)
        Msgs.Clear()
        Dim err As Exception = Nothing
        Dim t As New Thread(Sub()
                                Try
                                    pBody()
                                Catch ex As Exception
                                    err = ex
                                Finally
                                    For Each f As Form In Application.OpenForms.Cast(Of Form).ToArray
                                        f.Dispose()
                                    Next
                                End Try
                            End Sub)
        t.SetApartmentState(ApartmentState.STA)
        t.IsBackground = True
        t.Start()
        If Not t.Join(25000) Then Throw New TimeoutException("UI test did not finish")
        If err IsNot Nothing Then Throw New Exception(err.ToString, err)
    End Sub

    Public Sub Pump(ByVal pMs As Integer)
        Dim sw As Stopwatch = Stopwatch.StartNew()
        Do
            Application.DoEvents()
            Thread.Sleep(10)
        Loop While sw.ElapsedMilliseconds < pMs
    End Sub

    ''' <summary>The program's main form (its default instance) shown as the program's start does.</summary>
    Public Function Start() As F
        Dim f As F = FentaNo.My.MyProject.Forms.F
        f.Show()
        Pump(300)
        Return f
    End Function

    ''' <summary>
    ''' Clicks, as the user does, the control or tool strip item of pObj that handler pHandler is named
    ''' after: "btnSave_Click" clicks btnSave, "tsCopy_ButtonClick" the button part of split button tsCopy.
    ''' </summary>
    Public Sub Click(ByVal pObj As Control, ByVal pHandler As String)
        Dim n As String = pHandler.Substring(0, pHandler.LastIndexOf("_"c))
        Dim c As Control = pObj.Controls.Find(n, True).FirstOrDefault
        If c IsNot Nothing Then Click(c) : Exit Sub
        Dim it As ToolStripItem = _all(pObj).OfType(Of ToolStrip).SelectMany(Function(s) _items(s.Items)).FirstOrDefault(Function(i) i.Name = n)
        If it Is Nothing Then Throw New ArgumentException(n & " not found on " & pObj.Name)
        If Not pHandler.EndsWith("_ButtonClick") Then Click(it) : Exit Sub
        _clickable(it)
        CType(it, ToolStripSplitButton).PerformButtonClick()
    End Sub
    ''' <summary>Clicks a button or tool strip item (PerformClick) or another control (the mouse).</summary>
    Public Sub Click(ByVal pItem As Object)
        If TypeOf pItem Is ToolStripItem Then
            _clickable(CType(pItem, ToolStripItem))
            CType(pItem, ToolStripItem).PerformClick()
            Exit Sub
        End If
        Dim c As Control = CType(pItem, Control)
        If Not c.Visible OrElse Not c.Enabled Then Throw New InvalidOperationException(c.Name & " is hidden or disabled")
        If TypeOf c Is IButtonControl Then CType(c, IButtonControl).PerformClick() Else MouseClick(c, New Point(2, 2))
    End Sub
    Private Sub _clickable(ByVal pItem As ToolStripItem)
        ' Mono's PerformClick clicks even a hidden or disabled item; the user cannot.
        If Not pItem.Enabled OrElse Not pItem.Available OrElse (TypeOf pItem.Owner IsNot ToolStripDropDown AndAlso Not pItem.Owner.Visible) Then
            Throw New InvalidOperationException(pItem.Name & " is hidden or disabled")
        End If
    End Sub
    Private Iterator Function _items(ByVal pItems As ToolStripItemCollection) As IEnumerable(Of ToolStripItem)
        For Each i As ToolStripItem In pItems
            Yield i
            If TypeOf i Is ToolStripDropDownItem Then
                For Each j In _items(CType(i, ToolStripDropDownItem).DropDownItems) : Yield j : Next
            End If
        Next
    End Function
    ''' <summary>A left click at client point pAt as it reaches the control: the button down and up messages.</summary>
    Public Sub MouseClick(ByVal pC As Control, ByVal pAt As Point)
        For Each m As Integer In {&H201, &H202} ' WM_LBUTTONDOWN, WM_LBUTTONUP
            Dim msg As Message = Message.Create(pC.Handle, m, New IntPtr(If(m = &H201, 1, 0)), New IntPtr((pAt.Y << 16) Or pAt.X))
            pC.WindowTarget.OnMessage(msg)
        Next
    End Sub
    ''' <summary>Clicks a grid's cell in column pCol, row pRow (-1: the column header), scrolled into view.</summary>
    Public Sub ClickCell(ByVal pDG As DataGridView, ByVal pCol As String, ByVal pRow As Integer)
        If pRow >= 0 AndAlso Not pDG.Rows(pRow).Displayed Then pDG.FirstDisplayedScrollingRowIndex = pRow
        Dim r As Rectangle = pDG.GetCellDisplayRectangle(pDG.Columns(pCol).Index, pRow, True)
        If r.IsEmpty Then Throw New InvalidOperationException("cell " & pCol & "," & pRow & " is not shown")
        MouseClick(pDG, New Point(r.X + r.Width \ 2, r.Y + r.Height \ 2))
    End Sub

    ''' <summary>
    ''' While pBody runs, every message box is answered by its button whose text holds pAnswer (its
    ''' text kept in Msgs) and every other modal dialog is handed to pOnDialog and then closed.
    ''' </summary>
    Public Sub Modal(ByVal pBody As Action, Optional ByVal pAnswer As String = "OK", Optional ByVal pOnDialog As Action(Of Form) = Nothing)
        Dim seen As New HashSet(Of Form)
        Dim err As Exception = Nothing
        Dim tm As New Windows.Forms.Timer With {.Interval = 100}
        AddHandler tm.Tick, Sub()
                                For Each f As Form In Application.OpenForms.Cast(Of Form).ToArray
                                    If Not f.Modal OrElse seen.Contains(f) Then Continue For
                                    seen.Add(f)
                                    If f.GetType.Name.Contains("MessageBox") Then
                                        Dim fi = f.GetType.GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                                        Msgs.Add(If(fi Is Nothing, f.Text, CStr(fi.GetValue(f))))
                                        Dim bs() As Button = _all(f).OfType(Of Button).ToArray
                                        Dim b As Button = bs.FirstOrDefault(Function(x) x.Text.Replace("&", "").Contains(pAnswer))
                                        If b Is Nothing Then b = bs.FirstOrDefault
                                        If b IsNot Nothing Then b.PerformClick() Else f.Close()
                                    Else
                                        ' Outside the tick, so message boxes the handler opens are answered by later ticks.
                                        f.BeginInvoke(Sub()
                                                          Try
                                                              If pOnDialog IsNot Nothing Then pOnDialog(f)
                                                          Catch ex As Exception
                                                              err = ex
                                                          End Try
                                                          If Not f.IsDisposed AndAlso f.Visible Then f.Close()
                                                      End Sub)
                                    End If
                                Next
                            End Sub
        tm.Start()
        Try
            pBody()
        Finally
            tm.Stop() : tm.Dispose()
        End Try
        If err IsNot Nothing Then Throw New Exception("in dialog: " & err.ToString, err)
    End Sub
    Private Iterator Function _all(ByVal c As Control) As IEnumerable(Of Control)
        For Each k As Control In c.Controls
            Yield k
            For Each j In _all(k) : Yield j : Next
        Next
    End Function

    ''' <summary>
    ''' Writes NORTAREL_RS_PREF, _USER, _HIST and _TC beside the exe with times relative to pNow:
    ''' one user in each state (pass, fail, pass expired, leave, not tested, periodic, not
    ''' required, time out), weekday history for three weeks grouped by user, and the time clock.
    ''' </summary>
    Public Sub WriteData(ByVal pNow As Date)
        Dim d As Func(Of Date, String) = Function(x) x.ToString("yyMMddHHmmss")
        Dim n As Date = pNow
        ' the newest tests and clock-ins stay within today: before 05:00 their hours ago shrink with the time since midnight
        Dim f As Double = Math.Min(1, (n - n.Date).TotalHours / 5)
        Dim pref As String = "stat24	Y" & vbCrLf & "loc	01	Line 1" & vbCrLf & "loc	02	Line 2" & vbCrLf & "loc	03	Lab" & vbCrLf &
            "dep	Assembly" & vbCrLf & "dep	Test" & vbCrLf & "dep	Stores" & vbCrLf & "shi	Day" & vbCrLf & "shi	Night" & vbCrLf & "gr1	Red" & vbCrLf & "gr1	Blue" & vbCrLf & "gr2	North" & vbCrLf &
            "gr1name	Team" & vbCrLf & "gr2name	Area" & vbCrLf & "cert	-" & vbCrLf & "nci_ena	N" & vbCrLf
        Dim leave As String = String.Join("|", Enumerable.Range(-2, 5).Select(Function(k) n.AddDays(k).ToString("yyMMdd") & ":Vacation"))
        ' name, status code, test type, last test, loc, required, retest, periodic, dep, shift
        Dim us()() As Object = {
            New Object() {"Alice Pass", "P", "F", n.AddHours(-2 * f), "01", "21", "12:00", "N", "Assembly", "Day"},
            New Object() {"Bob Fail", "F", "W", n.AddHours(-f), "02", "01", "12:00", "N", "Test", "Night"},
            New Object() {"Carol Expired", "P", "F", n.AddHours(-14), "01", "20", "08:00", "N", "Assembly", "Day"},
            New Object() {"Dan Leave", "P", "F", n.AddDays(-5), "03", "21", "12:00", "N", "Stores", "Day"},
            New Object() {"Eve Untested", "P", "W", n.AddDays(-10), "02", "00", "12:00", "N", "Test", "Night"},
            New Object() {"Frank Periodic", "P", "F", n.AddDays(-9), "01", "95", "12:00", "Y", "Assembly", "Night"},
            New Object() {"Gina NotRequired", "P", "F", n.AddDays(-20), "03", "33", "12:00", "N", "Stores", "Day"},
            New Object() {"Hank Timeout", "TO", "F", n.AddHours(-3 * f), "02", "99", "12:00", "N", "Test", "Day"}}
        Dim user As String = "", hist As String = "", tc As String = ""
        For i As Integer = 0 To us.Length - 1
            Dim u() As Object = us(i)
            Dim uid As String = "U00" & (i + 1), tid As String = "T00" & (i + 1)
            user &= String.Join(vbTab, {u(0), u(1), u(2), d(u(3)), u(4), u(5), u(6), u(7), u(8), u(9), IIf(i Mod 2 = 0, "Red", "Blue"), "North", "-", uid, tid, d(u(3)), IIf(i = 3, leave, "")}) & vbCrLf
            For k As Integer = 21 To 1 Step -1
                Dim t As Date = n.Date.AddDays(-k).AddHours(7).AddMinutes(5 * i)
                If t.DayOfWeek = DayOfWeek.Saturday OrElse t.DayOfWeek = DayOfWeek.Sunday Then Continue For
                Dim fail As Boolean = (k + i) Mod 7 = 0
                hist &= String.Join(vbTab, {uid, tid, d(t), u(2), IIf(fail, "F", "P"), IIf(fail, "H", "N"), u(4)}) & vbCrLf
                tc &= String.Join(vbTab, {uid, d(t.AddMinutes(-10)), "I", u(4)}) & vbCrLf
            Next
            If CDate(u(3)) > n.AddDays(-1) Then hist &= String.Join(vbTab, {uid, tid, d(u(3)), u(2), u(1), IIf(u(1) = "F", "L", "N"), u(4)}) & vbCrLf
            If CDate(u(3)) > n.AddDays(-1) Then tc &= String.Join(vbTab, {uid, d(CDate(u(3)).AddMinutes(-10 * f)), "I", u(4)}) & vbCrLf
        Next
        hist &= String.Join(vbTab, {"U099", "T099", d(n.AddHours(-4 * f)), "W", "P", "N", "09"}) & vbCrLf
        For Each p In {"PREF", pref, "USER", user, "HIST", hist, "TC", tc}.Select(Function(x, ix) New With {x, ix}).GroupBy(Function(a) a.ix \ 2)
            File.WriteAllText(AppDir() & "NORTAREL_RS_" & p(0).x, p(1).x)
        Next
    End Sub
End Module
