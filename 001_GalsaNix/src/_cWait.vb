Option Strict Off
Partial Public Class _cWait
    '-----------------------------------------------------------------------------------------------------
    Private R As _cREGISTRY
    Private _ts As TimeSpan
    Private _lastRefreshDT As DateTime
    '-----------------------------------------------------------------------------------------------------
    Sub New(ByRef pReg As _cREGISTRY)
        ' Both flags start empty, so a cancel left over from an earlier job does not stop this
        ' one.
        R = pReg
        R.write("wait", "")
        R.write("wait_msg", "")
    End Sub
    '-----------------------------------------------------------------------------------------------------
    Public Function _monIsCancel() As Boolean
        If R.read("wait").ToLower = "cancel" Then Return True
        Return False
    End Function
    Public Function _mon(ByVal pMsg As String) As Boolean
        Try
            ' A cancel is consumed, so only one _mon call reports it. Other values or read errors
            ' keep the job running.
            Select Case R.read("wait")
                Case "cancel"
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
    ''' Sets the message of the wait state kept in the registry.
    ''' </summary>
    Public Sub _monMsg(ByVal pMsg As String)
        R.write("wait_msg", pMsg)
    End Sub
    '-----------------------------------------------------------------------------------------------------
    Public Sub _monClose()
        Try
            R.write("wait_msg", "")
            R.write("wait", "close")
            FM.Focus()
        Catch ex As Exception
        End Try
    End Sub
End Class
