''' <summary>
''' Holds one history record of six text fields and converts it to and from the forms other code
''' exchanges. It is built either from an object array through _setValues or from one tab-separated
''' line, whose parts are taken in the order uid, dt, tt, tr, fc, loc. _getColumnNames and
''' _getValues use the same order. _getValues passes dt through f.g.dtsToDt and f.g.dtsDMYHMA
''' instead of returning the stored text.
''' </summary>
Public Class _cDatHist
    Private _uid As String
    Private _dt As String
    Private _tt As String
    Private _tr As String
    Private _fc As String
    Private _loc As String
    ''' <summary>
    ''' Running index used only by the string constructor; it starts at -1 so the first increment
    ''' reads part 0.
    ''' </summary>
    Private i As Integer = -1
    Private s() As String = {}
    Sub New(pObj As Object())
        Me._setValues(pObj)
    End Sub
    ' split
    Sub New(pStr As String)
        Try
            ' If the line has fewer than six parts, the index error is caught and the later fields
            ' stay Nothing; extra parts are ignored.
            s = pStr.Split("" & vbTab)
            i += 1 : _uid = s(i)
            i += 1 : _dt = s(i)
            i += 1 : _tt = s(i)
            i += 1 : _tr = s(i)
            i += 1 : _fc = s(i)
            i += 1 : _loc = s(i)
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
    Public Property dt() As String
        Get
            Return Me._dt
        End Get
        Set(vValue As String)
            Me._dt = vValue
        End Set
    End Property
    '----------------------------------------
    Public Property tt() As String
        Get
            Return Me._tt
        End Get
        Set(vValue As String)
            Me._tt = vValue
        End Set
    End Property
    '----------------------------------------
    Public Property tr() As String
        Get
            Return Me._tr
        End Get
        Set(vValue As String)
            Me._tr = vValue
        End Set
    End Property
    '----------------------------------------
    Public Property fc() As String
        Get
            Return Me._fc
        End Get
        Set(vValue As String)
            Me._fc = vValue
        End Set
    End Property
    '----------------------------------------
    Public Property loc() As String
        Get
            Return Me._loc
        End Get
        Set(vValue As String)
            Me._loc = vValue
        End Set
    End Property
    '----------------------------------------
    Public Function _getColumnNames() As String()
        Dim a(5) As String
        a(0) = "uid"
        a(1) = "dt"
        a(2) = "tt"
        a(3) = "tr"
        a(4) = "fc"
        a(5) = "loc"
        Return a
    End Function
    '----------------------------------------
    Public Sub _setValues(ByVal pO As Object())
        Try
            ' This local shadows the field i, so every call starts at element 0. The property
            ' setters convert the elements to String implicitly, and a short array stops the
            ' filling silently, leaving the remaining fields unchanged.
            Dim i As Integer = -1
            i += 1 : Me.uid = pO(i)
            i += 1 : Me.dt = pO(i)
            i += 1 : Me.tt = pO(i)
            i += 1 : Me.tr = pO(i)
            i += 1 : Me.fc = pO(i)
            i += 1 : Me.loc = pO(i)
        Catch ex As Exception

        End Try
    End Sub
    Public Function _getValues() As Object()
        Dim a(5) As Object
        a(0) = Me._uid
        a(1) = f.g.dtsDMYHMA(f.g.dtsToDt(Me.dt))
        a(2) = Me._tt
        a(3) = Me._tr
        a(4) = Me._fc
        a(5) = Me._loc
        Return a
    End Function

End Class
