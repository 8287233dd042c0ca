Partial Public Class _cWait
    Private R As New _cREGISTRY()
    Private _ts As System.TimeSpan
    Private _lastRefreshDT As DateTime

    Public Sub New()
        R.write("wait", "")
        R.write("wait_msg", "")
    End Sub

    Public Function _monIsCancel() As Boolean
        If R.read("wait").ToLower = "cancel" Then
            Return True
        Else
            Return False
        End If
    End Function

    Public Function PollWait(pMsg As String) As Boolean
        Try
            ' Match is case-sensitive; other values or a failed read return True without showing
            ' pMsg.
            Select Case R.read("wait")
                Case "cancel"
                    ' Clearing the flag reports a cancel only once; the next poll returns True.
                    R.write("wait", "")
                    Return False
                Case "close", ""
                    _monMsg(pMsg)
                    Return True
            End Select
        Catch ex As Exception
        End Try
        Return True
    End Function
    ''' <summary>
    ''' Hands pMsg to the wait window through "wait_msg", at most once every 250 ms.
    ''' </summary>
    Public Sub _monMsg(ByVal pMsg As String)
        _ts = Now - _lastRefreshDT
        If _ts.TotalMilliseconds < 250 Then Exit Sub
        _lastRefreshDT = Now
        R.write("wait_msg", pMsg)
    End Sub
    Public Sub _monClose()
        Try
            R.write("wait_msg", "")
            R.write("wait", "close")
            My.Forms.MainForm.Focus()
        Catch ex As Exception
        End Try
    End Sub

End Class
