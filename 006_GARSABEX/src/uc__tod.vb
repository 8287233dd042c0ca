''' <summary>
''' Shows the current time and date in two labels, refreshed by a timer that starts on load.
''' </summary>
Public Class uc__tod
    Public _dtCur As Date
    Private s As String = ""

    Private Sub uc_TOD_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        lDate.Text = ""
        lTime.Text = ""
        _dtCur = Now
        timerTOD.Start()
        lTime.ForeColor = Me.ForeColor
        lDate.ForeColor = Me.ForeColor
    End Sub

    Private Sub timerTOD_Tick(sender As Object, e As EventArgs) Handles timerTOD.Tick
        If Now.AddMilliseconds(500) > _dtCur Then
            _dtCur = Now
            s = _dtCur.ToString("h:mm:ss tt")
            ' The date is rechecked only when the displayed time text changes.
            If lTime.Text <> s Then
                lTime.Text = s
                s = _dtCur.ToString("ddd, dd-MMM-yyyy")
                If lDate.Text <> s Then lDate.Text = s
            End If
        End If
    End Sub
End Class
