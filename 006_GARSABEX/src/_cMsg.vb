''' <summary>
''' Parses one message from a pipe-separated line, id|text|sender|viewed, into public fields, and
''' exposes them through untyped properties that format the date and viewed state for display. Any
''' part that is missing or fails to convert leaves its field at the default. The shared F.G helpers
''' turn the id's first 12 characters into a date and each "^" into a line break.
''' </summary>
Public Class _cMsg
    Public _id As String = ""
    Public _dt As Date = Now
    Public _from As String = ""
    Public _viewed As Boolean = False
    Public _msg As String = ""

    Private s() As String = {}

    Sub New(ByVal p As String)
        ' Text shorter than 10 characters is ignored, leaving every field at its default, with _dt
        ' holding the construction time.
        If p.Length < 10 Then : Exit Sub : End If
        Me.s = p.Split("|")
        Try
            _id = s(0)
        Catch ex As Exception
        End Try
        Try
            _dt = F.G.dtsToDt(Mid(_id, 1, 12))
        Catch ex As Exception
        End Try
        Try
            _msg = F.G.crlf(s(1))
        Catch ex As Exception
        End Try
        Try
            _from = s(2)

        Catch ex As Exception
        End Try
        Try
            ' CBool accepts "True"/"False" or numeric text; anything else lands in the Catch, and
            ' the message counts as new.
            _viewed = CBool(s(3))
        Catch ex As Exception
            _viewed = False
        End Try

    End Sub
    Property id()
        Get
            Return _id
        End Get
        Set(ByVal value)
            _id = value
        End Set
    End Property
    Property dt()
        Get

            Return _dt.ToString("ddd, d-MMM  h:mm tt")
        End Get
        Set(ByVal value)
            _dt = value
        End Set
    End Property
    Property from()
        Get
            Return _from
        End Get
        Set(ByVal value)
            _from = value
        End Set
    End Property
    Property viewed()
        Get
            Return IIf(_viewed, "Viewed", "New")
        End Get
        Set(ByVal value)
            _viewed = value
        End Set
    End Property
    Property msg()
        Get
            Return _msg
        End Get
        Set(ByVal value)
            _msg = value
        End Set
    End Property
    Property msgTitle()
        Get
            Return "msg title"
        End Get
        Set(ByVal value)
        End Set
    End Property

End Class
