Imports System.Windows.Forms
<Assembly: Xunit.CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Starts the real main form on fresh sample files and drives the modal dialogs it opens.
''' </summary>
Friend Module H
    Private _reg As String = Nothing
    Public Dir As String
    Public StartMsgs As Driver

    ''' <summary>
    ''' Points the emulated registry at a folder of this test run only, before the first registry use.
    ''' </summary>
    Sub Init()
        If _reg IsNot Nothing Then Return
        _reg = IO.Path.Combine(IO.Path.GetTempPath(), "lorbevan_reg_" & Guid.NewGuid.ToString("N"))
        Environment.SetEnvironmentVariable("MONO_REGISTRY_PATH", _reg)
        Dir = IO.Path.GetDirectoryName(If(Reflection.Assembly.GetEntryAssembly(), GetType(LorbeVan.F).Assembly).Location)
    End Sub

    ''' <summary>
    ''' Fresh sample files, no transaction files, then shows F (the default instance, as the program
    ''' and its dialogs use it) and waits for the watcher thread's first load.
    ''' </summary>
    Function Start(Optional prep As Action = Nothing, Optional fresh As Boolean = True) As LorbeVan.F
        Init()
        Dim src As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "sample")
        If fresh Then
            For Each n As String In {"NORTAREL_RA_PREF", "NORTAREL_RA_USER"}
                IO.File.Copy(IO.Path.Combine(src, n), IO.Path.Combine(Dir, n), True)
            Next
        End If
        For Each t As String In Tx("") : IO.File.Delete(t) : Next
        If prep IsNot Nothing Then prep()
        Dim f As LorbeVan.F = LorbeVan.My.MyProject.Forms.F
        StartMsgs = New Driver({})
        Try
            f.Show()
        Catch ex As ObjectDisposedException
        End Try
        Pump(Function() f.IsDisposed OrElse f.dgU.dg.Rows.Count > 0)
        StartMsgs.Finish()
        Return f
    End Function

    Sub Done(f As LorbeVan.F)
        If Not f.IsDisposed Then f.Close()
        If f.T IsNot Nothing Then Pump(Function() Not f.T._t.IsAlive, 5000)
    End Sub

    Sub Pump(cond As Func(Of Boolean), Optional ms As Integer = 10000)
        Dim sw As Stopwatch = Stopwatch.StartNew
        Do Until cond() OrElse sw.ElapsedMilliseconds > ms
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
    End Sub

    Function Tx(kind As String) As String()
        Return IO.Directory.GetFiles(Dir, "T5RA_" & kind & "*")
    End Function

    ''' <summary>
    ''' Replaces text in a data file beside the exe, as another program would.
    ''' </summary>
    Sub Edit(n As String, a As String, b As String)
        Dim p As String = IO.Path.Combine(Dir, n)
        IO.File.WriteAllBytes(p, Text.Encoding.Default.GetBytes(FileText(n).Replace(a, b)))
    End Sub

    Function FileText(n As String) As String
        Return Text.Encoding.Default.GetString(IO.File.ReadAllBytes(IO.Path.Combine(Dir, n)))
    End Function

    ''' <summary>
    ''' Raises Click of a control that has no PerformClick (Label, PictureBox).
    ''' </summary>
    Sub Click(c As Control)
        GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(c, {EventArgs.Empty})
    End Sub

    ''' <summary>
    ''' Logs in from the login panel; pSteps answer the dialogs the login opens.
    ''' </summary>
    Function Login(f As LorbeVan.F, id As String, pw As String, ParamArray pSteps() As Action(Of Form)) As Driver
        f.tbID.Text = id
        f.tbPW.Text = pw
        Dim d As New Driver(pSteps)
        f.btnLogin.PerformClick()
        d.Finish()
        Return d
    End Function

End Module

''' <summary>
''' Answers modal forms in turn from a timer: each step gets the top form of its kind (a Nothing step is a
''' message box answered OK); message texts are kept. A form with no step left is closed, so no run hangs.
''' </summary>
Friend Class Driver
    Private WithEvents _t As New Timer With {.Interval = 150}
    Private _steps As New Queue(Of Action(Of Form))
    Private _busy As New HashSet(Of Form)
    Public Msgs As New List(Of String)
    Public Seen As New List(Of String)

    Sub New(pSteps() As Action(Of Form))
        If pSteps Is Nothing Then pSteps = {Nothing}
        For Each s As Action(Of Form) In pSteps : _steps.Enqueue(s) : Next
        _t.Start()
    End Sub

    Shared Function IsMsg(f As Form) As Boolean
        Return f.GetType.Name = "MessageBoxForm"
    End Function

    Private Sub _t_Tick(sender As Object, e As EventArgs) Handles _t.Tick
        Dim top As Form = Nothing
        For Each f As Form In Application.OpenForms
            If f.Visible AndAlso f.Modal Then top = f
        Next
        If top Is Nothing OrElse _busy.Contains(top) Then Return
        Seen.Add(top.GetType.Name)
        Dim s As Action(Of Form) = Nothing
        If _steps.Count > 0 Then s = _steps.Peek
        If IsMsg(top) Then
            If _steps.Count > 0 AndAlso s Is Nothing Then _steps.Dequeue()
            Dim txt As String = ""
            For Each fi As Reflection.FieldInfo In top.GetType.GetFields(Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                If fi.FieldType Is GetType(String) Then txt &= fi.GetValue(top) & " "
            Next
            Msgs.Add(txt)
            _busy.Add(top)
            top.BeginInvoke(New Action(Sub() top.DialogResult = DialogResult.OK))
            Return
        End If
        _busy.Add(top)
        If s Is Nothing Then
            top.BeginInvoke(New Action(AddressOf top.Close))
        Else
            _steps.Dequeue()
            top.BeginInvoke(New Action(Sub()
                                           s(top)
                                           _busy.Remove(top)
                                       End Sub))
        End If
    End Sub

    ''' <summary>
    ''' Stops the timer once the steps are used; the Msgs so far are kept.
    ''' </summary>
    Sub Finish()
        Pump(Function() _steps.Count = 0, 5000)
        _t.Stop()
    End Sub
End Class
