Imports System.Globalization
Imports Xunit

''' <summary>Each job of the status board from the program's start (the default form F), then the rules they rest on.</summary>
Public Class BoardTests

    <Fact>
    Public Sub StartShowsTheBoardFromTheDataFilesAtTheSavedSize()
        Ui.Run(Sub()
                   Dim f = Ui.Start()
                   Dim p = f.pnlMon
                   Assert.Equal(New Size(1024, 600), f.Size)
                   Assert.Equal("600", f.R.read("appHeight"))
                   Assert.Equal("Smith John A ", p.dg(0, 0).Value)
                   Assert.Equal("Garcia Laura B ", p.dg(1, 0).Value)
                   Assert.Equal(Color.Red, p.dg(1, 1).Style.ForeColor)
                   Assert.NotEqual(Color.Red, p.dg(0, 1).Style.ForeColor)
                   Assert.Equal("Shift One   8:00 AM - 4:00 PM", p.lTitle.Text)
                   Assert.Equal("Total:  60", p.lTotal.Text)
                   Assert.StartsWith("Last Update Time: ", p.lLastUpdate.Text)
                   Assert.Equal("V 5.8.04", p.lVer.Text)
                   Assert.True(p.pnlLegend.Visible)
                   ' Names and title visible under Mono: rows and title row higher than their fonts.
                   Assert.True(p.dg.Rows(0).Height >= p.dg.Columns(0).DefaultCellStyle.Font.Height + 6)
                   Assert.True(p.tlpMain.RowStyles(0).Height >= p.lTitle.PreferredHeight)
               End Sub)
        Ui.Run(Sub()
                   Dim f = Ui.MainForm()
                   f.R.write("appWidth", "1280")
                   f.R.write("appHeight", "720")
                   Ui.Start()
                   Assert.Equal(New Size(1280, 720), f.Size)
               End Sub)
    End Sub

    <Fact>
    Public Sub MissingDataFileShowsTheMessageAndCloses()
        For Each missing As String In {"user", "pref"}
            Ui.Run(Sub()
                       Dim seen As New List(Of String)
                       Dim f = Ui.MainForm()
                       If missing = "user" Then f.pnlMon._fnameUser = "NO_SUCH_FILE" Else f.pnlMon._fnamePref = "NO_SUCH_FILE"
                       Using Ui.CloseMessages(seen)
                           f.Show()
                           Ui.Pump(300)
                       End Using
                       Assert.Contains(seen, Function(s) s.Contains("Unable to locate data file") AndAlso s.Contains("NO_SUCH_FILE"))
                       Assert.True(f.IsDisposed OrElse Not f.Visible)
                       Assert.False(f.pnlMon.Timer1.Enabled)
                   End Sub)
        Next
    End Sub

    <Fact>
    Public Sub ClockShowsTimeAndDate()
        Ui.Run(Sub()
                   Dim f = Ui.Start()
                   Dim t As Date = Date.ParseExact(f.pnlMon.Uc__tod1.lTime.Text, "h:mm:ss tt", CultureInfo.CurrentCulture)
                   Assert.InRange((Now - t).TotalSeconds, -1, 2)
                   Assert.Equal(Now.ToString("ddd, dd-MMM-yyyy"), f.pnlMon.Uc__tod1.lDate.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub GridScrollsAtTheSavedSpeedAndWrapsToTheTop()
        Ui.Run(Sub()
                   Dim f = Ui.MainForm()
                   f.R.write("statmonfreq", "0.1")
                   Ui.Start()
                   Dim dg = f.pnlMon.dg
                   Assert.Equal(100, f.pnlMon.Timer1.Interval)
                   ' The last top row is the first from which all remaining rows fit.
                   Dim lastTop As Integer = 0
                   Dim rest As Integer = 0
                   For Each r As DataGridViewRow In dg.Rows
                       rest += r.Height
                   Next
                   While rest > dg.ClientSize.Height
                       rest -= dg.Rows(lastTop).Height
                       lastTop += 1
                   End While
                   Assert.True(lastTop > 0)
                   Dim tops As New List(Of Integer)
                   Ui.PumpUntil(Function()
                                    tops.Add(Ui.TopRow(dg))
                                    Return tops.Contains(lastTop) AndAlso tops.Last() = 0
                                End Function, 10000)
                   Assert.Equal(lastTop, tops.Max())
                   Assert.Contains(0, tops.Skip(tops.IndexOf(lastTop)))
               End Sub)
        ' A new font and size chosen in Options while rows are scrolled away: the grid still draws
        ' from the top row each tick leaves, through the wrap.
        Ui.Run(Sub()
                   Dim f = Ui.MainForm()
                   f.R.write("statmonfreq", "0.1")
                   Dim p = Ui.Start().pnlMon
                   Dim d = p._dlg
                   Using Ui.Steps(Sub()
                                      Ui.Mouse(d.lrFontSize.btnDefESDRight, True)
                                      Ui.Mouse(d.lrFontSize.btnDefESDRight, False)
                                  End Sub,
                                  Sub() Ui.PumpUntil(Function() Ui.TopRow(p.dg) > 0, 2000),
                                  Sub() d.rbDS1280.Checked = True,
                                  Sub() Ui.Click(d.btnClose))
                       Ui.Click(p.btnOptions)
                   End Using
                   Dim tops As New List(Of Integer)
                   Dim drawn As New List(Of Boolean)
                   AddHandler p.Timer1.Tick, Sub()
                                                 tops.Add(Ui.TopRow(p.dg))
                                                 drawn.Add(p.dg.GetRowDisplayRectangle(tops.Last(), True).Height > 0)
                                             End Sub
                   Ui.PumpUntil(Function() tops.LastIndexOf(0) > 0 AndAlso tops.Last() > 1, 10000)
                   Assert.True(tops.Max() > 1 AndAlso tops.LastIndexOf(0) > 0, String.Join(" ", tops))
                   Assert.DoesNotContain(False, drawn)
               End Sub)
    End Sub

    <Fact>
    Public Sub ChangedUserFileIsReloadedEveryFileCheck()
        Dim dir As String = GARSABEX.My.MyProject.Application.Info.DirectoryPath
        Dim path As String = IO.Path.Combine(dir, "GARSABEX_USER_TEST")
        IO.File.Copy(IO.Path.Combine(dir, "GARSABEX_USER"), path, True)
        IO.File.SetLastWriteTime(path, Now.AddMinutes(-5))
        Try
            Ui.Run(Sub()
                       Dim f = Ui.MainForm()
                       f.pnlMon._fnameUser = "GARSABEX_USER_TEST"
                       Ui.Start()
                       Dim p = f.pnlMon
                       IO.File.WriteAllText(path, "F" & vbTab & "Zed" & vbTab & "Zulu" & vbTab & "Q" & vbCrLf & "P" & vbTab & "Amy" & vbTab & "Bond" & vbTab & "C" & vbCrLf)
                       Ui.Pump(1300)
                       Assert.Equal("Smith John A ", p.dg(0, 0).Value)     ' not checked before _tsFileCheck
                       p._tsFileCheck = TimeSpan.Zero
                       Ui.PumpUntil(Function() p.lTotal.Text = "Total:  2", 5000)
                       Assert.Equal("Zulu Zed Q ", p.dg(0, 0).Value)
                       Assert.Equal(Color.Red, p.dg(0, 0).Style.ForeColor)
                       Assert.Equal("Total:  2", p.lTotal.Text)
                       p.dg(0, 0).Value = "kept"
                       Ui.Pump(1300)
                       Assert.Equal("kept", p.dg(0, 0).Value)              ' unchanged file: no reload
                   End Sub)
        Finally
            IO.File.Delete(path)
        End Try
    End Sub

    <Fact>
    Public Sub PauseAndStartFromHeaderAndDialogStayInStep()
        Ui.Run(Sub()
                   Dim f = Ui.Start()
                   Dim p = f.pnlMon
                   Assert.Equal("pause", p.btnPause.Tag)
                   Assert.Equal("Pause Scroll", p._dlg.btnPause_ReStart.Text)
                   Ui.Click(p.btnPause)
                   Assert.False(p.Timer1.Enabled)
                   Assert.Same(p.imgStart, p.btnPause.Image)
                   Assert.Equal("Start Scroll", p._dlg.btnPause_ReStart.Text)
                   Ui.Click(p._dlg.btnPause_ReStart)
                   Assert.True(p.Timer1.Enabled)
                   Assert.Equal("pause", p.btnPause.Tag)
                   Assert.Same(p.imgPause, p.btnPause.Image)
                   Assert.Equal("Pause Scroll", p._dlg.btnPause_ReStart.Text)
                   Ui.Click(p._dlg.btnPause_ReStart)
                   Assert.False(p.Timer1.Enabled)
                   Assert.Equal("start", p.btnPause.Tag)
                   Ui.Click(p.btnPause)
                   Assert.True(p.Timer1.Enabled)
                   Assert.Equal("Pause Scroll", p._dlg.btnPause_ReStart.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub OptionsDialogSavesAndAppliesEachChoiceAndShutdownCloses()
        Ui.Run(Sub()
                   Dim f = Ui.Start()
                   Dim p = f.pnlMon
                   Dim d = p._dlg
                   Dim keypad As Windows.Forms.Timer = Nothing
                   Dim press = Sub(l As GARSABEX.uc__LRList)
                                   Ui.Mouse(l.btnDefESDRight, True)
                                   Ui.Mouse(l.btnDefESDRight, False)
                               End Sub
                   Using Ui.Steps(Sub() press(d.lrScrollSpeed),
                                  Sub() press(d.lrColCount),
                                  Sub() press(d.lrFontSize),
                                  Sub() d.rbSortByCol.Checked = True,
                                  Sub() d.rbDS1280.Checked = True,
                                  Sub() Ui.Click(d.rbDSCustom),
                                  Sub()
                                      keypad = Ui.Steps(Sub()
                                                            Dim k = Application.OpenForms.OfType(Of GARSABEX.dlg_keypad)().Single()
                                                            For Each b As Control In {k.btnClear, k.btn8, k.btn0, k.btn0}
                                                                Ui.Click(b)
                                                            Next
                                                            Ui.Click(k.btnSave)
                                                        End Sub)
                                      Ui.Click(d.btnWidth)
                                  End Sub,
                                  Sub() Ui.Click(d.btnClose))
                       Ui.Click(p.btnOptions)
                   End Using
                   keypad.Dispose()
                   Assert.False(d.Visible)
                   Assert.Equal("1.5", f.R.read("statmonfreq"))
                   Assert.Equal(1500, p.Timer1.Interval)
                   Assert.Equal("5", f.R.read("statmoncolcount"))
                   Assert.Equal(5, p.dg.Columns.Cast(Of DataGridViewColumn)().Count(Function(c) c.Visible))
                   Assert.Equal("30", f.R.read("statmonfontsize"))
                   Assert.Equal(30.0F, p.dg.Columns(0).DefaultCellStyle.Font.Size)
                   Assert.Equal("2", f.R.read("statmonsortbyrow"))
                   Assert.Equal("Garcia Laura B ", p.dg(0, 1).Value)
                   Assert.Equal(New Size(800, 720), f.Size)
                   Assert.Equal("800", f.R.read("appWidth"))
                   Assert.Equal("720", f.R.read("appHeight"))
                   Assert.Equal("Width = 800", d.btnWidth.Text)
                   Assert.True(f.Visible)
               End Sub)
        Ui.Run(Sub()
                   Dim f = Ui.Start()
                   Using Ui.Steps(Sub() Ui.Click(f.pnlMon._dlg.btnShutdown))
                       Ui.Click(f.pnlMon.btnOptions)
                   End Using
                   Assert.True(f.IsDisposed OrElse Not f.Visible)
               End Sub)
    End Sub

    <Fact>
    Public Sub ByColumnChosenInOptionsSurvivesARestart()
        Ui.Run(Sub()
                   Dim f = Ui.Start()
                   Using Ui.Steps(Sub() Ui.Click(f.pnlMon._dlg.rbSortByCol), Sub() Ui.Click(f.pnlMon._dlg.btnClose))
                       Ui.Click(f.pnlMon.btnOptions)
                   End Using
                   Ui.Click(f.pnlMon.btnClose)
                   Assert.False(Ui.Start().pnlMon._sortByRow)
               End Sub)
    End Sub

    <Fact>
    Public Sub SavedOptionsAreAppliedAtStartAndUnusableOnesReset()
        Ui.Run(Sub()
                   Dim f = Ui.MainForm()
                   f.R.write("statmoncolcount", "3")
                   f.R.write("statmonfontsize", "40")
                   f.R.write("statmonsortbyrow", "2")
                   f.R.write("statmonfreq", "2.5")
                   Ui.Start()
                   Dim p = f.pnlMon
                   Assert.Equal(3, p.dg.Columns.Cast(Of DataGridViewColumn)().Count(Function(c) c.Visible))
                   Assert.Equal(40.0F, p.dg.Columns(0).DefaultCellStyle.Font.Size)
                   Assert.False(p._sortByRow)
                   Assert.Equal("Garcia Laura B ", p.dg(0, 1).Value)
                   Assert.Equal(2500, p.Timer1.Interval)
               End Sub)
        Ui.Run(Sub()
                   Dim f = Ui.MainForm()
                   f.R.write("statmoncolcount", "2")
                   f.R.write("statmonfontsize", "big")
                   f.R.write("statmonsortbyrow", "x")
                   Ui.Start()
                   Assert.Equal("4", f.R.read("statmoncolcount"))
                   Assert.Equal("20", f.R.read("statmonfontsize"))
                   Assert.Equal("1", f.R.read("statmonsortbyrow"))
                   Assert.Equal("1.0", f.R.read("statmonfreq"))
                   Assert.True(f.pnlMon._sortByRow)
                   Assert.Equal(1000, f.pnlMon.Timer1.Interval)
               End Sub)
    End Sub

    <Fact>
    Public Sub KeypadAcceptsOnly600To9999()
        Ui.Run(Sub()
                   Dim seen As New List(Of String)
                   Dim k As New GARSABEX.dlg_keypad
                   k._init("Width", "")
                   k.Show()
                   Using Ui.CloseMessages(seen)
                       For Each b As Control In {k.btn5, k.btn9, k.btn9, k.btnSave, k.btnClear, k.btn1, k.btn0, k.btn0, k.btn0, k.btn0, k.btnSave, k.btnBack}
                           Ui.Click(b)
                       Next
                       Assert.Equal(2, seen.Count)
                       Assert.Contains("Width value must be greater than 600", seen(0))
                       Assert.Contains("Width value must be less than 10,000", seen(1))
                       Assert.Equal(DialogResult.None, k.DialogResult)
                       Assert.Equal("1000", k.lValue.Text)
                       For Each b As Control In {k.btnClear, k.btn6, k.btn0, k.btn0, k.btnSave}
                           Ui.Click(b)
                       Next
                   End Using
                   Assert.Equal(DialogResult.OK, k.DialogResult)
                   Assert.Equal(2, seen.Count)
               End Sub)
    End Sub

    <Fact>
    Public Sub PickersWrapAroundAndRepeatWhileHeld()
        Ui.Run(Sub()
                   Dim f = Ui.Start()
                   Dim d = f.pnlMon._dlg
                   d.Show()
                   Ui.Pump(300)
                   Dim l = d.lrFontSize
                   Ui.Mouse(l.btnDefESDLeft, True)
                   Ui.Mouse(l.btnDefESDLeft, False)
                   Assert.Equal("60", l._getText())
                   Ui.Mouse(l.btnDefESDRight, True)
                   Ui.Mouse(l.btnDefESDRight, False)
                   Assert.Equal("20", l._getText())
                   Dim s = d.lrScrollSpeed
                   Dim steps As Integer = 0
                   AddHandler s._selectChanged, Sub() steps += 1
                   Ui.Mouse(s.btnDefESDRight, True)
                   Ui.Pump(300)
                   Assert.Equal(1, steps)                  ' repeats only after half a second
                   Ui.PumpUntil(Function() steps >= 4, 5000)
                   Ui.Mouse(s.btnDefESDRight, False)
                   Assert.True(steps >= 4, steps.ToString())
                   Dim held As Integer = steps
                   Ui.Pump(300)
                   Assert.Equal(held, steps)
                   Assert.Equal(s._getText(), f.R.read("statmonfreq"))
               End Sub)
    End Sub

    <Fact>
    Public Sub CloseFromTheHeaderEndsTheProgram()
        Ui.Run(Sub()
                   Dim f = Ui.Start()
                   Ui.Click(f.pnlMon.btnClose)
                   Ui.Pump(200)
                   Assert.False(f.pnlMon.Timer1.Enabled)
                   Assert.True(f.IsDisposed OrElse Not f.Visible)
               End Sub)
    End Sub
End Class
