Partial Public Class _cThread
    Private G As New _cGLOBAL
    Private R As New _cREGISTRY

    Public _t As System.Threading.Thread
    Private _frm As F

    Private _fileDtLast As Date
    Private _fileDtThis As Date
    Private _fileName As String
    Private _dtCheckLast As Date
    Private _ts As TimeSpan
    Private _tsTOD As TimeSpan

    ''' <summary>
    ''' Sets the file baseline and clears tCmd before the thread starts, so both are ready when the
    ''' loop first runs.
    ''' </summary>
    Public Sub _threadStart(ByRef pF As F)
        _frm = pF

        _fileName = _frm._appDir & _frm._fnamPref
        _fileDtLast = IO.File.GetLastWriteTime(_fileName)

        _dtCheckLast = Now()
        _t = New Threading.Thread(AddressOf _threadLoop)
        R.write("tCmd", "")
        _t.Start()

    End Sub
    ''' <summary>
    ''' Only writes the stop request; it returns without waiting for the thread.
    ''' </summary>
    Public Sub _threadStop()
        R.write("tCmd", "stop")
    End Sub
    ''' <summary>
    ''' Runs until tCmd is "stop"; once a second compares the PREF file's write time with the last
    ''' one seen and sets updt to "Y" when it changed, so the form's tTOD timer reloads the data.
    ''' </summary>
    Private Sub _threadLoop()
        Do While Not R.check("tCmd", "stop")
            _ts = Now - _dtCheckLast
            If _ts.TotalMilliseconds >= 1000 Then
                _dtCheckLast = Now
                _fileDtThis = IO.File.GetLastWriteTime(_fileName)
                If _fileDtThis <> _fileDtLast Then
                    _fileDtLast = _fileDtThis
                    R.write("updt", "Y")
                End If
            End If
            Threading.Thread.Sleep(200)
        Loop
    End Sub


End Class
