''' <summary>
''' Turns tab-separated text records into typed objects, and some of them back into text. Each class
''' either splits one line on the tab character (Chr(9)) or wraps an array that is already split,
''' then exposes the fields as properties. _cDatHist and _cDatUser keep the split array itself and
''' read and write it by fixed column indexes, so edits made through their properties show up in
''' what _getVals returns; _cDatLog, _cDatPref, _cDatTC and _cDatLeave copy the fields into private
''' members instead. _cDatLog._getStr and _cDatTC.vals turn a record back into fields, with dates as
''' yyMMddHHmmss. _cDatUser.sta combines pass expiry, leave entries, periodic and requirement codes
''' and clock-in age into one status. Most constructors swallow parse exceptions and leave the later
''' fields at their defaults.
''' </summary>
Public Class _cDatAttend
    Public _nam As String = ""
    Public _uid As String = ""
    Public _tid As String = ""
    Public _dep As String = ""
    Public _shi As String = ""
    Public _g1 As String = ""
    Public _g2 As String = ""
    ''' <summary>
    ''' Each of the 31 slots _1 to _31 starts as "." rather than empty, so a slot that is never
    ''' written still holds that mark; d1 to d31 map to them one to one, with d1 reading _1.
    ''' </summary>
    Public _1 As String = "."
    Public _2 As String = "."
    Public _3 As String = "."
    Public _4 As String = "."
    Public _5 As String = "."
    Public _6 As String = "."
    Public _7 As String = "."
    Public _8 As String = "."
    Public _9 As String = "."
    Public _10 As String = "."
    Public _11 As String = "."
    Public _12 As String = "."
    Public _13 As String = "."
    Public _14 As String = "."
    Public _15 As String = "."
    Public _16 As String = "."
    Public _17 As String = "."
    Public _18 As String = "."
    Public _19 As String = "."
    Public _20 As String = "."
    Public _21 As String = "."
    Public _22 As String = "."
    Public _23 As String = "."
    Public _24 As String = "."
    Public _25 As String = "."
    Public _26 As String = "."
    Public _27 As String = "."
    Public _28 As String = "."
    Public _29 As String = "."
    Public _30 As String = "."
    Public _31 As String = "."
    Public Property nam As String
        Get
            Return _nam
        End Get
        Set(value As String)
            _nam = value
        End Set
    End Property
    Public Property uid As String
        Get
            Return _uid
        End Get
        Set(value As String)
            _uid = value
        End Set
    End Property
    Public Property tid As String
        Get
            Return _tid
        End Get
        Set(value As String)
            _tid = value
        End Set
    End Property
    Public Property dep As String
        Get
            Return _dep
        End Get
        Set(value As String)
            _dep = value
        End Set
    End Property
    Public Property shi As String
        Get
            Return _shi
        End Get
        Set(value As String)
            _shi = value
        End Set
    End Property
    Public Property g1 As String
        Get
            Return _g1
        End Get
        Set(value As String)
            _g1 = value
        End Set
    End Property
    Public Property g2 As String
        Get
            Return _g2
        End Get
        Set(value As String)
            _g2 = value
        End Set
    End Property
    Public Property d1 As String
        Get
            Return _1
        End Get
        Set(value As String)
            _1 = value
        End Set
    End Property
    Public Property d2 As String
        Get
            Return _2
        End Get
        Set(value As String)
            _2 = value
        End Set
    End Property
    Public Property d3 As String
        Get
            Return _3
        End Get
        Set(value As String)
            _3 = value
        End Set
    End Property
    Public Property d4 As String
        Get
            Return _4
        End Get
        Set(value As String)
            _4 = value
        End Set
    End Property
    Public Property d5 As String
        Get
            Return _5
        End Get
        Set(value As String)
            _5 = value
        End Set
    End Property
    Public Property d6 As String
        Get
            Return _6
        End Get
        Set(value As String)
            _6 = value
        End Set
    End Property
    Public Property d7 As String
        Get
            Return _7
        End Get
        Set(value As String)
            _7 = value
        End Set
    End Property
    Public Property d8 As String
        Get
            Return _8
        End Get
        Set(value As String)
            _8 = value
        End Set
    End Property
    Public Property d9 As String
        Get
            Return _9
        End Get
        Set(value As String)
            _9 = value
        End Set
    End Property
    Public Property d10 As String
        Get
            Return _10
        End Get
        Set(value As String)
            _10 = value
        End Set
    End Property
    Public Property d11 As String
        Get
            Return _11
        End Get
        Set(value As String)
            _11 = value
        End Set
    End Property
    Public Property d12 As String
        Get
            Return _12
        End Get
        Set(value As String)
            _12 = value
        End Set
    End Property
    Public Property d13 As String
        Get
            Return _13
        End Get
        Set(value As String)
            _13 = value
        End Set
    End Property
    Public Property d14 As String
        Get
            Return _14
        End Get
        Set(value As String)
            _14 = value
        End Set
    End Property
    Public Property d15 As String
        Get
            Return _15
        End Get
        Set(value As String)
            _15 = value
        End Set
    End Property
    Public Property d16 As String
        Get
            Return _16
        End Get
        Set(value As String)
            _16 = value
        End Set
    End Property
    Public Property d17 As String
        Get
            Return _17
        End Get
        Set(value As String)
            _17 = value
        End Set
    End Property
    Public Property d18 As String
        Get
            Return _18
        End Get
        Set(value As String)
            _18 = value
        End Set
    End Property
    Public Property d19 As String
        Get
            Return _19
        End Get
        Set(value As String)
            _19 = value
        End Set
    End Property
    Public Property d20 As String
        Get
            Return _20
        End Get
        Set(value As String)
            _20 = value
        End Set
    End Property
    Public Property d21 As String
        Get
            Return _21
        End Get
        Set(value As String)
            _21 = value
        End Set
    End Property
    Public Property d22 As String
        Get
            Return _22
        End Get
        Set(value As String)
            _22 = value
        End Set
    End Property
    Public Property d23 As String
        Get
            Return _23
        End Get
        Set(value As String)
            _23 = value
        End Set
    End Property
    Public Property d24 As String
        Get
            Return _24
        End Get
        Set(value As String)
            _24 = value
        End Set
    End Property
    Public Property d25 As String
        Get
            Return _25
        End Get
        Set(value As String)
            _25 = value
        End Set
    End Property
    Public Property d26 As String
        Get
            Return _26
        End Get
        Set(value As String)
            _26 = value
        End Set
    End Property
    Public Property d27 As String
        Get
            Return _27
        End Get
        Set(value As String)
            _27 = value
        End Set
    End Property
    Public Property d28 As String
        Get
            Return _28
        End Get
        Set(value As String)
            _28 = value
        End Set
    End Property
    Public Property d29 As String
        Get
            Return _29
        End Get
        Set(value As String)
            _29 = value
        End Set
    End Property
    Public Property d30 As String
        Get
            Return _30
        End Get
        Set(value As String)
            _30 = value
        End Set
    End Property
    Public Property d31 As String
        Get
            Return _31
        End Get
        Set(value As String)
            _31 = value
        End Set
    End Property
End Class
''' <summary>
''' Wraps one tab-separated history row whose layout is fixed by the index fields below: uid, tid,
''' tdt, tt, tr, fc, loc at columns 0 to 6.
''' </summary>
Public Class _cDatHist
    Public vals() As String
    Public Property num As Integer = 0
    Public Property nam As String = ""
    ''' <summary>
    ''' Column indexes into vals; changing one moves where both the getter and the setter of that
    ''' property look. A row with fewer than seven fields throws IndexOutOfRangeException from the
    ''' first property that reads a missing column.
    ''' </summary>
    Dim iuid As Integer = 0
    Dim itid As Integer = 1
    Dim itdt As Integer = 2
    Dim itt As Integer = 3
    Dim itr As Integer = 4
    Dim ifc As Integer = 5
    Dim iloc As Integer = 6
    ''' <summary>
    ''' Splits on tab only, so an empty field between two tabs is kept and the column positions stay
    ''' fixed.
    ''' </summary>
    Public Sub New(ByVal pDat As String)
         vals = pDat.Split({Chr(9)})
    End Sub
    ''' <summary>
    ''' Keeps a reference to the caller's array, so later setters change that same array.
    ''' </summary>
    Public Sub New(ByVal pDat As String())
        vals = pDat
    End Sub
    Public Function _getVals() As String()
        Return vals
    End Function
    ''' <summary>
    ''' Getters trim and setters store the value as given, so a value written with spaces reads back
    ''' trimmed but still carries the spaces in _getVals.
    ''' </summary>
    Property tdt As String
        Get
            Return vals(itdt).Trim
        End Get
        Set(ByVal value As String)
            vals(itdt) = value
        End Set
    End Property
    ''' <summary>
    ''' Derived from tdt: the date goes through F.G.dtsToDt, is formatted with the culture's
    ''' abbreviated "ddd" day name and then passed through F.fl. To change it, set tdt.
    ''' </summary>
    Property day As String
        Get
            Return F.fl(F.G.dtsToDt(tdt).ToString("ddd"))
        End Get
        Set(value As String)

        End Set
    End Property
    ''' <summary>
    ''' Parses tdt again on every read and the setter stores nothing, so a new date has to be
    ''' written through tdt as a string.
    ''' </summary>
    Property tdts As Date
        Get
            Return F.G.dtsToDt(tdt)
        End Get
        Set(value As Date)

        End Set
    End Property
    Property tt As String
        Get
            Return vals(itt).Trim
        End Get
        Set(ByVal value As String)
            vals(itt) = value
        End Set
    End Property
    Property tr As String
        Get
            Return vals(itr).Trim
        End Get
        Set(ByVal value As String)
            vals(itr) = value
        End Set
    End Property
    Property fc As String
        Get
            Return vals(ifc).Trim
        End Get
        Set(ByVal value As String)
            vals(ifc) = value
        End Set
    End Property
    Property loc As String
        Get
            Return vals(iloc).Trim
        End Get
        Set(ByVal value As String)
            vals(iloc) = value
        End Set
    End Property
    ''' <summary>
    ''' These five are plain auto-properties held outside vals, so they start as Nothing and never
    ''' appear in _getVals.
    ''' </summary>
    Property ccol As String
    Property dep As String
    Property shi As String
    Property g1 As String
    Property g2 As String
    Property uid As String
        Get
            Return vals(iuid).Trim
        End Get
        Set(ByVal value As String)
            vals(iuid) = value
        End Set
    End Property
    Property tid As String
        Get
            Return vals(itid).Trim
        End Get
        Set(ByVal value As String)
            vals(itid) = value
        End Set
    End Property
End Class
''' <summary>
''' One leave record for a user. Any date at or before F.G.dtFirst counts as no date: the ldt setter
''' stores Nothing for it, and lwds and ldts then return an empty string.
''' </summary>
Public Class _cDatLeave
    Public Property uid As String = ""
    Private _ldt As Date = Nothing
    Private _lwds As String
    Private _ldts As String
    Public Property ldt As Date
        Get
            Return _ldt
        End Get
        Set(value As Date)
            If value <= F.G.dtFirst Then
                _ldt = Nothing
            Else
                _ldt = value
            End If
        End Set
    End Property
    Public Property lwds As String
        Get
            ' The check is repeated here because the constructor writes _ldt directly and so
            ' bypasses the setter's dtFirst rule.
            If ldt <= F.G.dtFirst Then Return ""
            Return ldt.ToString(F.G.fl("ddd"))
        End Get
        Set(value As String)

        End Set
    End Property
    Public Property ldts As String
        Get
            If ldt <= F.G.dtFirst Then Return ""
            Return F.G.dtToDMY(ldt)
        End Get
        Set(value As String)

        End Set
    End Property
    ''' <summary>
    ''' If F.G.dtsToDt throws, uid is already set, _ldt keeps its default of Nothing and no error
    ''' reaches the caller.
    ''' </summary>
    Public Sub New(ByVal pUid As String, ByVal pLdts As String)
        Try
            _uid = pUid
            _ldt = F.G.dtsToDt(pLdts)
        Catch ex As Exception
        End Try
    End Sub
End Class
''' <summary>
''' Read-only view of one leave entry: every setter ignores the assignment, so the values can only
''' come from the constructor.
''' </summary>
Public Class _cDatLeaveDate
    Private _dt As Date
    Private _typ As String
    Private s() As String
    Public Property day As String
        Get
            Return F.fl(_dt.ToString("ddd"))
        End Get
        Set(value As String)

        End Set
    End Property
    Public Property dt As String
        Get
            ' Uses yyMMddHHmmss (two-digit year, 24-hour clock), the same form that
            ' _cDatLog._getStr and _cDatTC.vals write.
            Return _dt.ToString("yyMMddHHmmss")
        End Get
        Set(value As String)

        End Set
    End Property
    Public Property dts As String
        Get
            Return F.G.dtToDMY(_dt)
        End Get
        Set(value As String)

        End Set
    End Property
    Public Property typ As String
        Get
            Return _typ
        End Get
        Set(value As String)

        End Set
    End Property
    ''' <summary>
    ''' One leave entry "yyMMdd:type", as F._LeaveSave and dlg_leaveEdit write them.
    ''' </summary>
    Public Sub New(ByVal pDat As String)
        Try
            ' A string with no colon fails at s(1) after _dt has been set, so the date is kept and
            ' typ stays Nothing. Any parts after the second are ignored.
            s = pDat.Split(":"c)
            _dt = F.G.dtsToDt(s(0))
            _typ = s(1)
        Catch ex As Exception
        End Try
    End Sub
