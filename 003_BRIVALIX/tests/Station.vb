Imports Xunit
Imports BRIVALIX
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs the station from its data files in the exe folder, with the registry in a private
''' folder. Message boxes are closed as they open (their title and text kept in Msgs);
''' dlg_pinChange is answered from NewPins (an empty queue cancels it).
''' </summary>
Module Station
    Public ReadOnly Dir As String = IO.Path.GetDirectoryName(GetType(MainForm).Assembly.Location) & "/"
    Public Msgs As New List(Of String)
    Public NewPins As New Queue(Of String)
    Private _ticker As Timer
    Private _busy As Boolean

    Public Const Prefs As String = "lang=EN pinReq=Y pinRetry=3 pinDays=90 checkESD=N checkCert=N"

    ''' <summary>A users-file line: test minutes ago, test valid minutes, days to cert expiry ("" none), days to PIN expiry.</summary>
    Public Function User(ByVal id As String, ByVal nam As String, ByVal pin As String, ByVal testAgo As Integer, ByVal afMin As Integer, ByVal certDays As Object, Optional ByVal pinDays As Integer = 90) As String
        Dim c As New _cCRYPT4("1234567890")
        Dim cert As String = If(certDays Is Nothing, "", Now.AddDays(certDays).ToString("yyyyMMddHHmmss"))
        Return String.Join(vbTab, {id, nam, "Assembly", Now.AddMinutes(-testAgo).ToString("yyyyMMddHHmmss"), afMin.ToString, cert, c.pin_enc(pin), Now.AddDays(pinDays).ToString("yyyyMMddHHmmss")})
    End Function

    Public ReadOnly Alice As String = User("1001", "Alice Smith", "1234", 60, 480, 365)

    ''' <summary>Fresh data files, no transaction files, empty registry; then the program starts.</summary>
    Public Function Start(ByVal pPrefs As String, ByVal ParamArray pUsers() As String) As MainForm
        If Environment.GetEnvironmentVariable("BRIVALIX_TEST_REG") Is Nothing Then
            Dim reg As String = IO.Path.Combine(IO.Path.GetTempPath, "brivalix_reg_" & Guid.NewGuid.ToString("N"))
            Environment.SetEnvironmentVariable("BRIVALIX_TEST_REG", reg)
            Environment.SetEnvironmentVariable("MONO_REGISTRY_PATH", reg)
        End If
        For Each fn As String In IO.Directory.GetFiles(Dir, "*.t5t") : IO.File.Delete(fn) : Next
        Dim pl As New List(Of String)
        For Each p As String In pPrefs.Split(" "c)
            pl.Add("sys" & vbTab & p.Replace("=", vbTab))
        Next
        IO.File.WriteAllBytes(Dir & "BRIVALIX_PREF", Text.Encoding.Default.GetBytes(String.Join(vbCrLf, pl) & vbCrLf))
        IO.File.WriteAllBytes(Dir & "BRIVALIX_USER", Text.Encoding.Default.GetBytes(String.Join(vbCrLf, pUsers) & vbCrLf))
        Call New _cREGISTRY().deleteAll()
        Return Open()
    End Function

    ''' <summary>Starts the program again on the present files and registry.</summary>
    Public Function Open(Optional ByVal pShow As Boolean = True) As MainForm
        Msgs.Clear() : NewPins.Clear()
        If _ticker IsNot Nothing Then _ticker.Dispose()
        _ticker = New Timer With {.Interval = 50}
        AddHandler _ticker.Tick, AddressOf Tick
        _ticker.Start()
        Global.BRIVALIX.My.MyProject.Forms.MainForm = Nothing
        Dim f As MainForm = Global.BRIVALIX.My.MyProject.Forms.MainForm
        If pShow Then f.Show()
        Return f
    End Function

    Private Sub Tick(ByVal sender As Object, ByVal e As EventArgs)
        For Each o As Form In Application.OpenForms.Cast(Of Form).ToList
            If o.GetType.Name = "MessageBoxForm" Then
                Msgs.Add(o.Text & "|" & o.GetType.GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(o))
                o.Close()
            ElseIf TypeOf o Is dlg_pinChange AndAlso o.Visible AndAlso Not _busy Then
                Dim d As dlg_pinChange = o
                If NewPins.Count = 0 Then d.Close() : Continue For
                _busy = True
                d.tbPINNew1.Text = NewPins.Peek : d.tbPINNew2.Text = NewPins.Dequeue
                d.btnPINChange.PerformClick()
                _busy = False
            End If
        Next
    End Sub

    ''' <summary>Types ID and PIN and clicks Login; True when the Status panel shows.</summary>
    Public Function SignIn(ByVal f As MainForm, ByVal id As String, ByVal pin As String) As Boolean
        f.IdBox.Text = id : f.tbPIN.Text = pin
        f.btnLogin.PerformClick()
        Return f.pnlStatus.Visible
    End Function

    ''' <summary>The transaction files of one ID and type, e.g. Tx("1001", "I").</summary>
    Public Function Tx(ByVal id As String, ByVal typ As String) As String()
        Return IO.Directory.GetFiles(Dir, "BRIVALIX_*_" & id & "_" & typ & "_.t5t")
    End Function
End Module
