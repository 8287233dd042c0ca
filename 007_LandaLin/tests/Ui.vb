Imports System.Threading
Imports Xunit

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs each test on its own STA thread (fresh default forms: My.Forms is per thread) with
''' HKLM\Software\NORTAREL in a private MONO_REGISTRY_PATH, answers the program's modal dialogs from a
''' timer, and offers the Smartlog stand-in (stubs/Smartlog) on a serial line /dev/ttySnn.
''' </summary>
Public Module Ui
    Public ReadOnly Temp As String = _setRegistry()
    ''' <summary>Titles of the modal dialogs seen, in order.</summary>
    Public ReadOnly Seen As New List(Of String)
    ''' <summary>Answers a modal dialog; when Nothing, or when it returns False, the dialog is cancelled.</summary>
    Public Answer As Func(Of Form, Boolean)
    Private ReadOnly _done As New HashSet(Of Form)

    Private Function _setRegistry() As String
        Dim d As String = IO.Path.Combine(IO.Path.GetTempPath(), "landalin-tests-" & Guid.NewGuid().ToString("N"))
        IO.Directory.CreateDirectory(d)
        Environment.SetEnvironmentVariable("MONO_REGISTRY_PATH", d)
        Return d
    End Function

    ''' <summary>Runs pBody on a fresh STA thread with no NORTAREL key; fails after 120 s.</summary>
    Public Sub Run(ByVal pBody As Action)
        Dim err As Exception = Nothing
        Dim t As New Thread(Sub()
                                Dim tm As New Windows.Forms.Timer With {.Interval = 150}
                                AddHandler tm.Tick, AddressOf _tick
                                Try
                                    Microsoft.Win32.Registry.LocalMachine.DeleteSubKeyTree("Software\NORTAREL", False)
                                    Seen.Clear() : _done.Clear() : Answer = Nothing
                                    tm.Start()
                                    pBody()
                                Catch ex As Exception
                                    err = ex
                                Finally
                                    tm.Stop()
                                    Try : LandaLin.My.MyProject.Forms.MainForm.Close() : Catch : End Try
                                End Try
                            End Sub)
        t.SetApartmentState(ApartmentState.STA)
        t.IsBackground = True
        t.Start()
        If Not t.Join(120000) Then Throw New TimeoutException("UI test did not finish")
        If err IsNot Nothing Then Throw New Exception(err.Message, err)
    End Sub

    Private Sub _tick(ByVal sender As Object, ByVal e As EventArgs)
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToArray
            If Not f.Modal OrElse _done.Contains(f) Then Continue For
            _done.Add(f)
            Seen.Add(f.Text)
            If Answer Is Nothing OrElse Not Answer(f) Then f.DialogResult = DialogResult.Cancel
        Next
    End Sub

    ''' <summary>Pumps window messages for pMs milliseconds.</summary>
    Public Sub Pump(ByVal pMs As Integer)
        Dim sw As Stopwatch = Stopwatch.StartNew()
        Do
            Application.DoEvents()
            Thread.Sleep(10)
        Loop While sw.ElapsedMilliseconds < pMs
    End Sub

    ''' <summary>Raises Click on a control as a mouse click would (the page buttons are labels).</summary>
    Public Sub Click(ByVal pC As Control)
        GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(pC, New Object() {EventArgs.Empty})
    End Sub

    ''' <summary>Starts the program's main form (its default instance, which the program's code uses).</summary>
    Public Function Start() As LandaLin.MainForm
        Dim f As LandaLin.MainForm = LandaLin.My.MyProject.Forms.MainForm
        f.Show()
        Pump(300)
        Return f
    End Function

    ''' <summary>Closes the program as the user does and starts it again.</summary>
    Public Function Restart(ByVal pF As LandaLin.MainForm) As LandaLin.MainForm
        pF.Close()
        Pump(100)
        Return Start()
    End Function

    ''' <summary>
    ''' The stand-in with nodes pNodes on a serial line /dev/ttySnn (nn free, 40 and up, so that Mono
    ''' lists it); returns the line's item text in the port list, e.g. "40". Needs ttyshim.so preloaded
    ''' (the test project's run settings do that).
    ''' </summary>
    Public Function Line(ByVal pNodes() As Integer, ByRef pBus As Smartlog.Bus) As String
        pBus = New Smartlog.Bus(pNodes)
        For n As Integer = 40 To 99
            If Not IO.File.Exists("/dev/ttyS" & n) Then
                Try
                    pBus.OpenPty("/dev/ttyS" & n)
                    Return n.ToString
                Catch ex As IO.IOException
                End Try
            End If
        Next
        Throw New Exception("no free /dev/ttySnn for the stand-in")
    End Function
End Module
