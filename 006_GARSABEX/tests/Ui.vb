Imports System.Threading
Imports Xunit

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs each test on its own thread, so every test gets fresh default forms (My.Forms is per thread),
''' and gives HKCU (Mono keeps it under ~/.mono/registry) a fresh folder beside the test assembly.
''' </summary>
Public Module Ui
    Private ReadOnly _home As String = _setHome()

    Private Function _setHome() As String
        Dim h As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "hkcu")
        If IO.Directory.Exists(h) Then IO.Directory.Delete(h, True)
        ' Mono reads HOME once at start-up and ignores MONO_REGISTRY_PATH for HKCU: point its HKCU store here.
        Dim kh As Type = GetType(Object).Assembly.GetType("Microsoft.Win32.KeyHandler")
        If kh IsNot Nothing Then kh.GetField("user_store", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static).SetValue(Nothing, IO.Path.Combine(h, ".mono/registry"))
        Return h
    End Function

    ''' <summary>Runs pBody on a fresh thread with an empty HKCU\Software\GARSABEX; fails after 60 s.</summary>
    Public Sub Run(ByVal pBody As Action)
        Dim home As String = _home
        Microsoft.Win32.Registry.CurrentUser.DeleteSubKeyTree("Software\GARSABEX", False)
        Dim err As Exception = Nothing
        Dim t As New Thread(Sub()
                                Try
                                    pBody()
                                Catch ex As Exception
                                    err = ex
                                Finally
                                    For Each fm As Form In Application.OpenForms.Cast(Of Form).ToList()
                                        fm.Dispose()
                                    Next
                                End Try
                            End Sub)
        t.SetApartmentState(ApartmentState.STA)
        t.IsBackground = True
        t.Start()
        If Not t.Join(60000) Then Throw New TimeoutException("UI test did not finish")
        If err IsNot Nothing Then Throw New Exception(err.Message, err)
    End Sub

    ''' <summary>Pumps window messages for pMs milliseconds.</summary>
    Public Sub Pump(ByVal pMs As Integer)
        Dim sw As Stopwatch = Stopwatch.StartNew()
        Do
            Application.DoEvents()
            Thread.Sleep(10)
        Loop While sw.ElapsedMilliseconds < pMs
    End Sub

    ''' <summary>Pumps window messages until pDone is true or pMs milliseconds have passed.</summary>
    Public Sub PumpUntil(ByVal pDone As Func(Of Boolean), ByVal pMs As Integer)
        Dim sw As Stopwatch = Stopwatch.StartNew()
        While Not pDone() AndAlso sw.ElapsedMilliseconds < pMs
            Application.DoEvents()
            Thread.Sleep(10)
        End While
    End Sub

    ''' <summary>Raises Click on a control as a mouse click would.</summary>
    Public Sub Click(ByVal pC As Control)
        GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(pC, New Object() {EventArgs.Empty})
    End Sub

    ''' <summary>Raises MouseDown or MouseUp on a control.</summary>
    Public Sub Mouse(ByVal pC As Control, ByVal pDown As Boolean)
        Dim m As String = If(pDown, "OnMouseDown", "OnMouseUp")
        GetType(Control).GetMethod(m, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(pC, New Object() {New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0)})
    End Sub

    ''' <summary>Runs pSteps one per timer tick (also inside a modal dialog's loop).</summary>
    Public Function Steps(ByVal ParamArray pSteps() As Action) As Windows.Forms.Timer
        Dim i As Integer = 0
        Dim t As New Windows.Forms.Timer With {.Interval = 150}
        AddHandler t.Tick, Sub()
                               If i >= pSteps.Length Then t.Stop() : Return
                               i += 1
                               pSteps(i - 1)()
                           End Sub
        t.Start()
        Return t
    End Function

    ''' <summary>Closes every message box as it opens and adds its caption and texts to pSeen.</summary>
    Public Function CloseMessages(ByVal pSeen As List(Of String)) As Windows.Forms.Timer
        Dim t As New Windows.Forms.Timer With {.Interval = 100}
        AddHandler t.Tick, Sub()
                               For Each fm As Form In Application.OpenForms.Cast(Of Form).ToList()
                                   If fm.GetType().Name.Contains("MessageBox") Then
                                       Dim s As String = fm.Text
                                       For Each fi In fm.GetType().GetFields(Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                                           If fi.FieldType Is GetType(String) Then s &= "|" & CStr(fi.GetValue(fm))
                                       Next
                                       pSeen.Add(s)
                                       fm.Close()
                                   End If
                               Next
                           End Sub
        t.Start()
        Return t
    End Function

    ''' <summary>The program's main form: the default instance the program's code uses.</summary>
    Public Function MainForm() As GARSABEX.F
        Return GARSABEX.My.MyProject.Forms.F
    End Function

    ''' <summary>Shows the main form as the program's start does and lets it load.</summary>
    Public Function Start() As GARSABEX.F
        Dim f As GARSABEX.F = MainForm()
        f.Show()
        Pump(500)
        Return f
    End Function

    ''' <summary>Index of the top row the grid shows (rows above it are scrolled away).</summary>
    Public Function TopRow(ByVal pDg As DataGridView) As Integer
        For i As Integer = 0 To pDg.RowCount - 1
            If pDg.Rows(i).Visible Then Return i
        Next
        Return -1
    End Function
End Module
