''' <summary>
''' One user of the users file (BRIVALIX_USER): a tab-separated line of ID, name, department,
''' last ESD test, minutes a test stays valid, certificate expiry, encoded PIN and PIN expiry;
''' dates as yyyyMMddHHmmss. pinRetry is the wrong-PIN count of this session only.
''' </summary>
Public Class _cDatUser
    Public vals() As String = {"", "", "", "", "", "", "", ""}
    Public pinRetry As Integer = 0

    Sub New(ByVal pLine As String)
        Dim s() As String = pLine.Replace(vbLf, "").Split(vbTab)
        Array.Copy(s, vals, Math.Min(s.Length, vals.Length))
    End Sub
    Sub New(ByVal pVals() As String)
        vals = pVals.Clone
    End Sub

    Public Property tid() As String
        Get
            Return vals(0)
        End Get
        Set(ByVal value As String)
            vals(0) = value
        End Set
    End Property
    Public ReadOnly Property Nam() As String
        Get
            Return vals(1)
        End Get
    End Property
    Public ReadOnly Property dep() As String
        Get
            Return vals(2)
        End Get
    End Property
    Public ReadOnly Property te() As Date
        Get
            Return MainForm.Globals.dtsToDt(vals(3))
        End Get
    End Property
    Public ReadOnly Property afMin() As Integer
        Get
            Return CInt(Val(vals(4)))
        End Get
    End Property
    Public ReadOnly Property certDT() As Date
        Get
            Return MainForm.Globals.dtsToDt(vals(5))
        End Get
    End Property
    Public Property pinE() As String
        Get
            Return vals(6)
        End Get
        Set(ByVal value As String)
            vals(6) = value
        End Set
    End Property
    ''' <summary>
    ''' The PIN in plain digits, through the form's _cCRYPT4; setting it stores it encoded in pinE.
    ''' </summary>
    Public Property pinD() As String
        Get
            Return MainForm.Cipher.pin_dec(pinE)
        End Get
        Set(ByVal value As String)
            pinE = MainForm.Cipher.pin_enc(value)
        End Set
    End Property
    Public Property pinDT() As Date
        Get
            Return MainForm.Globals.dtsToDt(vals(7))
        End Get
        Set(ByVal value As Date)
            vals(7) = MainForm.Globals.ymdhms(value)
        End Set
    End Property
End Class
