' Coordinates a long-running task with a wait window through two registry values: "wait" holds the
' window's state or a cancel request, and "wait_msg" holds progress text. The task calls _mon
' repeatedly, then _monClose when done.
Partial Public Class _cWait
    Private R As New _cREGISTRY
    Public Sub New()
        R.write("wait", "")
        R.write("wait_msg", "")
    End Sub
    Public Function _monIsCancel() As Boolean
        If R.read("wait").ToLower = "cancel" Then Return True
        Return False
    End Function
    Public Function _mon(ByVal pMsg As String) As Boolean

        Select Case R.read("wait")
            Case "cancel"
                ' The cancel is consumed here, so the next _mon call continues unless cancel is
                ' set again; _monIsCancel only reads it, ignoring case.
                R.write("wait", "")
                Return False
            Case "close", ""
                _monMsg(pMsg)
                Return True
        End Select

        Return True

    End Function
    Public Sub _monClose()
        R.write("wait_msg", "")
        R.write("wait", "close")
        F.Focus()
    End Sub
    Private _ts As TimeSpan
    Private _lastRefreshDT As Date
    ''' <summary>
    ''' Hands pMsg to the wait window through "wait_msg", at most once every 250 ms.
    ''' </summary>
    Public Sub _monMsg(ByVal pMsg As String)
        _ts = Now - _lastRefreshDT
        ' Messages arriving within 250 ms of the last write are dropped rather than queued.
        If _ts.TotalMilliseconds < 250 Then Exit Sub
        _lastRefreshDT = Now
        R.write("wait_msg", pMsg)
    End Sub

End Class