End Class
''' <summary>
''' One log line in one of two tab layouts, told apart only by the field count. Exactly 6 fields is
''' the short form uid, date, tt, tr, fc, loc; any other count is read as the 13-field long form
''' that starts with idx and nam.
''' </summary>
Public Class _cDatLog
    Private _nam As String
    Private _uid As String
    Private _tid As String
    ''' <summary>
    ''' _dt is public, and isDtRange overwrites it as well, so a range test on an existing instance
    ''' replaces that instance's date.
    ''' </summary>
    Public _dt As Date
    Private _tt As String
    Private _tr As String
    Private _fc As String
    Private _loc As String
    Private _dep As String
    Private _shi As String
    Private _group1 As String
    Private _group2 As String
    Private _idx As Integer
    Public Property idx As Integer
        Get
            Return _idx
        End Get
        Set(value As Integer)
            _idx = value
        End Set
    End Property
    Public Property num As Integer
    Public Property nam As String
        Get
            Return _nam
        End Get
        Set(value As String)
            _nam = value
        End Set
    End Property
    Public Property uid As String
        Get
            Return _uid
        End Get
        Set(value As String)
            _uid = value
        End Set
    End Property
    Public Property tid As String
        Get
            Return _tid
        End Get
        Set(value As String)
            _tid = value
        End Set
    End Property
    Public ReadOnly Property dt As String
        Get
            ' Formats _dt for display through F.G.dtsDMYHMSA; the form stored by _getStr is
            ' yyMMddHHmmss instead.
            Return F.G.dtsDMYHMSA(_dt)
        End Get
    End Property
    ''' <summary>
    ''' Parses only the date column of pStr: index 1 for a 6-field line and index 4 otherwise,
    ''' matching the constructor's two layouts. Both ends are inclusive, so a line dated exactly
    ''' pDtFrom or pDTTo counts. Any failure, including a line too short for index 4, returns False.
    ''' </summary>
    Public Function isDtRange(ByVal pStr As String, ByVal pDtFrom As Date, ByVal pDTTo As Date) As Boolean
        Try
            s = pStr.Split({Chr(9)})
            If s.Length = 6 Then
                _dt = F.G.dtsToDt(s(1))
            Else
                _dt = F.G.dtsToDt(s(4))
            End If
            Return pDtFrom <= _dt And pDTTo >= _dt
        Catch ex As Exception
        End Try
        Return False
    End Function
    Public Property tt As String
        Get
            Return _tt
        End Get
        Set(value As String)
            _tt = value
        End Set
    End Property
    Public Property tr As String
        Get
            Return _tr
        End Get
        Set(value As String)
            _tr = value
        End Set
    End Property
    Public Property fc As String
        Get
            Return _fc
        End Get
        Set(value As String)
            _fc = value
        End Set
    End Property
    Public Property loc As String
        Get
            Return _loc
        End Get
        Set(value As String)
            _loc = value
        End Set
    End Property
    Public Property dep As String
        Get
            Return _dep
        End Get
        Set(value As String)
            _dep = value
        End Set
    End Property
    Public Property shi As String
        Get
            Return _shi
        End Get
        Set(value As String)
            _shi = value
        End Set
    End Property
    Public Property group1 As String
        Get
            Return _group1
        End Get
        Set(value As String)
            _group1 = value
        End Set
    End Property
    Public Property group2 As String
        Get
            Return _group2
        End Get
        Set(value As String)
            _group2 = value
        End Set
    End Property
    ''' <summary>
    ''' Working fields shared by the constructor and isDtRange. i is the running column index and
    ''' starts at -1, so the first i += 1 reads column 0.
    ''' </summary>
    Dim i As Integer
    Dim s() As String
    Public Sub New(ByVal pStr As String)
        Try
            i = -1
            s = pStr.Split({Chr(9)})
            ' A 6-field line leaves nam, tid, idx and the department, shift and group fields
            ' unset.
            If s.Length = 6 Then
                i += 1 : _uid = s(i)
                i += 1 : _dt = F.G.dtsToDt(s(i))
                i += 1 : _tt = s(i)
                i += 1 : _tr = s(i)
                i += 1 : _fc = s(i)
                i += 1 : _loc = s(i)
            Else
                ' _idx is an Integer, so s(0) is converted implicitly. A non-numeric value throws
                ' here, and because the Catch swallows it, every later field stays unset. A
                ' long-form line with fewer than 13 fields fills the fields it has and stops at
                ' the first missing index.
                i += 1 : _idx = s(i)
                i += 1 : _nam = s(i)
                i += 1 : _uid = s(i)
                i += 1 : _tid = s(i)
                i += 1 : _dt = F.G.dtsToDt(s(i))
                i += 1 : _tt = s(i)
                i += 1 : _tr = s(i)
                i += 1 : _fc = s(i)
                i += 1 : _loc = s(i)
                ' These four go through the properties rather than the fields; the setters only
                ' assign, so the result is the same.
                i += 1 : dep = s(i)
                i += 1 : shi = s(i)
                i += 1 : group1 = s(i)
                i += 1 : group2 = s(i)
            End If
      
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Always writes the 13-field long form, with the date as yyMMddHHmmss. A short-form line read
    ''' in therefore comes out long, with idx 0 and empty text for the fields it lacked, because
    ''' concatenating Nothing yields an empty string. The constructor's long-form branch reads the
    ''' result back.
    ''' </summary>
    Public Function _getStr()
        Return _idx.ToString &
        Chr(9) & _nam &
        Chr(9) & _uid &
        Chr(9) & _tid &
        Chr(9) & _dt.ToString("yyMMddHHmmss") &
        Chr(9) & _tt &
        Chr(9) & _tr &
        Chr(9) & _fc &
        Chr(9) & _loc &
        Chr(9) & _dep &
        Chr(9) & _shi &
        Chr(9) & _group1 &
        Chr(9) & _group2
    End Function
