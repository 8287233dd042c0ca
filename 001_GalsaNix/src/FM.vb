Public Class FM
    Public R As New _cREGISTRY
    Public W As _cWait
    Public G As New _cGLOBAL

    ''' <summary>
    ''' _appRestartSecs is how many seconds _getNORTAREL waits between stopping the process and
    ''' starting it again.
    ''' </summary>
    Public _appVer As String = "5.5.17"
    Public _appName As String = "GalsaNix"
    Public _appDir As String = My.Application.Info.DirectoryPath & "\"
    Public _appDebug As Boolean = False
    Public _appRestartSecs As Integer = 120

    ''' <summary>
    ''' t5Cmd is the full path that gets started, while t5Name is only used to find the running
    ''' process by name.
    ''' </summary>
    Public t5Cmd As String = _appDir & "NORTAREL.exe"
    Public t5Name As String = "NORTAREL.exe"
    Public t5MemMax As Decimal = 0
    Public t5MemCur As Decimal = 0
    ''' <summary>
    ''' t5MemMin starts very high so the first reading always becomes the minimum.
    ''' </summary>
    Public t5MemMin As Decimal = 999999999
    Public t5MemLast As Decimal = 0

    ''' <summary>
    ''' memShutdown is the limit in MB; _getMemSetting loads it from the "memmon" value, with 250
    ''' when that value is not numeric.
    ''' </summary>
    Public memShutdown As Decimal = 0
    Private _isLoaded As Boolean
    Private _ts As TimeSpan

    ''' <summary>
    ''' dtStart never changes after the form is created; dtShutdown and dtRestart equal to it means
    ''' no restart is pending.
    ''' </summary>
    Public dtStart As Date = Now
    Public dtShutdown As Date
    Public dtRestart As Date

    Public dtLastTeam As Date

    Private Sub F_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Width = 180
        If _appDebug Then
            Me.Width = 400
            Me.FormBorderStyle = Windows.Forms.FormBorderStyle.SizableToolWindow
        End If


        ' Clearing the restart time first keeps the first _getNORTAREL call measuring instead of
        ' counting down.
        dtReset()
        W = New _cWait(R)

        R.frmLocGet(Me, False)

        'version info
        lVer.Text = "V " & _appVer
        _getMemSetting()

        _getNORTAREL()
        _isLoaded = True
    End Sub

    Private Sub _getMemSetting()
        Dim val As String = R.read("memmon")
        If Not IsNumeric(val) Then
            val = "250"
        End If
        memShutdown = CDec(val)
        lMem.Text = memShutdown.ToString
    End Sub
    Public Sub dtReset()
        dtShutdown = dtStart
        dtRestart = dtStart
    End Sub
    ''' <summary>
    ''' Shows the memory of the running t5Name in MB (current, peak, minimum). Past memShutdown it
    ''' stops the process, logs it and counts down _appRestartSecs; at dtRestart it starts t5Cmd.
    ''' </summary>
    Private Sub _getNORTAREL()
        Try
            ' A restart is pending while dtRestart is after dtStart (dtReset sets both back).
            If dtRestart > dtStart Then
                ' For example, 45 seconds after a stop with a 120-second wait, this shows 01:15.
                _ts = dtRestart - Now
                If _ts.TotalSeconds > 0 Then
                    lDTRestart.Text = _ts.Minutes.ToString("00") & ":" & _ts.Seconds.ToString("00")
                    Exit Sub
                End If
                ' The countdown is over, so the pending state is cleared before the start; the
                ' next tick measures memory again.
                dtReset()
                lDTRestartLabel.Visible = False
                lDTRestart.Visible = False
                ListBox1.Items.Add(Now.ToString("yyyy-MM-dd HH:mm:ss") & "  start " & t5Cmd)
                Process.Start(t5Cmd)
                Exit Sub
            End If

            ' GetProcessesByName needs the name without ".exe"; only the first match is measured
            ' and stopped.
            Dim p() As Process = Process.GetProcessesByName(IO.Path.GetFileNameWithoutExtension(t5Name))
            If p.Length = 0 Then Exit Sub

            t5MemLast = t5MemCur
            ' WorkingSet64 is in bytes, so 262144000 bytes becomes 250.0 MB.
            t5MemCur = Math.Round(CDec(p(0).WorkingSet64) / 1048576D, 1)
            If t5MemCur > t5MemMax Then t5MemMax = t5MemCur
            If t5MemCur < t5MemMin Then t5MemMin = t5MemCur
            lMemMax.Text = t5MemMax.ToString
            lMemCur.Text = t5MemCur.ToString
            lMemMin.Text = t5MemMin.ToString

            ' The check is strictly greater, so with a 250 MB limit a reading of exactly 250.0
            ' keeps the process running.
            If t5MemCur > memShutdown Then
                dtShutdown = Now
                dtRestart = dtShutdown.AddSeconds(_appRestartSecs)
                p(0).Kill()
                ListBox1.Items.Add(dtShutdown.ToString("yyyy-MM-dd HH:mm:ss") & "  stop " & t5Name & " at " & t5MemCur.ToString & " MB (limit " & memShutdown.ToString & " MB)")
                _ts = dtRestart - Now
                lDTRestart.Text = _ts.Minutes.ToString("00") & ":" & _ts.Seconds.ToString("00")
                lDTRestartLabel.Visible = True
                lDTRestart.Visible = True
            End If
        Catch ex As Exception
            ' A failed Kill or Process.Start ends up here, and the next timer tick simply tries
            ' again.
            ListBox1.Items.Add(Now.ToString("yyyy-MM-dd HH:mm:ss") & "  " & ex.Message)
        End Try
    End Sub
    Private Sub F_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        R.frmLocSave(Me)
    End Sub

    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        _getNORTAREL()
    End Sub
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Ticks before F_Load finishes are ignored, so nothing is measured before memShutdown is
        ' loaded.
        If Not _isLoaded Then Exit Sub
        lStat1.Text = IIf(lStat1.Text = "o", "O", "o")
        ' This reads the already toggled lStat1, so the two labels always show opposite letters as
        ' a heartbeat.
        lStat2.Text = IIf(lStat1.Text = "o", "O", "o")
        _getNORTAREL()
    End Sub

    Public Overloads Sub _refresh()
        Try
            Me.Refresh()
            System.Threading.Thread.Sleep(1)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub _setMaxMem(pMB As String)
        ' Text that is not numeric is ignored; lMem shows the new limit only after Timer2 reloads
        ' it.
        If Not IsNumeric(pMB) Then Exit Sub
        memShutdown = CDec(pMB)
        R.write("memmon", pMB)
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        _setMaxMem(tbMB.Text)
    End Sub

    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        ' Reloading the stored value keeps memShutdown and lMem in step with what _setMaxMem
        ' wrote.
        _getMemSetting()
    End Sub
End Class
