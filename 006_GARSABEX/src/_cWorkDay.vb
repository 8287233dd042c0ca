''' <summary>
''' Pairs a date, parsed from a string by F.G.dtsToDt, with text; hr shows only the hour, such as "3
''' PM", but setting it replaces the whole date.
''' </summary>
Public Class _cWorkDay
    Public Sub New(ByVal pDt As String, ByVal pText As String)
        _date = F.G.dtsToDt(pDt)
        _text = pText
    End Sub
    Public _date As Date
    Private _text As String
    Property hr()
        Get
            hr = _date.ToString("h tt")
        End Get
        Set(ByVal Value)
            _date = Value
        End Set
    End Property
    Property Text()
        Get
            Text = _text
        End Get
        Set(ByVal Value)
            _text = Value
        End Set
    End Property
End Class