End Class
''' <summary>
''' Settings row of three tab fields in the order typ, nam, val; any field the line does not have
''' keeps its empty-string default.
''' </summary>
Public Class _cDatPref
    Dim _typ As String = ""
    Dim _nam As String = ""
    Dim _val As String = ""
    ''' <summary>
    ''' i starts at -1 as a field initializer, so the constructor's first i += 1 reads column 0.
    ''' </summary>
    Dim i As Integer = -1
    Dim s() As String = {}
    Public Sub New(ByVal pStr As String)
        Try
            s = pStr.Split({Chr(9)})
            i += 1 : _typ = s(i)
            i += 1 : _nam = s(i)
            i += 1 : _val = s(i)
        Catch ex As Exception
        End Try
    End Sub
    Public Property typ As String
        Get
            Return _typ
        End Get
        Set(value As String)
            _typ = value
        End Set
    End Property
    Public Property nam As String
        Get
            Return _nam
        End Get
        Set(value As String)
            _nam = value
        End Set
    End Property
    Public Property val As String
        Get
            Return _val
        End Get
        Set(value As String)
            _val = value
        End Set
    End Property

End Class
''' <summary>
''' One clock record of uid, date, io and loc. The array from vals can be passed back to
''' New(String()) to rebuild the record, accurate to the second, because the date format keeps no
''' milliseconds.
''' </summary>
Public Class _cDatTC
    Private _uid As String = ""
    Private _dt As Date = Nothing
    Private _io As String = ""
    Private _loc As String = ""
    Private _s() As String
    Public Function vals() As String()
        Return New String() {_uid,
                                  _dt.ToString("yyMMddHHmmss"),
                                  _io,
                                  _loc}
    End Function
    Public Property uid As String
        Get
            Return _uid
        End Get
        Set(ByVal value As String)
            _uid = value
        End Set
    End Property
    Public Property dt As Date
        Get
            Return _dt
        End Get
        Set(ByVal value As Date)
            _dt = value
        End Set
    End Property
    Public Property io As String
        Get
            Return _io
        End Get
        Set(ByVal value As String)
            _io = value
        End Set
    End Property
    Public Property loc As String
        Get
            Return _loc
        End Get
        Set(ByVal value As String)
            _loc = value
        End Set
    End Property
    ''' <summary>
    ''' From the four fields that vals gives (uid, yyMMddHHmmss, io, loc), e.g. a NORTAREL_RS_TC line.
    ''' </summary>
    Public Sub New(ByVal pVals As String())
        ' The date is parsed while the arguments are evaluated, before the Try in the
        ' four-argument constructor runs. A bad date string or an array shorter than four
        ' therefore throws to the caller here, unlike most constructors in this file.
        Me.New(pVals(0), F.G.dtsToDt(pVals(1)), pVals(2), pVals(3))
    End Sub
    Public Sub New(ByVal pUid As String, ByVal pDT As Date, ByVal pIO As String, ByVal pLoc As String)
        Try
            _uid = pUid
            _dt = pDT
            _io = pIO
            _loc = pLoc
        Catch ex As Exception
        End Try
    End Sub
End Class
''' <summary>
''' One user row kept as the split vals array and edited in place. The i* fields name columns 0 to
''' 16, and iMax is 17, the column count.
''' </summary>
Public Class _cDatUser
    Public vals() As String
    ''' <summary>
    ''' _num sits outside vals, so the num property is never included in _getVals.
    ''' </summary>
    Public _num As Integer = 0
    Public iNam As Integer = 0
    Public iSta As Integer = 1
    Public iTt As Integer = 2
    Public iTdt As Integer = 3
    Public iLoc As Integer = 4
    Public iReq As Integer = 5
    Public iRet As Integer = 6
    Public iPer As Integer = 7
    Public iDep As Integer = 8
    Public iShi As Integer = 9
    Public iGroup1 As Integer = 10
    Public iGroup2 As Integer = 11
    Public iCert As Integer = 12
    Public iUid As Integer = 13
    Public iTid As Integer = 14
    Public iTCDt As Integer = 15
    Public iLeave As Integer = 16
    Public iMax As Integer = 17
    Public _dte As Date
    Public _dtc As Date
    ''' <summary>
    ''' A line that splits into fewer than 2 fields is replaced by 17 empty columns so that every
    ''' column index is valid. An empty string, for example, splits into one field, and ReDim
    ''' vals(16) gives indexes 0 to 16.
    ''' </summary>
    Public Sub New(ByVal pDat As String)
        Me.vals = pDat.Split({Chr(9)})
        If vals.Length < 2 Then
            ReDim vals(16) '//remove old vals
            For j As Integer = 0 To 16 : vals(j) = "" : Next
        End If
    End Sub
    Public Sub New(ByVal pDat As String())
        vals = pDat
    End Sub
    Public Function _getVals() As String()
        Return vals
    End Function
    Public Property num As Integer
        Get
            Return _num
        End Get
        Set(value As Integer)
            _num = value
        End Set
    End Property
    Property nam As String
        Get
            Return vals(iNam).Trim
        End Get
        Set(ByVal value As String)
            vals(iNam) = value
        End Set
    End Property
    ''' <summary>
    ''' The checks run in a fixed order and the first match wins. Before expiry the result is pass;
    ''' expired within the last 24 hours, the raw status code is mapped; after that, a leave entry
    ''' for today, periodic "Y", requirement "33", the F._nciEna switch and then clock-in age
    ''' decide. Example: status "P", tdt at 07:00 and ret "08:30" give exp 15:30, so at 12:00 the
    ''' result is staPass, at 20:00 staPassExpired, and past 15:30 the next day the later checks
    ''' apply.
    ''' </summary>
    Public Property sta As String
        Get
            Dim expdt As Date = exp
            If expdt > Now Then
                Return F.G.staPass
            ElseIf expdt > Now.AddHours(-24) Then
                Select Case vals(iSta)
                    Case "P"
                        Return F.G.staPassExpired
                    Case "F"
                        Return F.G.staFail
                    Case "TO"
                        Return F.G.staTimeOut
                    Case Else
                        Return vals(iSta)
                End Select
            ElseIf leave.Contains(Now.ToString("yyMMdd") & ":") Then
                Return F.G.staLeaveTime
            ElseIf vals(iPer) = "Y" Then
                Return F.G.staPeriodic
            ElseIf vals(iReq) = "33" Then
                Return F.G.staNotRequired
            ElseIf F._nciEna = False Then
                Return F.G.staNotTested
            ElseIf tcdt < Now.AddHours(-F._nciExp) Then
                Return F.G.staNotClockedIn
            Else
                Return F.G.staNotTested
            End If
        End Get
        Set(ByVal value As String)
            vals(iSta) = value
        End Set
    End Property
    Public Property tt As String
        Get
            ' Only the one-letter codes F and W are expanded; any other stored value is returned
            ' unchanged.
            Select Case vals(iTt)
                Case "F"
                    Return "Footwear"
                Case "W"
                    Return "Wrist"
                Case Else
                    Return vals(iTt)
            End Select
        End Get
        Set(ByVal value As String)
            vals(iTt) = value
        End Set
    End Property
    ''' <summary>
    ''' A value that F.G.dtsToDt cannot parse gives Nothing, the earliest Date, instead of throwing.
    ''' The setter stores the string from F.G.dtsDMYHMA, so a write puts the column into that form.
    ''' </summary>
    Public Property tdt As Date
        Get
            Try
                Return F.G.dtsToDt(vals(iTdt))
            Catch ex As Exception
            End Try
            Return Nothing
        End Get
        Set(ByVal value As Date)
            vals(iTdt) = F.G.dtsDMYHMA(value)
        End Set
    End Property
    Public Property tdts As String
        Get
            Return F.G.dtsDMYHMSA(tdt)
        End Get
        Set(value As String)

        End Set
    End Property
    ''' <summary>
    ''' Only status "P" adds ret. Its first two characters are taken as hours and characters 4 and 5
    ''' as minutes, so "12:00" adds 12 hours; a non-numeric part throws on the implicit conversion.
    ''' Any other status returns tdt itself, so sta treats a past test date as already expired.
    ''' </summary>
    Property exp As Date
        Get
            If vals(iSta) = "P" Then
                Return tdt.AddHours(Mid(ret, 1, 2)).AddMinutes(Mid(ret, 4, 2))
            End If
            Return tdt
        End Get
        Set(value As Date)

        End Set
    End Property
    Public Property exps As String
        Get
            Return F.G.dtsDMYHMSA(exp)
        End Get
        Set(value As String)

        End Set
    End Property
    Public Property loc As String
        Get
            Return vals(iLoc)
        End Get
        Set(ByVal value As String)
            vals(iLoc) = value
        End Set
    End Property
    Public Property req As String
        Get
            ' Unknown codes show as "?". Note that sta compares the raw column with "33", not this
            ' text.
            Select Case vals(iReq)
                Case "33"
                    Return F.G.reqNoTestRequired
                Case "01"
                    Return F.G.reqWristOnly
                Case "20"
                    Return F.G.reqFootwearOnly
                Case "21"
                    Return F.G.reqFootwearAndWrist
                Case "00"
                    Return F.G.reqFootwearOrWrist
                Case "95"
                    Return F.G.reqFootwearWithWristOptional
                Case "99"
                    Return F.G.reqUserChoice
                Case Else
                    Return "?"
            End Select
        End Get
        Set(ByVal value As String)
            vals(iReq) = value
        End Set
    End Property
    Public Property ret As String
        Get
            Return vals(iRet)
        End Get
        Set(ByVal value As String)
            vals(iRet) = value
        End Set
    End Property
    ''' <summary>
    ''' Reads go through F.fl, but sta tests the raw column against "Y", so check vals(iPer) when
    ''' the stored flag matters.
    ''' </summary>
    Public Property per As String
        Get
            Return F.fl(vals(iPer))
        End Get
        Set(ByVal value As String)
            vals(iPer) = value
        End Set
    End Property
    Public Property dep As String
        Get
            Return vals(iDep)
        End Get
        Set(ByVal value As String)
            vals(iDep) = value
        End Set
    End Property
    Public Property shi As String
        Get
            Return vals(iShi)
        End Get
        Set(ByVal value As String)
            vals(iShi) = value
        End Set
    End Property
    Public Property g1 As String
        Get
            Return vals(iGroup1)
        End Get
        Set(ByVal value As String)
            vals(iGroup1) = value
        End Set
    End Property
    Public Property g2 As String
        Get
            Return vals(iGroup2)
        End Get
        Set(ByVal value As String)
            vals(iGroup2) = value
        End Set
    End Property
    Public Property cert As String
        Get
            Return vals(iCert)
        End Get
        Set(value As String)

        End Set
    End Property
    Public Property certs As String
        Get
            ' A cert date not after F.G.dtFirst shows as "-". IIf evaluates both arguments, so
            ' F.G.dtToDMY runs in that case too, and _dtc is overwritten on every read.
            _dtc = F.G.dtsToDt(vals(iCert))
            Return IIf(_dtc > F.G.dtFirst, F.G.dtToDMY(_dtc), "-")
        End Get
        Set(value As String)

        End Set
    End Property
    Public Property uid As String
        Get
            Return vals(iUid)
        End Get
        Set(ByVal value As String)
            vals(iUid) = value
        End Set
    End Property
    Public Property tid As String
        Get
            Return vals(iTid)
        End Get
        Set(ByVal value As String)
            vals(iTid) = value
        End Set
    End Property
    Public Property tcdt As Date
        Get
            Try
                Return F.G.dtsToDt(vals(iTCDt))
            Catch ex As Exception

            End Try
            Return Nothing
        End Get
        Set(ByVal value As Date)
            ' Written in the same F.G.dtsDMYHMA form as tdt and read back through F.G.dtsToDt,
            ' with Nothing when parsing fails.
            vals(iTCDt) = F.G.dtsDMYHMA(value)
        End Set
    End Property
    Public Property leave As String
        Get
            ' Raw leave column of yyMMdd:type entries, the form _cDatLeaveDate reads; sta searches
            ' it as plain text.
            Return vals(iLeave)
        End Get
        Set(ByVal value As String)
            vals(iLeave) = value
        End Set
    End Property
End Class
