''' <summary>
''' Holds one user record and moves it between a tab-separated line, an object array for
''' column-based access, and display values. The string constructor and _getString share one field
''' order: certs comes after email, followed by an optional leave list. _getColumnNames, _getValues
''' and _setValues share a second order, with req before ret and cert last. Footwear and wrist codes
''' are stored separately in fot and wri, and req combines them into a label. certs holds the
''' certificate stamp as text, which cert converts to and from a Date. The string constructor leaves
''' pw, chg, err, pin and bnew at their defaults.
''' </summary>
Public Class _cDatUser
    Private _lnam As String
    Private _fnam As String
    Private _mnam As String
    ''' <summary>
    ''' Neither parsing path fills this field and _getString does not write it; it changes only
    ''' through the uidOrig property.
    ''' </summary>
    Private _uidOrig As String
    Private _uid As String
    Private _tid As String
    Private _per As String
    Private _dep As String
    Private _shi As String
    Private _group1 As String
    Private _group2 As String
    Private _req As String
    Private _ret As String
    Private _fot As String
    Private _wri As String
    Private _mgr As String
    Private _email As String
    Private _certs As String
    Private _cert As Date = Nothing
    Private _leave As String
    Public _filterOut As Boolean
    ''' <summary>
    ''' The string constructor sets bleave when a leave list is present; bPass, like _filterOut
    ''' above, is not read or written inside this class.
    ''' </summary>
    Public bPass, bleave As Boolean
    Private dtNull As Date = f.g.dtFirst
    ''' <summary>
    ''' _getString writes pin only when bIncludePIN is true, and pin is the extra last element of
    ''' _getValues.
    ''' </summary>
    Public pw As String = "", chg As String = "", err As String = "", pin As String = ""
    '---------------------------------------
    Public bnew As Boolean = False
    Private s As String = ""
    '----------------------------------------
    Sub New(pStr As String)

        'create object from a tab-separated string

        Dim sa() As String
        Dim i As Integer

        Try
            '--- break into array field objects
            i = -1
            sa = pStr.Split("" & vbTab)  ' shld be 15-19 elements
            '--- create variables
            i += 1 : Me._lnam = sa(i)
            i += 1 : Me._fnam = sa(i)
            i += 1 : Me._mnam = sa(i)
            i += 1 : Me._uid = sa(i)
            i += 1 : Me._tid = sa(i)
            i += 1 : Me._per = sa(i)
            i += 1 : Me._dep = sa(i)
            i += 1 : Me._shi = sa(i)
            i += 1 : Me._group1 = sa(i)
            i += 1 : Me._group2 = sa(i)
            i += 1 : Me._ret = sa(i)
            i += 1 : Me._fot = sa(i)
            i += 1 : Me._wri = sa(i)
            i += 1 : Me._mgr = sa(i)
            i += 1 : Me._email = sa(i)
            ' This layout is the one _getString writes when bIncludePIN is False.
            i += 1 : Me._certs = sa(i)
            i += 1
            ' The leave part is optional and is kept only when it has more than 11 characters,
            ' which also sets bleave; shorter text leaves _leave as Nothing.
            If sa.Length > i Then
                If sa(i).Length > 11 Then
                    Me.bleave = True
                    Me._leave = sa(i)
                End If
            End If
        Catch ex As Exception

        End Try

    End Sub
    '----------------------------------------
    Public Property lnam() As String
        Get
            Return Me._lnam
        End Get
        Set(vValue As String)
            Me._lnam = vValue
        End Set
    End Property
    '----------------------------------------
    Public Property fnam() As String
        Get
            Return Me._fnam
        End Get
        Set(vValue As String)
            Me._fnam = vValue
        End Set
    End Property
    '----------------------------------------
    Public Property mnam() As String
        Get
            Return Me._mnam
        End Get
        Set(vValue As String)
            Me._mnam = vValue
        End Set
    End Property
    '----------------------------------------
    Public Property uidOrig() As String
        Get
            Return Me._uidOrig
        End Get
        Set(vValue As String)
            Me._uidOrig = vValue
        End Set
    End Property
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
    Public Property tid() As String
        Get
            Return Me._tid
        End Get
        Set(vValue As String)
            Me._tid = vValue
        End Set
    End Property
    '----------------------------------------
    Public Property per() As String
        Get
            Return Me._per
        End Get
        Set(vValue As String)
            Me._per = vValue
        End Set
    End Property
    '----------------------------------------
    Public Property dep() As String
        Get
            Return Me._dep
        End Get
        Set(vValue As String)
            Me._dep = vValue
        End Set
    End Property
    '----------------------------------------
    Public Property shi() As String
        Get
            Return Me._shi
        End Get
        Set(vValue As String)
            Me._shi = vValue
        End Set
    End Property
    '----------------------------------------
    Public Property group1() As String
        Get
            Return Me._group1
        End Get
        Set(vValue As String)
            Me._group1 = vValue
        End Set
    End Property
    '----------------------------------------
    Public Property group2() As String
        Get
            Return Me._group2
        End Get
        Set(vValue As String)
            Me._group2 = vValue
        End Set
    End Property
    '----------------------------------------
    Public Property req() As String
        Get
            ' Joins the two single-character codes: fot "2" and wri "1" give "21", which maps to
            ' the footwear-and-wrist label passed through f.fl. Combinations not listed return
            ' "?".
            Dim s As String = Me._fot & Me._wri
            Select Case s
                Case "33"
                    Return f.fl("No Test Required")
                Case "01"
                    Return f.fl("Wrist Only")
                Case "20"
                    Return f.fl("Footwear Only")
                Case "21"
                    Return f.fl("Footwear and Wrist")
                Case "00"
                    Return f.fl("Footwear Or Wrist")
                Case "95"
                    Return f.fl("Footwear with Wrist Optional")
                Case "99"
                    Return f.fl("User Choice")
                Case Else
                    Return "?"
            End Select
        End Get
        Set(vValue As String)
            ' Takes the first character as fot and the second as wri, so "21" sets both; a
            ' one-character value leaves wri empty.
            Me._fot = Mid(vValue, 1, 1)
            Me._wri = Mid(vValue, 2, 1)
        End Set
    End Property
    '----------------------------------------
    Public Property ret() As String
        Get
            Return Me._ret
        End Get
        Set(vValue As String)
            Me._ret = vValue
        End Set
    End Property
    '----------------------------------------
    Public Property fot() As String
        Get
            Return Me._fot
        End Get
        Set(vValue As String)
            Me._fot = vValue
        End Set
    End Property
    '----------------------------------------
    Public Property wri() As String
        Get
            Return Me._wri
        End Get
        Set(vValue As String)
            Me._wri = vValue
        End Set
    End Property
    '----------------------------------------
    Public Property mgr() As String
        Get
            Return Me._mgr
        End Get
        Set(vValue As String)
            Me._mgr = vValue
        End Set
    End Property
    '----------------------------------------
    Public Property email() As String
        Get
            Return Me._email
        End Get
        Set(vValue As String)
            Me._email = vValue
        End Set
    End Property
    '----------------------------------------
    Public Property leave() As String
        Get
            Return Me._leave
        End Get
        Set(vValue As String)
            Me._leave = vValue
        End Set
    End Property
    '----------------------------------------
    Public Property certs() As String
        Get
            Return Me._certs
        End Get
        Set(vValue As String)
            Me._certs = vValue
        End Set
    End Property
    '----------------------------------------
    Public Property cert() As Date
        Get
            ' Certificate texts starting with "03" return Date.MinValue without parsing; all other
            ' texts go through f.g.dtsToDt.
            If Left(Me._certs, 2) = "03" Then
                Return Date.MinValue
            Else
                Return f.g.dtsToDt(Me._certs)
            End If
        End Get
        Set(vValue As Date)
            ' Stored as 12 digits, which is one of the two lengths _setValues accepts back.
            Me._certs = vValue.ToString("yyMMddHHmmss")
        End Set
    End Property
    '.. A bit of a kludge but for the sake of the remote access thing...
    Public Function _getColumnNames() As String()
        ' Seventeen names in the order _setValues reads and _getValues writes; _getValues adds pin
        ' as an eighteenth element that has no name here.
        Dim a(16) As String
        a(0) = "lnam"
        a(1) = "fnam"
        a(2) = "mnam"
        a(3) = "uid"
        a(4) = "tid"
        a(5) = "per"
        a(6) = "dep"
        a(7) = "shi"
        a(8) = "group1"
        a(9) = "group2"
        a(10) = "req"
        a(11) = "ret"
        a(12) = "fot"
        a(13) = "wri"
        a(14) = "mgr"
        a(15) = "email"
        a(16) = "cert"
        Return a
    End Function
    '----------------------------------------
    Public Sub _setValues(ByVal pO As Object())
        Try
            ' Values pass through the property setters with implicit conversion; an exception at
            ' any point, such as a short array, silently stops the rest.
            Dim i As Integer = -1
            '--- break into array field objects
            '--- create variables
            i += 1 : Me.lnam = pO(i)
            i += 1 : Me.fnam = pO(i)
            i += 1 : Me.mnam = pO(i)
            i += 1 : Me.uid = pO(i)
            i += 1 : Me.tid = pO(i)
            i += 1 : Me.per = pO(i)
            i += 1 : Me.dep = pO(i)
            i += 1 : Me.shi = pO(i)
            i += 1 : Me.group1 = pO(i)
            i += 1 : Me.group2 = pO(i)
            ' req is set before fot and wri, so when elements 12 and 13 are present they replace
            ' the codes split out of element 10.
            i += 1 : Me.req = pO(i)
            i += 1 : Me.ret = pO(i)
            i += 1 : Me.fot = pO(i)
            i += 1 : Me.wri = pO(i)
            i += 1 : Me.mgr = pO(i)
            i += 1 : Me.email = pO(i)
            ' The certificate element is used only when its length is 6 or 12, such as a
            ' yyMMddHHmmss text; other lengths leave cert unchanged.
            i += 1 : If (pO(i).length = 6 OrElse _
                            pO(i).length = 12) Then
                Me.cert = f.g.dtsToDt(pO(i))
            End If
        Catch ex As Exception

        End Try
    End Sub
    Public Function _getValues() As Object()
        ' cert is returned as a Date and req as its label rather than the stored codes.
        Dim a(17) As Object
        a(0) = Me.lnam
        a(1) = Me.fnam
        a(2) = Me.mnam
        a(3) = Me.uid
        a(4) = Me.tid
        a(5) = Me.per
        a(6) = Me.dep
        a(7) = Me.shi
        a(8) = Me.group1
        a(9) = Me.group2
        a(10) = Me.req
        a(11) = Me.ret
        a(12) = Me.fot
        a(13) = Me.wri
        a(14) = Me.mgr
        a(15) = Me.email
        a(16) = Me.cert
        a(17) = Me.pin
        Return a
    End Function
    Public Function _getString(bIncludePIN As Boolean) As String
        ' Writes the fields in the string constructor's order, each followed by a tab, and inserts
        ' pin before certs only when bIncludePIN is true.
        Dim s As String = ""
        s = ""
        s = s & Me._lnam & vbTab
        s = s & Me._fnam & vbTab
        s = s & Me._mnam & vbTab
        s = s & Me._uid & vbTab
        s = s & Me._tid & vbTab
        s = s & Me._per & vbTab
        s = s & Me._dep & vbTab
        s = s & Me._shi & vbTab
        s = s & Me._group1 & vbTab
        s = s & Me._group2 & vbTab
        s = s & Me._ret & vbTab
        s = s & Me._fot & vbTab
        s = s & Me._wri & vbTab
        s = s & Me._mgr & vbTab
        s = s & Me._email & vbTab
        If bIncludePIN Then
            s = s & Me.pin & vbTab
        End If
        s = s & Me._certs & vbTab
        ' Carriage returns are dropped and line feeds become "|" so the leave list stays on one
        ' line. When _leave is Nothing, the Replace call throws, the Catch skips it, and the line
        ' ends with the tab after certs.
        Try
            s = s & _
                Me._leave.
                Replace("" & vbCr, "").
                Replace("" & vbLf, "|")
        Catch ex As Exception

        End Try

        Return s
    End Function

End Class
