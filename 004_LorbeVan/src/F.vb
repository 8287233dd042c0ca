''' <summary>
''' Main window of a user-administration tool: an administrator logs in against preference rows,
''' then adds, modifies or deletes users kept in tab-separated flat files in the program folder. On
''' load it checks registry writing and both data files, formats three grids and starts a background
''' thread. The tTOD timer then polls the registry "updt" flag; when it reads "Y", _dataSourceSet
''' reloads preferences and users from disk and rebinds the grids. Each change rewrites the user or
''' preference file in full, drops a timestamped transaction file through _txWrite, and sets "updt"
''' to "Y" again so the next tick reloads. _prefGet reads the preferences grid dgP, not the _pref
''' array, so preference lookups return "" until that grid has been bound.
''' </summary>
Public Class F
    'App
    Public _appName As String = "LorbeVan"
    ''' <summary>
    ''' With the current name there are no underscores, so the title matches the name.
    ''' </summary>
    Public _appTitle As String = _appName.Replace("_", " ")
    Public _appVer As String = "V 5.10.01"
    ''' <summary>
    ''' Turns on logging in _log, shows the debug buttons and labels, and lets several catch blocks
    ''' show their messages.
    ''' </summary>
    Public _appDebug As Boolean = False
    ''' <summary>
    ''' F_Load sets this to the executable's folder with a trailing backslash. Every data, log and
    ''' transaction path is built by plain concatenation onto it, so it must end in a separator.
    ''' </summary>
    Public _appDir As String = ""
    Public _autoRefesh As Boolean = True
    ''' <summary>
    ''' Set only after the grids are formatted and the thread is started; tTOD_Tick skips the data
    ''' refresh until then.
    ''' </summary>
    Public _isLoaded As Boolean = False
    ''' <summary>
    ''' Both data file names are relative to _appDir and have no extension; F_Load refuses to start
    ''' unless both exist.
    ''' </summary>
    Public _fnamPref As String = "NORTAREL_RA_PREF"
    Public _fnamUser As String = "NORTAREL_RA_USER"
    Public _dtFileUser As DateTime
    Public _dtFileHist As DateTime
    Public _dtTemp As DateTime
    Public _dtFileMax As DateTime
    Public _dtHist As DateTime
    Public _dtCur As DateTime
    Public _dtLeave00 As DateTime
    Public _dtLeave23 As DateTime
    'Class
    Public R As New _cREGISTRY
    Public G As New _cGLOBAL
    Public W As New _cWait
    Public T As _cThread
    Public C As New _cCRYPT4("1234567890")
    Public _updated As Boolean = False
    ''' <summary>
    ''' These arrays start empty rather than Nothing, so Length, For Each and Array.IndexOf work
    ''' before the first load.
    ''' </summary>
    Public _users() As _cDatUser = {}
    Public _leaveAll() As _cDatLeave = {}
    Public _leaveUsr() As _cDatLeave = {}
    Public _lines() As String = {}
    Public _pref() As _cDatPref = {}
    ''' <summary>
    ''' _loadUsers fills these with distinct values from the user records, sorts them and loads them
    ''' into the edit panel's combo boxes.
    ''' </summary>
    Public _depts() As String = {}
    Public _shifts() As String = {}
    Public _group1s() As String = {}
    Public _group2s() As String = {}
    Public _exp() As Date = {}
    Public _loaded2 As Boolean = False
    ''' <summary>
    ''' _pwCheck sets the ID and name once a password matches, and later code treats that ID as the
    ''' logged-in administrator.
    ''' </summary>
    Public _adminID As String = ""
    Public _adminNam As String = ""
    ''' <summary>
    ''' True when the admin's "aeditall" preference is "N"; _adminDept then holds that admin's
    ''' department cell value from the user grid.
    ''' </summary>
    Public _adminDeptLimit As Boolean = False
    Public _adminDept As Object = ""
    ''' <summary>
    ''' _login1 increments this only when the typed ID equals _adminID, and a successful _login2
    ''' resets it to 0.
    ''' </summary>
    Public _adminRetry As Integer = 0
    ''' <summary>
    ''' Filled by _pwGetDtParms from the ("pw","freq") preference and the admin's "apwe" preference.
    ''' </summary>
    Public _pwChgFreq As Integer = 0
    Public _pwExpDt As Date
    ''' <summary>
    ''' Caret-joined list of the distinct leave types found in all users' leave fields, with no
    ''' trailing caret.
    ''' </summary>
    Public _leaveTyps As String
    Public _leaveTyp As String
    Public _lastLeaveTyp As String
    Public sTime As String = ""
    ''' <summary>
    ''' Chooses the transaction file prefix in _txWrite and the rewrite rule in _updtUsr.
    ''' </summary>
    Enum _aduTyp
        pwChnge = 1
        updUser = 2
        delUser = 3
        addUser = 4
        uidChange = 5
    End Enum
    Enum _pnltyp
        logn = 1
        menu = 2
        edit = 3
        data = 4
    End Enum
    ''' <summary>
    ''' Written by _setPanel; _loadUsers reads it to see whether the edit panel is showing.
    ''' </summary>
    Public pCur As _pnltyp
    'Form- Designer Dialog
    ''' <summary> Allows mask and only uses english/international ABCD languages; then uses language database for display text in othe languages</summary>
    ''' <param name="pTxt">English string as needed for English language or Database key</param>
    Public Function fl(ByVal pTxt As String) As String
        Return G._langGetText(pTxt)
    End Function
    Public Sub _lang()
        ' Must run before any fl call, because it prepares the text lookup.
        G._langInit()
        'login
        lLogin1.Text = fl("Enter or Scan ID")
        lLogin2.Text = fl("Enter Password")
        cbxIDRemember.Text = fl("Remember this ID")
        btnLogin.Text = fl("Login") + ("  ")
        'Menu
        btnPnlAdd2.Text = fl("Add") + (" ") + fl("User")
        btnPnlEdit2.Text = fl("Modify") + (" ") + fl("User")
        btnPnlDelete2.Text = fl("Delete") + (" ") + fl("User")
        btnPWChange2.Text = fl("Change") + (" ") + fl("Password")
        'Edit
        pEdit.btnReturn.Text = fl("Return to Menu")
        pEdit.btnDelete.Text = fl("Delete") + (" ") + fl("User")
        Dim a As String = pEdit.btnCancel.Text
        pEdit.btnCancel.Text = fl("Cancel")
        a = pEdit.btnCancel.Text
        pEdit.btnSave.Text = fl("Save")
        pEdit.lUI1.Text = ("  ") + fl("Identification")
        pEdit.lUI2.Text = fl("Last Name")
        pEdit.lUI3.Text = fl("First Name")
        pEdit.lUI4.Text = fl("Middle Name")
        pEdit.lUI5.Text = fl("User ID")
        pEdit.lUI6.Text = fl("Test ID")
        pEdit.lESD1.Text = ("  ") + fl("Required Test")
        pEdit.rbT01.Text = fl("Wrist Only")
        pEdit.rbT20.Text = fl("Footwear Only")
        pEdit.rbT21.Text = fl("Footwear AND Wrist")
        pEdit.rbT00.Text = fl("Footwear OR Wrist")
        pEdit.rbT33.Text = fl("No Test Required")
        pEdit.rbT99.Text = fl("User Choice")
        pEdit.rbT95.Text = fl("Footwear with Wrist Optional")
        pEdit.lRF1.Text = ("  ") + fl("Retest Frequency")
        pEdit.lRF2.Text = fl("Pass Duration")
        pEdit.lRF3.Text = fl("Hours")
        pEdit.lRF4.Text = fl("Min")
        pEdit.lRF5.Text = "(" + (" ") + fl("Periodic setting prevents user from being reported as 'Not Tested'") + (")")
        pEdit.lPIN1.Text = ("  ") + fl("PIN")
        pEdit.lPIN2.Text = fl("User will be prompted to enter new PIN at next login")
        pEdit.lPIN3.Text = fl("All PINs are 4 numeric digits and may not be 0000 or 9999")
        pEdit.cbxPIN.Text = fl("Reset") + (" ") + fl("PIN")
        pEdit.lCERT1.Text = ("  ") + fl("Certification")
        pEdit.lCERT2.Text = fl("When certification expires, user will be Denied Access")
        pEdit.cbxCert.Text = fl("Certification") + (" ") + fl("Date")
        pEdit.lGR1.Text = ("  ") + fl("Assignments")
        pEdit.lDeptTitle.Text = fl("Department")
        pEdit.cbxMgr.Text = fl("Department") + (" ") + fl("Manager")
        pEdit.lGR2.Text = fl("Email")
        pEdit.lshiftTitle.Text = fl("Shift")
        ' Group titles come from preferences instead of translation. At form load the preference
        ' grid is not bound yet, so they may be empty here; _setPanel refills them each time the
        ' edit panel opens.
        pEdit.lGroup1Title.Text = _prefGet("groupname", "g1")
        pEdit.lGroup2Title.Text = _prefGet("groupname", "g2")
        pEdit.lLT1.Text = ("  ") + fl("Leave Time")
    End Sub
    '---------------------------------------------------------------------------------
    Public _ip As String = ""
    ''' <summary>
    ''' Adds a time-stamped, tab-separated line to a per-day, per-address file named
    ''' LOG_yyMMdd_&lt;ip&gt;.txt in _appDir. It does nothing unless debug mode is on and an address
    ''' is known. A failed write shows the exception message instead of throwing.
    ''' </summary>
    Public Sub _log(ByVal pMsg As String)
        If Not _appDebug Then Exit Sub
        If _ip = "" Then Exit Sub
        Try
            System.IO.File.AppendAllText(_appDir + ("LOG_") + Now.ToString("yyMMdd") + ("_") + _ip + (".txt"), Now.ToString("HH:mm:ss") + vbTab + pMsg + vbCrLf)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Resolves the local host name and returns the first address whose text contains a dot, so
    ''' IPv4 dotted addresses are taken and colon-written IPv6 ones are skipped. Returns "" when
    ''' none is found or when the lookup throws.
    ''' </summary>
    Public Function _ipsGet() As String
        Try
            Dim host As System.Net.IPHostEntry
            host = System.Net.Dns.GetHostEntry(System.Net.Dns.GetHostName())
            Dim i As System.Net.IPAddress
            For Each i In host.AddressList
                If i.ToString.Contains(".") Then
                    _ipsGet = i.ToString
                    Return i.ToString
                End If
            Next
        Catch ex As Exception

        End Try
        Return ""
    End Function
    '---------------------------------------------------------------------------------
    'Strings- don't use unicode
    Private Sub _stringToBytes(ByVal pS As String, ByRef pB() As Byte)
        ReDim pB(pS.Length - 1)
        For i = 0 To pS.Length - 1
            pB(i) = Asc(pS.Chars(i))
        Next
    End Sub
    Private Sub _bytesToString(ByRef pS As String, ByVal pB() As Byte)
        pS = ""
        _bytesToStringAppend(pS, pB)
    End Sub
    ''' <summary>
    ''' Stops at the first zero byte, which it treats as a terminator, so {65,66,0,67} appends "AB".
    ''' </summary>
    Private Sub _bytesToStringAppend(ByRef pS As String, ByVal pB() As Byte)
        For i = 0 To pB.Length - 1
            If pB(i) <= 0 Then Exit For
            pS += Chr(pB(i)).ToString
        Next
    End Sub
    '---------------------------------------------------------------------------------
    'Dialog Forms
    Public Sub _EX(ByVal pEX As Exception)
        ' Shows the message and the stack trace together in one box.
        MsgBox(pEX.Message + vbCrLf + "- - - - - - - - - -" + vbCrLf + pEX.StackTrace, MsgBoxStyle.OkOnly, "Data Exception")
    End Sub
    ''' <summary>
    ''' Central message-box wrapper. The MsgBoxResult is returned as a DialogResult; the two
    ''' enumerations share numeric values such as OK=1 and Cancel=2, so callers can compare against
    ''' either.
    ''' </summary>
    Public Function _fmb(ByVal pMessage As String, ByVal pTyp As MsgBoxStyle, ByVal pTitle As String) As DialogResult
        Return MsgBox(pMessage, pTyp, pTitle.ToCharArray)
    End Function
    ''' <summary>
    ''' The name the shared _cDG calls for _fmb.
    ''' </summary>
    Public Function mb(ByVal pMessage As String, ByVal pTyp As MsgBoxStyle, ByVal pTitle As String) As DialogResult
        Return _fmb(pMessage, pTyp, pTitle)
    End Function
    ''' <summary>
    ''' First pass finds the longest file name among the .vb files that contain "_fmb(", to set the
    ''' column width. Second pass writes one line per occurrence: the zero-based line index padded
    ''' to four digits, the padded file name, then the text from "_fmb" onward. The result goes to
    ''' NORTAREL_FMBList.txt.
    ''' </summary>
    Private Sub _fmbList()
        Dim s As String = ""
        Dim codeLines As String() = {}
        Dim files As String() = IO.Directory.GetFiles(Dir(), "*.vb")
        Dim mx As Integer = 0
        For Each file As String In files
            Dim code As String = IO.File.ReadAllText(file)
            If code.Contains(("_fmb(")) Then
                file = file.Replace(Dir(), "")
                If file.Length > mx Then mx = file.Length
            End If
        Next
        For Each file As String In files
            codeLines = IO.File.ReadAllLines(file)
            For i As Integer = 0 To codeLines.Length - 1
                If codeLines(i).Contains(("_fmb(")) Then
                    Dim x As Integer = codeLines(i).IndexOf(("_fmb"))
                    s += (i.ToString("0000")) + vbTab + file.Replace(Dir() + ("\"), "").PadRight(mx + 2) + Mid(codeLines(i), x).Trim + vbCrLf
                End If
            Next
        Next
        IO.File.WriteAllText(Dir() + ("\NORTAREL_FMBList.txt"), s)
    End Sub
    Private Sub F_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Language setup runs first so that every message shown during start-up is already
        ' translated.
        _lang()
        _ip = _ipsGet()
        If _ip = "" Then _fmb(fl("No") + (" ") + fl("IP Address") + (" - ") + fl("Logging Disabled"), MsgBoxStyle.OkOnly, fl("Logging Disabled"))
        'Registry Check
        If Not R.writeCheck() Then
            _fmb(fl("Unable to update registry"), MsgBoxStyle.OkOnly, fl("Error"))
            Me.Dispose()
            Exit Sub
        End If
        Try
            StatusStrip1.Visible = False
            btnMenu.Visible = _appDebug
            btnLoginTest.Visible = _appDebug
            btnDat1.Visible = _appDebug
            btnDat2.Visible = _appDebug
            btnDat3.Visible = _appDebug
            R.write("updt", "")
            _setTOD()
            lVer.Text = _appVer
            lVerLogin.Text = _appVer
            Me.Size = New Size(380, 160)
            lSiz.Visible = _appDebug
            ' Centers the form on the working area using the small login-sized window set just
            ' above.
            Me.Location = New System.Drawing.Point((My.Computer.Screen.WorkingArea.Width / 2) - (Me.Width / 2), (My.Computer.Screen.WorkingArea.Height / 2) - (Me.Height / 2))
            Text = (_appTitle)
            lTOD.Text = G.dtsDMYHMA(Now)
        Catch ex As Exception
            _fmb(("Application Init Error 001"), MsgBoxStyle.OkOnly, ("Init Error"))
            Me.Dispose()
            Exit Sub
        End Try
        'File Check
        Dim s As String = ""
        Try
            Dim fName As String = ""
            _appDir = My.Application.Info.DirectoryPath + ("\")
            ' Each missing file's full path is added to s. The empty Throw then sends control to
            ' the catch, so a single message lists every missing file.
            fName = _appDir + _fnamPref : If Not IO.File.Exists(fName) Then s += fName + vbCrLf
            fName = _appDir + _fnamUser : If Not IO.File.Exists(fName) Then s += fName + vbCrLf
            If s <> "" Then Throw (New Exception(""))
        Catch ex As Exception
            ' A non-empty s means files are missing. Otherwise the exception came from path
            ' handling itself, and the folder and the exception text are reported instead.
            If s <> "" Then _fmb(fl("Unable to locate data files") + ":" + vbCrLf + vbCrLf + s, MsgBoxStyle.OkOnly, fl("Error")) : Me.Dispose() : Exit Sub
            _fmb(fl("Unable to locate data files") + (" Folder: ") + vbCrLf + vbCrLf + _appDir + vbCrLf + vbCrLf + ex.Message, MsgBoxStyle.OkOnly, fl("Error"))
            Me.Dispose()
            Exit Sub
        End Try
        _log(("App Start"))
        'local data load
        If s = "" Then
            Try
                _dtFileUser = G.dtFirst
                _dtFileUser = G.dtFirst
                ' Each grid is formatted with an empty argument before any data source is bound.
                dgU._formatGrid("")
                dgL._formatGrid("")
                dgP._formatGrid("")
                _isLoaded = True
                ' The thread is started only after _isLoaded is set. _closeIt later stops it
                ' through T.
                T = New _cThread : T._threadStart(Me)
            Catch ex As Exception
                _fmb(("Application init Error 003") + vbCrLf + ex.Message, MsgBoxStyle.OkOnly, ("Error 003"))
                Me.Dispose()
                Exit Sub
            End Try
        End If
        ' Debug only: restores splitter positions from the "split" and "splitB" registry values
        ' saved by _closeIt. Any read or conversion error is ignored, which leaves the designer
        ' layout.
        If _appDebug Then
            Try
                btnLoginTest.Visible = True
                lpwdec.Visible = True
                Split.SplitterDistance = R.read("split")
                SplitB.SplitterDistance = R.read("splitB")
                dgU._splitVis(False) : dgU.dg.RowTemplate.DefaultCellStyle.Padding = New System.Windows.Forms.Padding(2) : dgU.dg.RowTemplate.DefaultCellStyle.Alignment = DataGridViewContentAlignment.TopLeft : dgU.dgR.RowTemplate = dgU.dg.RowTemplate
                dgL._splitVis(False) : dgL.dg.RowTemplate.DefaultCellStyle.Padding = New System.Windows.Forms.Padding(2) : dgL.dg.RowTemplate.DefaultCellStyle.Alignment = DataGridViewContentAlignment.TopLeft : dgL.dgR.RowTemplate = dgL.dg.RowTemplate
                dgP._splitVis(False) : dgP.dg.RowTemplate.DefaultCellStyle.Padding = New System.Windows.Forms.Padding(2) : dgP.dg.RowTemplate.DefaultCellStyle.Alignment = DataGridViewContentAlignment.TopLeft : dgP.dgR.RowTemplate = dgP.dg.RowTemplate
            Catch ex As Exception

            End Try
        End If
        R.write("updt", "Y")
        Cursor = Cursors.Arrow
        _setPanel(_pnltyp.logn)
        _log("Init complete")
        ' Fills in the last ID that was saved by btnLogin_Click and moves the focus to the
        ' password box.
        If R.check("id_remember", "Y") Then
            cbxIDRemember.Checked = True
            tbID.Text = R.read("id_last")
            tbID.TabStop = tbPW.TabStop + 1
            tbPW.Focus()
        End If
    End Sub
    Public Sub F_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' "stop" is written here and again in _closeIt, so the command is in place before the
        ' thread is asked to stop.
        R.write("tCmd", ("stop"))
        _closeIt()
    End Sub
    ''' <summary>
    ''' Called on form closing and when a data load fails. It writes the stop command, stops the
    ''' thread, then saves the form location and the splitters. The first exception skips every
    ''' remaining step; for example, if start-up exited before the thread was created, T is Nothing
    ''' and nothing after the stop call is saved.
    ''' </summary>
    Public Sub _closeIt()
        Try
            _log("App Stop")
            R.write("tCmd", ("stop"))
            T._threadStop()
            R.frmLocSave(Me)
            R.write("split", Split.SplitterDistance.ToString)
            R.write("splitb", SplitB.SplitterDistance.ToString)
        Catch ex As Exception
            If _appDebug Then MsgBox(ex.Message, MsgBoxStyle.OkOnly, "F_FormClosing") : Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' Records the panel in pCur, hides the other panels, puts the chosen panel at the top left and
    ''' sizes the form from that panel plus a margin. The menu takes its size from the login panel.
    ''' The data panel is docked to fill.
    ''' </summary>
    Public Sub _setPanel(ByVal pPnl As _pnltyp)
        pCur = pPnl
        Select Case pPnl
            Case _pnltyp.logn
                pMenu.Visible = False : pEdit.Visible = False : pDat.Visible = False : pLogin.Visible = True : pLogin.Location = New Point(10, 10) : Me.Size = New Size(pLogin.Width + 25, pLogin.Height + 45)
                StatusStrip1.Visible = False
            Case _pnltyp.menu
                pEdit.Visible = False : pLogin.Visible = False : pDat.Visible = False : pMenu.Visible = True : pMenu.Location = New Point(10, 10) : Me.Size = New Size(pLogin.Width + 30, pLogin.Height + 50)
                StatusStrip1.Visible = True
            Case _pnltyp.edit
                pMenu.Visible = False : pLogin.Visible = False : pDat.Visible = False : pEdit.Visible = True : pEdit.Location = New Point(0, 0) : Me.Size = New Size(pEdit.Width + 15, pEdit.Height + 50)
                StatusStrip1.Visible = True
                pEdit.lGroup1Title.Text = _prefGet("groupname", "g1")
                pEdit.lGroup2Title.Text = _prefGet("groupname", "g2")
            Case _pnltyp.data
                pMenu.Visible = False : pLogin.Visible = False : pEdit.Visible = False : pDat.Visible = True : pDat.Location = New Point(0, 0) : Me.Size = New Size(pDat.Width + 20, pDat.Height + 60) : pDat.Dock = DockStyle.Fill
                StatusStrip1.Visible = True
        End Select
        ' Recenters for the new size. For example, a 1920x1040 working area and a 400x300 form
        ' give the location (760, 370).
        Me.Location = New System.Drawing.Point((My.Computer.Screen.WorkingArea.Width / 2) - (Me.Size.Width / 2), (My.Computer.Screen.WorkingArea.Height / 2) - (Me.Size.Height / 2))
    End Sub
    ''' <summary>
    ''' The timer is stopped while the registry heartbeat "todf" and the clock are updated, then
    ''' restarted before the data refresh runs. The refresh starts only after F_Load has set
    ''' _isLoaded.
    ''' </summary>
    Private Sub tTOD_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tTOD.Tick
        tTOD.Stop()
        Try
            R.write("todf", G.dtToString(Now))
        Catch ex As Exception

        End Try
        _setTOD()
        tTOD.Start()
        If Not _isLoaded Then Exit Sub
        Try
            _dataSourceSet()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub _setTOD()
        Try
            ' Errors are swallowed, so a failed update only leaves the old text.
            lTOD.Text = G.dtsMDYHMSA(Now)
            lTOD.Invalidate()
        Catch ex As Exception
        End Try
    End Sub
    Private Sub F_ResizeEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ResizeEnd
        ' Shows the form's current width and height in a label that is visible only in debug mode.
        lSiz.Text = Me.Width.ToString + (":") + Me.Height.ToString
    End Sub
    ''' <summary>
    ''' These cursor helpers ignore any exception, so callers can use them freely from UI code.
    ''' </summary>
    Public Sub _cursorWait()
        Try
            Me.Cursor = Cursors.WaitCursor
        Catch ex As Exception
        End Try
    End Sub
    Public Sub _cursorArrow()
        Try
            Me.Cursor = Cursors.Arrow
        Catch ex As Exception
        End Try
    End Sub
    Public Sub _cursorHand()
        Try
            Me.Cursor = Cursors.Hand
        Catch ex As Exception
        End Try
    End Sub
    '==============================================================================
    'User Data
    Public Function _loadData() As Boolean
        Try
            If Not _loadPref() Then Throw (New Exception(""))
            If Not _loadUsers() Then Throw (New Exception(""))
        Catch ex As Exception
            If _appDebug Then MsgBox(ex.Message, MsgBoxStyle.OkOnly, "_loadData")
            Return False
        End Try
        Return True
    End Function
    ''' <summary>
    ''' Decodes the file with the system default ANSI code page and splits it on CR only. The first
    ''' pass counts lines that hold a tab, so _pref is sized exactly; the second pass fills it,
    ''' removing the LF that a CRLF leaves at the start of the next piece. For example,
    ''' "a\tb\tc\r\n\r\nd\te\tf\r\n" splits into "a\tb\tc", "\n", "\nd\te\tf" and "\n", which gives
    ''' two preferences.
    ''' </summary>
    Public Function _loadPref() As Boolean
        Try
            Dim fName As String = _appDir + _fnamPref
            If Not IO.File.Exists(fName) Then
                _fmb(fl("Unable to locate data files") + vbCrLf + vbCrLf + fName, MsgBoxStyle.OkOnly, fl("Error"))
                Return False
            End If
            Dim y As Integer
            y = -1
            _lines = System.Text.Encoding.Default.GetString(IO.File.ReadAllBytes(fName)).Split(ControlChars.Cr)
            For Each s As String In _lines : y += IIf(s.Contains(ControlChars.Tab), 1, 0) : Next
            ReDim _pref(y) : y = -1
            For i = 0 To _lines.Length - 1
                If _lines(i).Contains(ControlChars.Tab) Then
                    y += 1 : _pref(y) = New _cDatPref(_lines(i).Replace(ControlChars.Lf, ""))
                End If
            Next
        Catch ex As Exception
            If _appDebug Then MsgBox(ex.Message, MsgBoxStyle.OkOnly, "_loadPref")
            Return False
        End Try
        ' After a successful read, an ("id","edit") row with value "N" is added if none exists.
        ' The match ignores case.
        If Not _prefFind("id", "edit") Then
            ' ReDim Preserve to Length grows the array by exactly one slot at the end.
            ReDim Preserve _pref(_pref.Length)
            _pref(_pref.Length - 1) = New _cDatPref("id", "edit", "N")
        End If
        Return True
    End Function
    ''' <summary>
    ''' Searches the _pref array, not the grid, and ignores case for both type and name. Any
    ''' exception, such as an empty slot, gives False.
    ''' </summary>
    Private Function _prefFind(ByVal pTyp As String, ByVal pNam As String) As Boolean
        Try
            For Each x As _cDatPref In _pref
                With x
                    If (.typ.ToLower = pTyp.ToLower And .nam.ToLower = pNam.ToLower) Then Return True
                End With
            Next
        Catch ex As Exception
        End Try
        Return False
    End Function
    ''' <summary>
    ''' Builds the name from _appDir, the type prefix, a yyMMddHHmmss_fff stamp, "_", the admin ID
    ''' and ".T5T". An addUser by admin A1 at 09:15:30.250 gives
    ''' T5RA_A_&lt;yyMMdd&gt;091530_250_A1.T5T. Errors are swallowed, so a failed transaction write
    ''' never stops the caller.
    ''' </summary>
    Public Sub _txWrite(ByVal pTyp As _aduTyp, ByVal pDat As String)
        Try
            Dim s As String = ""
            Select Case pTyp
                Case _aduTyp.addUser : s = "T5RA_A_"
                Case _aduTyp.delUser : s = "T5RA_D_"
                Case _aduTyp.pwChnge : s = "T5RA_P_"
                Case _aduTyp.updUser : s = "T5RA_U_"
                Case _aduTyp.uidChange : s = "T5RA_I_"
            End Select
            G._fileWrite(_appDir + s + Now.ToString("yyMMddHHmmss_fff") + ("_") + _adminID + (".T5T"), pDat)
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Writes the transaction first, then rebuilds the whole user file. Records whose uid matches
    ''' pU.uid or pU.uidOrig are dropped for delete and add, and replaced for update and uid change;
    ''' all others are copied unchanged. Returns False if the file is missing, still exists after
    ''' the delete, or is absent after the write. Setting "updt" makes the next tick reload.
    ''' </summary>
    Public Function _updtUsr(ByVal pU As _cDatUser, ByVal pTyp As _aduTyp) As Boolean
        Dim fName As String, s As String = "", nu As _cDatUser
        Select Case pTyp
            Case _aduTyp.delUser
                _txWrite(_aduTyp.delUser, pU.uid)
                ' Only users with an "apw" preference have preference rows removed. Each grid row
                ' whose name equals the uid is dropped whatever its type, and the preference file
                ' is rewritten from the rest.
                If _prefGet("apw", pU.uid) <> "" Then
                    Try
                        For i As Integer = 0 To dgP.dg.RowCount - 1
                            If dgP._getValue("nam", i) <> pU.uid Then s += dgP._getValue("typ", i) + vbTab + dgP._getValue("nam", i) + vbTab + dgP._getValue("val", i) + vbCrLf
                        Next
                        G._fileWrite(_appDir + _fnamPref, s)
                    Catch ex As Exception

                    End Try
                End If
            ' The transaction uses _getString(True), while the user file itself is written with
            ' _getString(False).
            Case _aduTyp.updUser, _aduTyp.addUser : _txWrite(pTyp, pU._getString(True))
            ' For a uid change the original uid comes first, followed by a tab, so the record can
            ' be matched by its old ID.
            Case _aduTyp.uidChange : _txWrite(pTyp, pU.uidOrig + vbTab + pU._getString(True))
        End Select
        s = ""
        fName = _appDir + _fnamUser
        Try
            If Not IO.File.Exists(fName) Then
                _fmb(fl("Unable to locate data files") + vbCrLf + vbCrLf + fName, MsgBoxStyle.OkOnly, fl("Error"))
                Return False
            End If
            _lines = System.Text.Encoding.Default.GetString(IO.File.ReadAllBytes(fName)).Split(ControlChars.Cr)
        Catch ex As Exception
            Return False
        End Try
        nu = Nothing
        ' A new record is written first. Any existing record with the same uid is then dropped in
        ' the loop, so the new one replaces it.
        If pTyp = _aduTyp.addUser Then s = pU._getString(False) + vbCrLf
        For i As Integer = 0 To _lines.Length - 1
            If _lines(i).Contains(ControlChars.Tab) Then
                nu = New _cDatUser(_lines(i).Replace(ControlChars.Lf, ""))
                ' Matching uidOrig as well lets a uid change replace the record stored under the
                ' old ID.
                If nu.uid = pU.uid Or nu.uid = pU.uidOrig Then
                    Select Case pTyp
                        Case _aduTyp.delUser
                        Case _aduTyp.updUser, _aduTyp.uidChange : s += pU._getString(False) + vbCrLf
                        Case _aduTyp.addUser
                        Case Else
                    End Select
                Else
                    s += _lines(i).Replace(ControlChars.Lf, "") + vbCrLf
                End If
            End If
        Next
        ' The file is deleted and then recreated. The existence check after each step is how a
        ' failure is detected.
        IO.File.Delete(fName)
        If IO.File.Exists(fName) Then
            _fmb(fl("Unable to update data files") + vbCrLf + fName + vbCrLf + vbCrLf + fl("Please contact system administrator"), MsgBoxStyle.OkOnly, fl("Error"))
            Return False
        End If
        G._fileWrite(fName, s)
        If Not IO.File.Exists(fName) Then
            _fmb(fl("Unable to update data files") + vbCrLf + fName + vbCrLf + vbCrLf + fl("Please contact system administrator"), MsgBoxStyle.OkOnly, fl("Error"))
            Return False
        End If
        R.write("updt", "Y")
        Return True
    End Function
    ''' <summary>
    ''' Clears the department, shift, group and leave collections, then reads the user file the same
    ''' way _loadPref reads preferences. For each record it gathers distinct departments, shifts and
    ''' groups, and turns each leave entry into a _cDatLeave row. It finally sorts the lists into
    ''' the edit panel's combos. When called from _dataSourceSet, the "Y" it writes is cleared again
    ''' after binding.
    ''' </summary>
    Public Function _loadUsers() As Boolean
        Dim ua As _cDatUser = Nothing
        Try
            Select Case pCur
                Case _pnltyp.edit : ua = pEdit.uC
            End Select
        Catch ex As Exception
        End Try
        Try
            Dim fName As String = _appDir + _fnamUser
            ReDim _depts(-1)
            ReDim _shifts(-1)
            ReDim _group1s(-1)
            ReDim _group2s(-1)
            _leaveTyps = "" : ReDim _leaveAll(-1)
            If Not IO.File.Exists(fName) Then
                _fmb(fl("Unable to locate data files") + vbCrLf + vbCrLf + fName, MsgBoxStyle.OkOnly, fl("Error"))
                Return False
            End If
            Dim y As Integer
            y = -1
            _lines = System.Text.Encoding.Default.GetString(IO.File.ReadAllBytes(fName)).Split(ControlChars.Cr)
            For Each s As String In _lines : y += IIf(s.Contains(ControlChars.Tab), 1, 0) : Next
            ReDim _users(y)
            For i = 0 To _lines.Length - 1
                If _lines(i).Contains(ControlChars.Tab) Then
                    _users(i) = New _cDatUser(_lines(i).Replace(ControlChars.Lf, ""))
                    ' Departments are added even when empty. Shifts and groups are skipped when
                    ' blank.
                    If Array.IndexOf(_depts, _users(i).dep) < 0 Then G.aAdd(_depts, _users(i).dep)
                    If _users(i).shi <> "" Then
                        If Array.IndexOf(_shifts, _users(i).shi) < 0 Then
                            G.aAdd(_shifts, _users(i).shi)
                        End If
                    End If
                    If _users(i).group1 <> "" Then
                        If Array.IndexOf(_group1s, _users(i).group1) < 0 Then G.aAdd(_group1s, _users(i).group1)
                    End If
                    If _users(i).group2 <> "" Then
                        If Array.IndexOf(_group2s, _users(i).group2) < 0 Then G.aAdd(_group2s, _users(i).group2)
                    End If
                    If _users(i).bleave Then
                        ' The leave field holds "|"-separated entries. Each becomes one _cDatLeave
                        ' row tagged with the owner's uid.
                        For Each l As String In _users(i).leave.Split("|")
                            ReDim Preserve _leaveAll(_leaveAll.Length)
                            _leaveAll(_leaveAll.Length - 1) = New _cDatLeave(_users(i).uid, l)
                            Try
                                ' The type is the second "^" field, so "x^VAC^y" gives "VAC" and
                                ' _leaveTyps becomes "VAC^". An entry without a caret throws here;
                                ' it is still added as a row but gives no type.
                                _leaveTyp = l.Split("^")(1)
                                If Not _leaveTyps.Contains(_leaveTyp) Then _leaveTyps += _leaveTyp + ("^")
                            Catch ex As Exception
                            End Try
                        Next
                    End If
                End If
            Next
            ' Removes the trailing separator, so "VAC^SICK^" becomes "VAC^SICK".
            If Strings.Right(_leaveTyps, 1) = ("^") Then _leaveTyps = Mid(_leaveTyps, 1, _leaveTyps.Length - 1)
            Array.Sort(_depts)
            pEdit.cbDept.Items.Clear() : pEdit.cbDept.Items.AddRange(_depts)
            Array.Sort(_shifts)
            pEdit.cbShift.Items.Clear() : pEdit.cbShift.Items.AddRange(_shifts)
            Array.Sort(_group1s)
            pEdit.cbGroup1.Items.Clear() : pEdit.cbGroup1.Items.AddRange(_group1s)
            Array.Sort(_group2s)
            pEdit.cbGroup2.Items.Clear() : pEdit.cbGroup2.Items.AddRange(_group2s)
            R.write("updt", "Y")
        Catch ex As Exception
            If _appDebug Then _fmb(ex.Message, MsgBoxStyle.OkOnly, "_loadUsers")
            Return False
        End Try
        Return True
    End Function
    ''' <summary>
    ''' Scans the preference grid and returns the value of the first row whose type matches exactly,
    ''' case-sensitive, and whose name matches ignoring case. Returns "" when nothing matches or on
    ''' error. Callers convert numeric settings inside a Try, so "" keeps their defaults.
    ''' </summary>
    Public Function _prefGet(ByVal pTyp As String, ByVal pNam As String) As String
        Try
            Dim n As String
            For i = 0 To dgP._rowCount - 1
                If dgP._getValue("typ", i) = (pTyp) Then
                    n = dgP._getValue("nam", i)
                    If dgP._getValue("nam", i).ToString.ToLower = pNam.ToLower Then
                        Return dgP._getValue("val", i)
                    End If
                End If
            Next i
        Catch ex As Exception
        End Try
        Return ""
    End Function
    ''' <summary>
    ''' Returns the last write time of _appDir plus pFile, or G.dtFirst if reading it throws.
    ''' </summary>
    Public Function _fileTime(ByVal pDir As String, ByVal pFile As String) As Date
        Try
            Dim fi As New System.IO.FileInfo(_appDir + pFile)
            Return fi.LastWriteTime
        Catch ex As Exception
            If _appDebug Then _fmb(ex.Message, MsgBoxStyle.OkOnly, "_filetime")
            Return G.dtFirst
        End Try
    End Function
    ''' <summary>
    ''' Runs on every tick but acts only while registry "updt" is "Y". A failed load clears the
    ''' flag, closes the wait monitor and shuts the form down. A successful load binds the arrays as
    ''' grid data sources, labels the columns, autosizes them and clears the flag. An exception
    ''' after loading leaves the flag set, so the next tick tries again.
    ''' </summary>
    Public Sub _dataSourceSet()
        Try
            Select Case R.read("updt")
                Case "Y"
                    W._mon(fl("Loading Data") + ("..."))
                    '--------------------------------------
                    'Load User Data
                    If Not _loadData() Then
                        R.write("updt", "")
                        W._monClose()
                        _closeIt()
                        Me.Dispose()
                        Exit Sub
                    End If
                    '--------------------------------------
                    'declare datasources
                    dgP.dg.DataSource = _pref : dgP._footSet(fl("Preferences"))
                    dgU.dg.DataSource = _users
                    dgU._colHeadSet("nam", fl("Name"))
                    dgU._colHeadSet("uid", fl("User ID"))
                    dgU._colHeadSet("tid", fl("Test ID"))
                    dgU._footSet("User total = " + dgU.dg.RowCount.ToString)
                    '
                    dgL.dg.DataSource = _leaveAll : dgL._footSet(fl("Leave Time"))
                    dgP._colResize(0, 0) : dgP.dg.AutoResizeColumns()
                    dgL._colResize(0, 0) : dgL.dg.AutoResizeColumns()
                    dgU._colResize(0, 0) : dgU.dg.AutoResizeColumns()
                    W._monClose()
                    R.write("updt", "")
            End Select
        Catch ex As Exception
        End Try
    End Sub
    '==============================================================================
    '==============================================================================
    'Login
    Private Sub tbPW_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tbPW.KeyDown
        ' Logging in with Enter skips the remember-ID saving that the Login button does.
        If e.KeyValue = Keys.Enter Then _login1()
    End Sub
    Private Sub btnLogin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLogin.Click
        If cbxIDRemember.Checked Then
            R.write("id_remember", "Y")
            R.write("id_last", tbID.Text)
        End If
        _login1()
    End Sub
    ''' <summary>
    ''' Reads the retry limit from the ("pw","retry") preference; a missing or non-numeric value
    ''' leaves 0, which means no limit. With a limit of 3 and the counter at 2, another attempt on
    ''' the same ID raises it to 3. If that attempt fails, the ID gets "disabled" as its password
    ''' and a max-attempts message replaces the usual failure message.
    ''' </summary>
    Public Function _login1() As Boolean
        Try
            Dim i As Integer = 0
            Try : i = _prefGet("pw", "retry") : Catch ex As Exception : End Try
            If i > 0 Then
                If tbID.Text = _adminID Then _adminRetry += 1
            End If
            If _login2() Then Exit Function
            If (i > 0 And _adminRetry >= i) Then
                _pwSave(tbID.Text, ("disabled"), Now)
                _fmb(fl("Max login attempts") + (i.ToString) + (") ") + fl("exceeded") + vbCrLf + vbCrLf + fl("ID has been disabled") + "," + vbCrLf + fl("Please contact system administrator"), MsgBoxStyle.OkOnly, fl("Error"))
            Else
                _loginFailMsg()
                Exit Function
            End If
        Catch ex As Exception
        End Try
    End Function
    ''' <summary>
    ''' Requires the ID both as a user record in the grid and as an "apw" preference. A password of
    ''' "password" in any case, or an expiry before today with a change frequency set, forces the
    ''' change dialog. Cancelling that dialog fails the login.
    ''' </summary>
    Public Function _login2() As Boolean
        Dim s As String = tbID.Text, p As String = tbPW.Text, x As Integer = -1 : x = dgU._find("uid", s)
        Dim pw As String
        If x < 0 Then _fmb(fl("User ID") + (" ") + fl("Invalid") + vbCrLf + vbCrLf + s, MsgBoxStyle.OkOnly, ("Error")) : Return False
        Try
            If Not _pwCheck(s, p) Then Return False
            _pwGetDtParms(s)
            ' With frequency 90 and a stored expiry of yesterday, _pwExpDt < Today forces a
            ' change. A missing "apwe" leaves the expiry at tomorrow, so it never forces one.
            If p.ToLower = ("password") Or (_pwChgFreq > 0 And _pwExpDt < Date.Today) Then
                Dim dlg As New dlg_pwchange
                dlg._init(s, p)
                If dlg.ShowDialog(Me) <> Windows.Forms.DialogResult.OK Then
                    _loginFailMsg()
                    Return False
                End If
                _pwExpDt = _pwGetExpDateNew(s)
                _pwSave(_adminID, dlg._pwnew1, _pwExpDt)
            End If
            lAdmin.Text = _adminNam
            _setPanel(_pnltyp.menu)
            _adminRetry = 0
            pw = _prefGet("aeditall", s)
            ' "N" limits the admin to their own department, which is taken from their row in the
            ' user grid.
            _adminDeptLimit = (_prefGet("aeditall", s) = "N")
            If _adminDeptLimit Then
                _adminDept = dgU.dg.Rows(x).Cells("dep").Value
            End If
            Return True
        Catch ex2 As Exception
        End Try
        Return False
    End Function
    Public Sub _loginFailMsg()
        _fmb(fl("Invalid") + (" ") + fl("Login"), MsgBoxStyle.OkOnly, fl("Access Denied"))
    End Sub
    ''' <summary>
    ''' Debug only: copies each "apw" row's ID and decrypted value into the login boxes. With
    ''' several rows, the last one stays.
    ''' </summary>
    Private Sub btnLoginTest_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnLoginTest.Click
        lpwdec.Visible = True
        Try
            For i = 0 To dgP._rowCount - 1
                If dgP._getValue("typ", i) = ("apw") Then
                    tbID.Text = dgP._getValue("nam", i)
                    tbPW.Text = C.pw_dec(dgP._getValue("val", i))
                    lpwdec.Text = tbPW.Text
                End If
            Next i
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Resets the frequency to 0 and the expiry to tomorrow. Each is replaced only if its
    ''' preference converts without error.
    ''' </summary>
    Public Sub _pwGetDtParms(ByVal pID As String)
        _pwChgFreq = 0
        Try : _pwChgFreq = _prefGet("pw", "freq") : Catch ex As Exception : End Try
        _pwExpDt = Date.Today.AddDays(1)
        Try : _pwExpDt = G.dtsToDt(_prefGet("apwe", pID)) : Catch ex As Exception : End Try
    End Sub
    ''' <summary>
    ''' With a frequency above 0, the expiry is G.dt2359(Now) plus that many days; for example, 30
    ''' gives thirty days past that value. Otherwise it is G.dtFirst.
    ''' </summary>
    Public Function _pwGetExpDateNew(ByVal pId As String) As Date
        _pwGetDtParms(pId)
        If _pwChgFreq > 0 Then
            _pwExpDt = G.dt2359(Now).AddDays(_pwChgFreq)
        Else
            _pwExpDt = G.dtFirst
        End If
        Return _pwExpDt
    End Function
    ''' <summary>
    ''' Passes an empty current password to the dialog for the logged-in admin. Cancelling shows the
    ''' invalid-login message.
    ''' </summary>
    Private Sub btnPWChange_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPWChange2.Click, btnPWChange1.Click
        Try
            Dim dlg As New dlg_pwchange
            dlg._init(_adminID, (""))
            If dlg.ShowDialog(Me) <> Windows.Forms.DialogResult.OK Then
                _loginFailMsg()
                Exit Sub
            End If
            _pwExpDt = _pwGetExpDateNew(_adminID)
            _pwSave(_adminID, dlg._pwnew1, _pwExpDt)
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Compares the typed password to the decrypted "apw" preference for the ID. A match also sets
    ''' _adminID and _adminNam, which is how _login2 learns who has logged in.
    ''' </summary>
    Public Function _pwCheck(ByVal pID As String, ByVal pPW As String) As Boolean
        Try
            If pPW <> C.pw_dec(_prefGet("apw", pID)) Then Return False
            _adminID = pID : _adminNam = _prefGet("anam", pID)
        Catch ex As Exception
            Return False
        End Try
        Return True
    End Function
    ''' <summary>
    ''' Encrypts the new password and updates the ID's "apw" and "apwe" cells in the grid. The
    ''' expiry is written as 12-digit yyMMddHHmmss text from the _pwExpDt field, which both
    ''' password-change paths set just before calling. The full preference file is then rebuilt from
    ''' every grid row, and a pwChnge transaction records the ID and the encrypted password. IDs
    ''' without an "apwe" row don't get one added.
    ''' </summary>
    Public Sub _pwSave(ByVal pID As String, ByVal pPw As String, ByVal pExp As Date)
        Try
            Dim s As String = "", pwO As String = "", pwN As String = C.pw_enc(pPw)
            For i = 0 To dgP.dg.RowCount - 1
                If dgP._getValue("typ", i) = ("apw") And dgP._getValue("nam", i) = (pID) Then pwO = dgP._getValue("val", i) : dgP._setVal("val", i, pwN)
                If dgP._getValue("typ", i) = ("apwe") And dgP._getValue("nam", i) = (pID) Then pwO = dgP._getValue("val", i) : dgP._setVal("val", i, _pwExpDt.ToString("yyMMddHHmmss"))
                s += dgP._getValue("typ", i) + vbTab + dgP._getValue("nam", i) + vbTab + dgP._getValue("val", i) + vbCrLf
            Next
            G._fileWrite(_appDir + _fnamPref, s)
            _txWrite(_aduTyp.pwChnge, pID + vbTab + pwN)
        Catch ex As Exception

        End Try
    End Sub
    Public Function _pwLengthCheck(ByVal pPw As String) As Boolean
        ' A missing or non-numeric ("pw","length") preference makes CInt throw, so every password
        ' fails this check.
        Try : If pPw.Length < CInt(_prefGet("pw", "length")) Then Return False
        Catch ex As Exception : Return False : End Try
        Return True
    End Function
    ''' <summary>
    ''' Skipped unless ("pw","alpha") is "Y". ASCII 65–90 counts as upper case and 97–122 as lower
    ''' case, and the scan stops once both are found. "abC" passes; "abc" fails.
    ''' </summary>
    Public Function _pwAlphaCheck(ByVal pPw As String) As Boolean 'one uc and one lc
        Try
            If _prefGet("pw", "alpha") <> "Y" Then Return True
            Dim uc As Integer = 0, lc As Integer = 0
            For i As Integer = 0 To pPw.Length - 1
                Select Case Asc(pPw.Chars(i))
                    Case 65 To 90 : uc += 1
                    Case 97 To 122 : lc += 1
                End Select
                If lc > 0 And uc > 0 Then Exit For
            Next
            If lc > 0 And uc > 0 Then Return True
        Catch ex As Exception
        End Try
        Return False
    End Function
    Public Function _pwNumericCheck(ByVal pPw As String) As Boolean 'one number
        Try
            ' Skipped unless ("pw","numeric") is "Y". Any ASCII digit 48–57 passes, so "pass1"
            ' passes and "pass" fails.
            If _prefGet("pw", "numeric") <> "Y" Then Return True
            For i As Integer = 0 To pPw.Length - 1
                Select Case Asc(pPw.Chars(i))
                    Case 48 To 57 : Return True
                End Select
            Next
        Catch ex As Exception
        End Try
        Return False
    End Function
    '==============================================================================
    Private Sub btnPnlAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPnlAdd1.Click, btnPnlAdd2.Click
        ' The new-ID dialog supplies the uid and test ID. A blank record marked new goes to the
        ' edit panel, with Delete hidden and Save shown.
        Dim s As New dlg_newID : If s.ShowDialog(Me) <> Windows.Forms.DialogResult.OK Then Exit Sub
        pEdit.uC = New _cDatUser("") : pEdit.uC.bnew = True : pEdit.uC.uid = s._uid : pEdit.uC.tid = s._tid
        pEdit._uSet() : _setPanel(_pnltyp.edit) : pEdit.btnDelete.Visible = False : pEdit.btnCancel.Text = fl("Cancel") : pEdit.btnSave.Visible = True
        Me.Refresh() : pEdit.tbLN.Focus()
    End Sub
    Private Sub btnPnlEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPnlEdit1.Click, btnPnlEdit2.Click
        If Not _searchUser() Then Exit Sub
        pEdit._uSet() : _setPanel(_pnltyp.edit) : pEdit.btnDelete.Visible = True : pEdit.btnCancel.Text = fl("Cancel") : pEdit.btnSave.Visible = True
    End Sub
    Private Sub btnPnlDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPnlDelete1.Click, btnPnlDelete2.Click
        If Not _searchUser() Then Exit Sub
        ' The OK result converts to True inside the If, so the handler always exits after showing
        ' this message.
        If pEdit.uC.uid = _adminID Then If _fmb(fl("The currently logged in administrator can not be deleted") + vbCrLf + vbCrLf + fl("To delete, log in as another administrator"), MsgBoxStyle.OkOnly, fl("Error")) Then Exit Sub
        ' Opens the record read-only for deletion: Save is hidden and Delete is shown. The message
        ' that follows only prompts; it doesn't delete anything.
        pEdit._uSet() : _setPanel(_pnltyp.edit) : pEdit.btnDelete.Visible = True : pEdit.btnCancel.Text = fl("Cancel") : pEdit.btnSave.Visible = False
        Me.Refresh()
        _fmb(fl("Click to delete user") + ": " + pEdit.uC.lnam + (", ") + pEdit.uC.fnam, MsgBoxStyle.OkOnly, fl("Confirm") + (" ") + fl("Delete"))
    End Sub
    ''' <summary>
    ''' Copies the user chosen in the search dialog into pEdit.uC. Cancelling returns False and
    ''' leaves the current user unchanged.
    ''' </summary>
    Public Function _searchUser() As Boolean
        Dim d As New dlg_srch : d._init()
        If d.ShowDialog(Me) <> Windows.Forms.DialogResult.OK Then Return False
        pEdit.uC = d._user
        Return True
    End Function
    '---------------------------------------------------------------------------------
    'Data/Audit Grid
    Private Sub btnDat_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDat1.Click, btnDat2.Click, btnDat3.Click
        ' All three debug data buttons open the same data panel.
        _setPanel(_pnltyp.data)
    End Sub
    Private Sub btnMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMenu.Click
        _setPanel(_pnltyp.menu)
    End Sub
End Class
