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
    Public Sub _monClose()
        Try
            R.write("wait_msg", "")
            R.write("wait", "close")
            My.Forms.F.Focus()
        Catch ex As Exception
        End Try
    End Sub

End Class
