''' <summary>
''' A borderless main window that restores its saved size on load and then sets up the monitor
''' panel. Width and height start at 1024 by 600 and are replaced by stored values only when those
''' are numeric. _size applies a size and writes it back to the registry helper, so every resize
''' made through it persists. Errors while reading or resizing are swallowed so loading always
''' continues to the panel setup.
''' </summary>
Public Class F
    Public appVer As String = "5.8.04"
    Public appRev As String = ""
    Public appHeight As Integer = 600
    Public appWidth As Integer = 1024
    Public appDebug As Boolean = False

    Public G As New _cGlobal
    Public R As New _cREGISTRY
    Public C As New _cCrypt("1234567890")            ' security key default
    Public CR As New _cCRYPT4("1234567890")

    Public U As _cDatUser

    Private Sub F_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.FormBorderStyle = FormBorderStyle.None
        Try
            ' Applies the defaults first so the form has a usable size even if the stored values
            ' cannot be read.
            Me.Size = New System.Drawing.Size(appWidth, appHeight)
        Catch ex As Exception
        End Try

        Try
            ' A non-numeric stored value leaves the default in place.
            If IsNumeric(R.read("appWidth")) Then
                appWidth = _toInt(R.read("appWidth"))
            End If
            If IsNumeric(R.read("appHeight")) Then

                appHeight = _toInt(R.read("appHeight"))
            End If
            ' Writes the sizes back even when the defaults were kept; for example, two non-numeric
            ' reads store 1024 and 600.
            Call _size(appWidth, appHeight)

        Catch ex As Exception
        End Try

        pnlMon.tlpMain.BackColor = Color.Black
        Me.pnlMon.Location = New Point(0, 0)
        pnlMon._init()
    End Sub

    Public Sub _closeError(ByVal pErr As String)
        ' Hides the form before the message box so only the error is visible, then closes.
        Me.Visible = False
        MsgBox(pErr, MsgBoxStyle.OkOnly, Nothing)
        Me.Close()
    End Sub

    Public Sub _close()
        Me.Close()
    End Sub

    Public Sub _size(ByVal pWidth As Integer, ByVal pHeight As Integer)
        Me.Size = New System.Drawing.Size(pWidth, pHeight)
        R.write("appHeight", pHeight.ToString)
        R.write("appWidth", pWidth.ToString)
    End Sub

    Public Function _toInt(ByVal pS As Object) As Integer
        Try
            ' CInt rounds, so "12.5" gives 12; anything that cannot convert falls through to 0.
            Return CInt(pS)
        Catch ex As Exception
        End Try

        Return 0
    End Function

End Class
