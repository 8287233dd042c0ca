''' <summary>
''' Holds one leave entry for a user: a date and a leave type parsed from a caret-separated string,
''' with display and sort forms derived from the date. Dates at or before f.g.dtFirst count as no
''' date: the setter stores Nothing, and lwds and ldts return empty strings.
''' </summary>
Public Class _cDatLeave
    Private _uid As String = ""
    Private _ldt As Date = Nothing
    Private _lwds As String
    Private _ldts As String
    Private _ltyp As String
    Private s() As String
    '----------------------------------------
    Sub New(pUid As String, pLdat As String)
        ' The first part goes through f.g.dtsToDt and the second, if present, becomes the type; a
        ' missing type falls back to an empty string. The date is written to the field directly,
        ' so the setter's f.g.dtFirst check does not apply here.
        s = pLdat.Split("^")
        Try
            Me._uid = pUid
            Me._ldt = f.g.dtsToDt(s(0))
            Try
                Me._ltyp = s(1)
            Catch ex As Exception
                Me._ltyp = ""
            End Try
        Catch ex As Exception

        End Try
    End Sub
    '----------------------------------------
    Public Property uid() As String
        Get
            Return Me._uid
        End Get
        Set(vValue As String)
            Me._uid = vValue
        End Set
    End Property
    '----------------------------------------
    Public Property ldt() As Date
        Get
            Return Me._ldt
        End Get
        Set(vValue As Date)
            If vValue <= f.g.dtFirst Then
                Me._ldt = Nothing
            Else
                Me._ldt = vValue
            End If
        End Set
    End Property
    '----------------------------------------
    Public Property lwds() As String
        Get
            If Me.ldt <= f.g.dtFirst Then Return ""
            Return Me.ldt.ToString("dddd")
        End Get
        Set(vValue As String)

        End Set
    End Property
    '----------------------------------------
    Public Property ldts() As String
        Get
            If Me.ldt <= f.g.dtFirst Then Return ""
            Return Me.ldt.ToString("dd-MMM-yy")
        End Get
        Set(vValue As String)

        End Set
    End Property
    '----------------------------------------
    Public Property ltyp() As String
        Get
            Return Me._ltyp
        End Get
        Set(vValue As String)
            Me._ltyp = vValue
        End Set
    End Property
    Public Function _getSortString() As String
        ' Joins uid, a six-digit yyMMdd date and the type with carets, so entries group by user
        ' and then sort by date within one century.
        Return Me.uid & "^" & Me.ldt.ToString("yyMMdd") & "^" & Me.ltyp
    End Function

    '----------------------------------------
End Class
