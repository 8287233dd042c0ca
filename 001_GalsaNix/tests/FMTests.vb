Imports System.Threading
Imports Xunit

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' The jobs of GalsaNix through its form FM, watching the NORTAREL stand-in (stubs/NORTAREL, built
''' beside the test assembly). HKLM\Software\NORTAREL lives in a private MONO_REGISTRY_PATH.
''' </summary>
Public Class FMTests
    Implements IDisposable

    Private Shared ReadOnly _reg As String = _setRegistry()
    Private Shared ReadOnly _dir As String = AppDomain.CurrentDomain.BaseDirectory
    Private ReadOnly R As New Global.GalsaNix._cREGISTRY
    Private ReadOnly _before As New List(Of Integer)
    Private _f As Global.GalsaNix.FM

    Private Shared Function _setRegistry() As String
        Dim d As String = IO.Path.Combine(IO.Path.GetTempPath(), "galsanix-tests-" & Guid.NewGuid().ToString("N"))
        IO.Directory.CreateDirectory(d)
        Environment.SetEnvironmentVariable("MONO_REGISTRY_PATH", d)
        Return d
    End Function

    Public Sub New()
        For Each p As Process In Process.GetProcessesByName("NORTAREL")
            _before.Add(p.Id)
        Next
        R.deleteAll()
    End Sub

    ''' <summary>Closes the form and stops every NORTAREL stand-in this test started.</summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        If _f IsNot Nothing AndAlso Not _f.IsDisposed Then _f.Close()
        For Each p As Process In Process.GetProcessesByName("NORTAREL")
            If Not _before.Contains(p.Id) Then
                Try
                    p.Kill()
                Catch ex As Exception
                End Try
            End If
        Next
    End Sub

    ''' <summary>Starts the stand-in (pGrow MB more per second, pStart MB at once) and waits for its pStart MB.</summary>
    Private Function _standIn(ByVal pGrow As Integer, ByVal pStart As Integer) As Process
        Dim p As Process = Process.Start(IO.Path.Combine(_dir, "NORTAREL.exe"), pGrow & " " & pStart)
        Dim sw As Stopwatch = Stopwatch.StartNew()
        Do While sw.ElapsedMilliseconds < 5000
            p.Refresh()
            If p.WorkingSet64 >= pStart * 1048576L Then Exit Do
            Thread.Sleep(50)
        Loop
        Return p
    End Function

    Private Function _show() As Global.GalsaNix.FM
        _f = New Global.GalsaNix.FM
        _f.t5Cmd = IO.Path.Combine(_dir, "NORTAREL.exe")
        _f.Show()
        Application.DoEvents()
        Return _f
    End Function

    ''' <summary>Pumps window messages until pDone holds; False after pMs milliseconds.</summary>
    Private Function _pump(ByVal pDone As Func(Of Boolean), ByVal pMs As Integer) As Boolean
        Dim sw As Stopwatch = Stopwatch.StartNew()
        Do Until pDone()
            If sw.ElapsedMilliseconds > pMs Then Return False
            Application.DoEvents()
            Thread.Sleep(20)
        Loop
        Return True
    End Function

    <Fact>
    Public Sub StartShowsVersionDefaultLimitAndRestoresPosition()
        R.write("app_pos_FM_GalsaNix", "123:145:180:179")
        Dim f As Global.GalsaNix.FM = _show()
        Assert.Equal("V 5.5.17", f.lVer.Text)
        Assert.Equal("250", f.lMem.Text)
        Assert.Equal(New Point(123, 145), f.Location)
        f.Close()
        ' A stored limit that is not a number falls back to 250 too.
        R.write("memmon", "lots")
        Assert.Equal("250", _show().lMem.Text)
    End Sub

    <Fact>
    Public Sub WatchShowsCurrentPeakAndMinimum()
        _standIn(4, 40)
        Dim f As Global.GalsaNix.FM = _show()
        Dim first As Decimal = f.t5MemCur
        Assert.True(first >= 40, "current " & first)
        Assert.True(_pump(Function() f.t5MemCur > first, 5000), "memory not read again")
        Assert.Equal(f.t5MemCur.ToString, f.lMemCur.Text)
        Assert.Equal(f.t5MemCur.ToString, f.lMemMax.Text)
        Assert.Equal(first.ToString, f.lMemMin.Text)
        Assert.Equal(0, f.ListBox1.Items.Count)
    End Sub

    <Fact>
    Public Sub RestartStopsLogsCountsDownAndStartsAgain()
        Dim host As Process = _standIn(0, 40)
        R.write("memmon", "30")
        Dim f As New Global.GalsaNix.FM
        _f = f
        f._appRestartSecs = 3
        f.t5Cmd = IO.Path.Combine(_dir, "NORTAREL.exe")
        f.Show()
        Assert.True(_pump(Function() host.HasExited, 5000), "stand-in not stopped")
        Assert.Contains("stop NORTAREL.exe at", f.ListBox1.Items(0).ToString)
        Assert.True(f.lDTRestart.Visible)
        Dim shown As String = f.lDTRestart.Text
        Assert.Matches("^00:0[123]$", shown)
        Assert.True(_pump(Function() f.lDTRestart.Text < shown, 3000), "no countdown from " & shown)
        Assert.True(_pump(Function() f.ListBox1.Items.Count = 2, 4000), "not started again")
        Assert.Contains("start " & f.t5Cmd, f.ListBox1.Items(1).ToString)
        Assert.False(f.lDTRestart.Visible)
        Assert.True(_pump(Function() Process.GetProcessesByName("NORTAREL").Any(Function(p) Not _before.Contains(p.Id) AndAlso p.Id <> host.Id), 2000), "no new NORTAREL")
    End Sub

    <Fact>
    Public Sub SetLimitSavesNumberAndIgnoresText()
        Dim f As Global.GalsaNix.FM = _show()
        f.tbMB.Text = "300"
        f.Button1.PerformClick()
        Assert.Equal("300", R.read("memmon"))
        Assert.Equal(300D, f.memShutdown)
        Assert.True(_pump(Function() f.lMem.Text = "300", 7000), "limit not shown")
        f.tbMB.Text = "many"
        f.Button1.PerformClick()
        Assert.Equal("300", R.read("memmon"))
        Assert.Equal(300D, f.memShutdown)
    End Sub

    <Fact>
    Public Sub CloseSavesPosition()
        Dim f As Global.GalsaNix.FM = _show()
        f.Location = New Point(77, 88)
        f.Close()
        Assert.Equal("77:88:" & f.Width & ":" & f.Height, R.read("app_pos_FM_GalsaNix"))
    End Sub
End Class
