''' <summary>
''' Holds one preference as a type, a name and a value, built either from the three parts directly
''' or from one tab-separated line.
''' </summary>
Public Class _cDatPref
    Private _typ As String = ""
    Private _nam As String = ""
    Private _val As String = ""
    ''' <summary>
    ''' Running index for the string constructor; it starts at -1 so the first increment reads part
    ''' 0.
    ''' </summary>
    Private i As Integer = -1
    Private s() As String = {}
    ' split
    Sub New(pStr As String)
        Try
            ' Parts are read in the order typ, nam, val. Missing parts keep the empty-string
            ' defaults because the index error is caught, and any further parts are ignored.
            s = pStr.Split("" & vbTab)
            i += 1 : _typ = s(i)
            i += 1 : _nam = s(i)
            i += 1 : _val = s(i)
            '.. shouldn't be any further parts in the array
        Catch ex As Exception

        End Try
    End Sub
    Sub New(pTyp As String, pNam As String, pVal As String)
        _typ = pTyp
        _nam = pNam
        _val = pVal
    End Sub
    '----------------------------------------
    Public Property typ() As String
        Get
            Return Me._typ
        End Get
        Set(vValue As String)
            Me._typ = vValue
        End Set
    End Property
    '----------------------------------------
    Public Property nam() As String
        Get
            Return Me._nam
        End Get
        Set(vValue As String)
            Me._nam = vValue
        End Set
    End Property
    '----------------------------------------
    Public Property val() As String
        Get
            Return Me._val
        End Get
        Set(vValue As String)
            Me._val = vValue
        End Set
    End Property

End Class
