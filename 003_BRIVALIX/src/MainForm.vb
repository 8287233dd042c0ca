''' <summary>
''' Runs a login station form that checks an entered ID and PIN against a tab-separated user file,
''' then checks ESD test and certification dates according to a tab-separated preferences file. On
''' load it confirms the three data files exist, fills the preference and user arrays, and shows the
''' login panel. A login click runs _login, records the outcome through _logTX as a small hidden
''' file in the application folder, and switches to the status panel on success. Those hidden files
''' also feed later logins, because _userFind reads any lock file and the newest PIN-change file for
''' an ID. Both data files are reloaded whenever their last-write time changes, and CurrentUser
''' holds the record of the person being checked.
''' </summary>
Public Class MainForm
  Inherits System.Windows.Forms.Form

  Public _appVer As String = "V 5.6.00"
  Public _appName As String = "NORTAREL_Desktop_Access_Control"
  ''' <summary>
  ''' When False, catch blocks that pass IIf(_appDebug, ex.Message, "") give ShowMessage an empty
  ''' string, which it drops, so those errors show nothing.
  ''' </summary>
  Public _appDebug As Boolean = False
  Public _appDebugFile As Boolean = False
  Public _appLangDebug As Boolean = False
  Public _appDebugUser As Boolean = False
  ''' <summary>
  ''' Gates _showEx, so by default every exception routed there is silent.
  ''' </summary>
  Public _appExceptionShow As Boolean = False
  ''' <summary>
  ''' Set with a trailing backslash in _initResources; every data and record path is built by plain
  ''' concatenation onto it, so it must be set before any load.
  ''' </summary>
  Public _appDir As String = ""
  ''' <summary>
  ''' Filled with the machine name in F_Load and written as the content of every record file.
  ''' </summary>
  Public _appID As String = ""

  ' GLOBAL CLASS
  Public Registry As New _cREGISTRY
  Public Globals As New _cGLOBAL
  Public Waiter As New _cWait

  Public Cipher As New _cCRYPT4("1234567890")

  Public _fnamPref As String = "BRIVALIX_PREF"
  ''' <summary>
  ''' One entry per tab-containing line of the preferences file; lookups scan it in order, compare
  ''' trimmed names case-insensitively and stop at the first match.
  ''' </summary>
  Public _pref() As _cDatPref = {}

  Public _fnamUser As String = "BRIVALIX_USER"
  Public _users() As _cDatUser = {}

  Public _fnamLang As String = "BRIVALIX_LANG"

  ''' <summary>
  ''' Replaced by _userFind with a new object on each lookup; members that read its fields assume a
  ''' lookup or btnLogin_Click has set it.
  ''' </summary>
  Public CurrentUser As New _cDatUser("")
  ''' <summary>
  ''' Compared with the file's LastWriteTime in _userFind to decide whether _users must be reloaded.
  ''' </summary>
  Public _dtUserLast As Date
  ''' <summary>
  ''' Compared with the file's LastWriteTime in _login to decide whether _pref must be reloaded.
  ''' </summary>
  Public _dtPrefLast As Date
  Public FileHandle As System.IO.FileInfo

  ''' <summary>
  ''' Scratch buffer shared by both loaders; each load overwrites it.
  ''' </summary>
  Public _buf() As String = {}

  ''' <summary>
  ''' Nothing means nobody is signed in, which _loginTime shows as "-".
  ''' </summary>
  Public _loginDT As Date = Nothing
  Public _loginTS As TimeSpan = Nothing

  Public Sub F_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    Try
      _appID = My.Computer.Name
      lStat.Visible = _appDebug

      ' _initResources also sets _appDir, which every path used below depends on, so it has to run
      ' first.
      If Not _initResources() Then Me.Dispose()
      _initPage()
      _loadData(True, True)
      Waiter._monClose()
      _cursorArrow()
      Me.Height = 240
      Me.Width = 300
      ' Clearing CurrentUser means the first _userFind starts with a retry count of zero and
      ' _showDetail would show dashes.
      CurrentUser = Nothing
      _showPanel(_panel.pnlLogin)

      lLang.Visible = _appLangDebug
      ' The language preference can only be read here, after _loadData has filled _pref.
      lLang.Text = _prefGet("lang")
      Globals._lang = _prefGet("lang")

    Catch ex As Exception
      ShowMessage(IIf(_appDebug, ex.Message, ""), MsgBoxStyle.OkOnly, "F_Formload")
    End Try

    ' Captions are set outside the Try, so they are filled even when loading failed; Translate
    ' returns "" on its own errors.
    lTitleLogin.Text = Translate("Login")
    lLogin1.Text = Translate("Enter or Scan ID")
    lLogin2.Text = Translate("Enter PIN")
    cbxIDRemember.Text = Translate("Remember ID")
    lTitleStatus.Text = Translate("Current Status")
    lNameT.Text = Translate("Name")
    LastTestCaption.Text = Translate("Last ESD Test")
    NextTestCaption.Text = Translate("Next ESD Test")
    lCertt.Text = Translate("Certification Expires")
    lDeptt.Text = Translate("Dept")
    lLoginTimet.Text = Translate("Login Time")
    lLoginDurationt.Text = Translate("Elapsed Time")
    btnLogin.Text = Translate("Login")
    btnLogOut.Text = Translate("Logout")

  End Sub

  Enum _panel
    pnlLogin = 1
    pnlStatus = 2
  End Enum
  Public Sub _showEx(ByVal pEx As String, ByVal pFN As String)
    If _appExceptionShow Then
      MsgBox(pEx, MsgBoxStyle.OkOnly, "Function:" & pFN)
    End If
  End Sub

  Public Sub F_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
    _closeIt()
  End Sub

  ''' <summary>
  ''' Saves the window position under key "F" and writes "close" to the "wait" registry value;
  ''' errors are shown only in debug mode.
  ''' </summary>
  Public Sub _closeIt()
    Try
      Registry.frmLocSave("F", Me)
      Registry.write("wait", "close")
    Catch ex As Exception
      ShowMessage(IIf(_appDebug, ex.Message, ""), MsgBoxStyle.OkOnly, "F_FormClosing")
    End Try
  End Sub

  ''' <summary>
  ''' Gathers every missing file into one message instead of stopping at the first, then checks that
  ''' the registry can be written; returns False on any failure or exception.
  ''' </summary>
  Private Function _initResources() As Boolean
    Dim msg As String = ""
    Try
      Dim fnam As String = ""

      _appDir = My.Application.Info.DirectoryPath & "\"

      fnam = _appDir & _fnamPref
      If Not System.IO.File.Exists(fnam) Then msg = msg & fnam & vbCrLf

      fnam = _appDir & _fnamUser
      If Not System.IO.File.Exists(fnam) Then msg = msg & fnam & vbCrLf

      fnam = _appDir & _fnamLang
      If Not System.IO.File.Exists(fnam) Then msg = msg & fnam & vbCrLf

      If msg <> "" Then
        ShowMessage(Translate("Unable to locate file") & ":" & vbCrLf & vbCrLf & msg, MsgBoxStyle.OkOnly, "Error")
        Return False
      End If

      If Not Registry.writeCheck Then
        ShowMessage("Unable to update registry", MsgBoxStyle.OkOnly, "Error")
        Return False
      End If

    Catch ex As Exception
      ShowMessage(IIf(_appDebug, ex.Message, ""), MsgBoxStyle.OkOnly, "_initResources")
      Return False
    End Try

    Return True

  End Function

  ''' <summary>
  ''' Resets the entry fields; called after every login attempt and logout, so the PIN box is always
  ''' cleared afterwards.
  ''' </summary>
  Private Sub _initPage()
    Try
      ' Builds the title from _appName by turning underscores into spaces and removing one fixed
      ' word.
      Me.Text = _appName.Replace("_", " ").Replace("NORTAREL", "")
      Registry.frmLocGet("F", Me, False)

      TodLabel.Text = Globals.dtsDMYHMA(Now)
      VersionLabel.Text = _appVer

      ' The ID box stays empty when Registry.check reports last_id as empty; otherwise the
      ' remembered ID is filled in.
      IdBox.Text = IIf(Registry.check("last_id", ""), "", Registry.read("last_id"))
      tbPIN.Text = ""
      cbxIDRemember.Checked = IdBox.Text <> ""

      ' Tab order and focus go to whichever field still needs input: the ID box when no ID was
      ' remembered, the PIN box when one was.
      If IdBox.Text = "" Then
        IdBox.TabIndex = 1
        tbPIN.TabIndex = 2
        IdBox.Focus()
      End If

      If IdBox.Text <> "" Then
        IdBox.TabIndex = 2
        tbPIN.TabIndex = 1
        tbPIN.Focus()
      End If
      btnPINChange.ToolTipText = Translate("Change PIN")

      Me.Refresh()

    Catch ex As Exception
      _showEx(ex.Message, "_initPage")
    End Try

  End Sub

  Public Function Translate(ByVal pTxt As String) As String
    Try
      ' In language-debug mode every result gets a leading "*".
      If _appLangDebug Then Return "*" & Globals._langGetText(pTxt)
      Return Globals._langGetText(pTxt)
    Catch ex As Exception
      _showEx(ex.Message, "fl")
    End Try
    Return ""
  End Function

  ''' <summary>
  ''' Resets the cursor even when nothing is shown; an empty pMsg shows no box, which is how the
  ''' release settings hide exception text. Message and title both pass through Translate.
  ''' </summary>
  Public Sub ShowMessage(ByVal pMsg As String, ByVal pTyp As MsgBoxStyle, ByVal pTitle As String)
    Try
      _cursorArrow()
      If pMsg = "" Then Exit Sub
      MsgBox(Translate(pMsg), pTyp, Translate(pTitle))
    Catch ex As Exception
      _showEx(ex.Message, "_mb")
    End Try
  End Sub

  Public Sub tTOD_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TodTimer.Tick
    Try
      TodLabel.Text = Globals.dtsDMYHMSA(Now)
      TodLabel.Invalidate()
    Catch ex As Exception
      _showEx(ex.Message, "tTOD_Tick")
    End Try
    ' Called outside the Try so the elapsed time still updates if the clock label fails.
    _loginTime()
  End Sub

  ''' <summary>
  ''' Shows the time since sign-in (h:mm:ss) in lLoginDuration, "-" when nobody is signed in.
  ''' </summary>
  Public Sub _loginTime()
    Try
      If _loginDT = Nothing Then
        lLoginDuration.Text = "-"
        Exit Sub
      End If
      _loginTS = Now - _loginDT
      ' Hours are not wrapped at 24: 1 day, 2 h, 3 min, 4 s gives TotalHours 26.05, floored to 26,
      ' plus "03:04", shown as "26:03:04".
      lLoginDuration.Text = Math.Floor(_loginTS.TotalHours).ToString & ":" & _loginTS.ToString("mm\:ss")
    Catch ex As Exception
      _showEx(ex.Message, "_loginTime")
    End Try
  End Sub

  ' 005's dlg_pinChange, compiled here, calls this form F and uses these names.
  Public _pinLength As Integer = 4
  Public Function fl(ByVal pTxt As String) As String
    Return Translate(pTxt)
  End Function
  Public Sub mb(ByVal pMsg As String, ByVal pTyp As MsgBoxStyle, ByVal pTitle As String)
    ShowMessage(pMsg, pTyp, pTitle)
  End Sub
  ''' <summary>
  ''' Reads CurrentUser directly, so it throws a NullReferenceException when no user is set.
  ''' </summary>
  Public ReadOnly Property _mgrPIN() As String
    Get
      Return CurrentUser.pinD
    End Get
  End Property
  Public ReadOnly Property _mgrID() As String
    Get
      Return CurrentUser.tid
    End Get
  End Property

  Public Sub _cursorWait()
    Try
      Me.Cursor = Cursors.WaitCursor
    Catch ex As Exception
      _showEx(ex.Message, "_cursorWait")
    End Try
  End Sub

  Public Sub _cursorArrow()
    Try
      Me.Cursor = Cursors.Arrow
    Catch ex As Exception
      _showEx(ex.Message, "_cursorArrow")
    End Try
  End Sub

  Public Sub _cursorHand()
    Try
      Me.Cursor = Cursors.Hand
    Catch ex As Exception
      _showEx(ex.Message, "_cursorHand")
    End Try
  End Sub

  ''' <summary>
  ''' A failed load throws an empty-message exception, which ShowMessage drops, so only the loader's
  ''' own message appears; users are not loaded when preferences fail.
  ''' </summary>
  Public Sub _loadData(ByVal pForceReload As Boolean, ByVal pShowWait As Boolean)
    Try
      If Not _loadPref() Then Throw New Exception("")

      If Not _loadUsers() Then Throw New Exception("")

    Catch ex As Exception
      ShowMessage(ex.Message, MsgBoxStyle.OkOnly, "_loadData")
    End Try
  End Sub

  Public Function _loadPref() As Boolean
    Try

      Dim fn As String = _appDir & _fnamPref
      If Not System.IO.File.Exists(fn) Then
        MsgBox(Translate("Unable to locate file") & " ( " & fn & " )", MsgBoxStyle.OkOnly, Translate("Error"))
        Return False
      End If

      Dim fi As New System.IO.FileInfo(fn)
      ' Recorded so _login can detect a newer preferences file.
      _dtPrefLast = fi.LastWriteTime

      ' COUNT NUMBER OF SETTINGS
      Dim ct As Integer = -1
      ' Split on CR only, so the LF of each CRLF stays at the start of the next piece and is
      ' removed before parsing.
      _buf = System.Text.Encoding.Default.GetString(System.IO.File.ReadAllBytes(fn)).Split(vbCr)
      For Each Line As String In _buf
        ct += IIf(Line.Contains(vbTab), 1, 0)
      Next
      ' ct starts at -1, so it ends as the highest index: 3 tab lines give ct = 2 and a 3-slot
      ' array; none gives ReDim (-1), an empty array. Values changed through _prefSet are lost
      ' here.
      ReDim _pref(ct)

      Dim ix As Integer = -1
      For I As Integer = 0 To _buf.Length - 1
        If _buf(I).Contains(vbTab) Then
          ix += 1
          _pref(ix) = New _cDatPref(_buf(I).Replace(vbLf, ""))
        End If
      Next

    Catch ex As Exception
      ShowMessage(ex.Message, MsgBoxStyle.OkOnly, "_loadPref")
      Return False
    End Try
    Return True
  End Function

  Public Function _prefGet(ByVal pNam As String) As String
    Try
      For Each Line As _cDatPref In _pref
        If Line.nam.ToLower.Trim = pNam.ToLower.Trim Then
          Return Line.val
        End If
      Next
    Catch ex As Exception
      ShowMessage(IIf(_appDebug, ex.Message, ""), MsgBoxStyle.OkOnly, "_prefGet")
      Return False
    End Try
    Return ""
  End Function

  ''' <summary>
  ''' Returns 0 both for a missing name and for a value CInt cannot convert; with pinRetry at 0 the
  ''' retry limit in _login is off.
  ''' </summary>
  Public Function _prefGetI(ByVal pNam As String) As Integer
    Try
      For Each Line As _cDatPref In _pref
        If Line.nam.ToLower.Trim = pNam.ToLower.Trim Then
          Return CInt(Line.val)
        End If
      Next
    Catch ex As Exception
      ShowMessage(IIf(_appDebug, ex.Message, ""), MsgBoxStyle.OkOnly, "_prefGet")
      Return 0
    End Try
    Return 0
  End Function

  ''' <summary>
  ''' Changes only the in-memory entry; an unknown name is ignored rather than added, and the next
  ''' _loadPref discards the change.
  ''' </summary>
  Public Sub _prefSet(ByVal pNam As String, ByVal pVal As String)
    Try
      For Each Line As _cDatPref In _pref
        If Line.nam.ToLower.Trim = pNam.ToLower.Trim Then
          Line.val = pVal
          Exit Sub
        End If
      Next
    Catch ex As Exception
      ShowMessage(IIf(_appDebug, ex.Message, ""), MsgBoxStyle.OkOnly, "_prefGet")
    End Try
  End Sub

  ''' <summary>
  ''' Returns False both when the name is missing and when the value differs, so a check like
  ''' _prefCheck("checkESD", "N") is False for an absent setting and the check then runs.
  ''' </summary>
  Public Function _prefCheck(ByVal pNam As String, ByVal pVal As String) As Boolean
    Try
      For Each Line As _cDatPref In _pref
        If Line.nam.ToLower.Trim = pNam.ToLower.Trim Then
          Return (Line.val.ToLower.Trim = pVal.ToLower.Trim)
        End If
      Next
    Catch ex As Exception
      ShowMessage(IIf(_appDebug, ex.Message, ""), MsgBoxStyle.OkOnly, "_prefCheck")
      Return False
    End Try
    Return False
  End Function

  Public Sub _showPanel(ByVal pPanel As _panel)
    Try
      ' PIN field visibility is re-read from pinReq on every panel switch, so a reloaded
      ' preference takes effect on the next switch.
      tbPIN.Visible = _prefCheck("pinReq", "Y")
      lLogin2.Visible = _prefCheck("pinReq", "Y")

      Dim pnl As Panel = Nothing
      Dim btn As ToolStripButton = Nothing

      btnLogin.Visible = False
      btnLogOut.Visible = False
      btnPINChange.Visible = False

      pnlLogin.Visible = False
      pnlStatus.Visible = False

      ' A value outside the enum leaves pnl and btn as Nothing; the resulting exception goes to
      ' _showEx.
      Select Case pPanel
        Case _panel.pnlLogin
          pnl = pnlLogin
          btn = btnLogin

        Case _panel.pnlStatus
          pnl = pnlStatus
          btn = btnLogOut
          btnPINChange.Visible = True

      End Select

      btn.Visible = True
      pnl.Visible = True
      pnl.Location = New Point(0, 0)
      ' The panel fills the form width and the height left after the tool strip, the status strip
      ' and 30 more pixels.
      pnl.Size = New Size(Me.Width, Me.Height - ToolStrip1.Height - sStrip.Height - 30)
      pnl.Refresh()

    Catch ex As Exception
      _showEx(ex.Message, "showPanel")
    End Try
  End Sub

  Public Sub _showDetail()
    Try
      tbPIN.Text = ""
      IdBox.Text = ""
      lName.Text = IIf(CurrentUser Is Nothing, "-", CurrentUser.Nam)
      LastTestValue.Text = IIf(CurrentUser Is Nothing, "-", Globals.dtsDisplay(CurrentUser.te))
      ' Same expiry expression _login tests: last test time plus afMin minutes.
      NextTestValue.Text = IIf(CurrentUser Is Nothing, "-", Globals.dtsDisplay(CurrentUser.te.AddMinutes(CurrentUser.afMin)))
      lCertE.Text = IIf(CurrentUser Is Nothing, "-", Globals.dtToDMY(CurrentUser.certDT))
      lDept.Text = IIf(CurrentUser Is Nothing, "-", CurrentUser.dep)
      ' Setting _loginDT starts the elapsed-time display in _loginTime; Nothing stops it.
      _loginDT = IIf(CurrentUser Is Nothing, Nothing, Now)
      lLoginTime.Text = IIf(CurrentUser Is Nothing, "-", Globals.dtsDisplay(_loginDT))

    Catch ex As Exception
      _showEx(ex.Message, "_showDetail")
    End Try
  End Sub

  Private Sub btnLogin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLogin.Click

    Try

      Dim pResult As _txType = _login()

      ' _userFind leaves CurrentUser as Nothing for an unknown ID, so a placeholder is made for
      ' _logTX to read tid from.
      If CurrentUser Is Nothing Then CurrentUser = New _cDatUser("")

      ' The typed ID is recorded even when no user matched, so unknown-ID records carry what was
      ' entered.
      CurrentUser.tid = IdBox.Text
      _logTX(pResult)

      _initPage()
      If pResult <> _txType.login Then Exit Sub

      _showDetail()
      _showPanel(_panel.pnlStatus)

    Catch ex As Exception
    End Try

  End Sub

  Enum _txType
    lErrPINRetry = 1
    lErrPINChange = 2
    lErrUnknownID = 3
    lErrESD = 4
    lErrCert = 5
    lErrNoLog = 6
    lCancel = 7
    login = 8
    lDenied = 9
    logOut = 10
  End Enum
  ''' <summary>
  ''' Writes one hidden record file per outcome; lErrNoLog and lCancel write nothing, and the PIN
  ''' cases return early with their own file types.
  ''' </summary>
  Public Sub _logTX(ByVal pResult As _txType)
    Try
      Threading.Thread.Sleep(1)
      Dim tt As String = ""

      Select Case pResult
        Case _txType.lErrNoLog
          Exit Sub

        Case _txType.lErrPINChange
          ' File names take the form BRIVALIX_<timestamp>_<ID>_<type>_.t5t, with the station name
          ' as content. _userFind searches this folder for the _P_ and _F_ types.
          _txSave(_appDir & "BRIVALIX_" & Globals.dtTimestamp & "_" & CurrentUser.tid & "_P_.t5t", _appID & vbTab & CurrentUser.pinE)
          Exit Sub

        ' "9999" is the lock value _login checks; because it is set before the _F_ file is
        ' written, repeat calls for the same locked user write no further file.
        Case _txType.lErrPINRetry
          If CurrentUser.pinD <> "9999" Then
            CurrentUser.pinD = "9999"
            _txSave(_appDir & "BRIVALIX_" & Globals.dtTimestamp & "_" & CurrentUser.tid & "_F_.t5t", _appID)
          End If
          Exit Sub

        Case _txType.lDenied
          tt = "D"

        Case _txType.lErrCert
          tt = "C"

        Case _txType.lErrESD
          tt = "E"

        Case _txType.lErrUnknownID
          tt = "U"

        Case _txType.lCancel
          Exit Sub

        Case _txType.login
          tt = "I"

        Case _txType.logOut
          tt = "O"

      End Select
      ' For ID 1234 a login gives BRIVALIX_<timestamp>_1234_I_.t5t holding the station name.
      _txSave(_appDir & "BRIVALIX_" & Globals.dtTimestamp & "_" & CurrentUser.tid & "_" & tt & "_.t5t", _appID)

    Catch ex As Exception
      _showEx(ex.Message, "_logTX")

    End Try

  End Sub

  ''' <summary>
  ''' Encodes with the system default code page and marks the file hidden; errors reach only
  ''' _showEx.
  ''' </summary>
  Public Sub _txSave(ByVal pFname As String, ByVal pDat As String)
    Try
      Dim buf As Byte() = System.Text.Encoding.Default.GetBytes(pDat)
      System.IO.File.WriteAllBytes(pFname, buf)
      System.IO.File.SetAttributes(pFname, IO.FileAttributes.Hidden)
    Catch ex As Exception
      _showEx(ex.Message, "_txSave")

    End Try
  End Sub

  ''' <summary>
  ''' Order of checks: reload changed preferences, remember the ID, require input, find the user,
  ''' PIN checks, then ESD, then certification; the first result that returns decides what
  ''' btnLogin_Click logs.
  ''' </summary>
  Public Function _login() As _txType
    Try

      If _dtPrefLast <> New System.IO.FileInfo(_appDir & _fnamPref).LastWriteTime Then _loadPref()

      ' The ID is remembered before any validation, so unknown IDs are stored too.
      If cbxIDRemember.Checked And IdBox.Text.Trim.Length > 0 Then Registry.write("last_id", IdBox.Text)

      If IdBox.Text.Trim = "" Or (tbPIN.Text.Trim = "" And _prefCheck("pinReq", "Y")) Then
        ShowMessage("Please enter ID and PIN", MsgBoxStyle.OkOnly, "Invalid Entry")
        Return _txType.lErrNoLog
      End If

      If Not _userFind(IdBox.Text, tbPIN.Text) Then
        ShowMessage("Please Re-enter ID", MsgBoxStyle.OkOnly, Translate("Invalid ID"))
        Return _txType.lErrUnknownID
      End If

      If _prefCheck("pinReq", "Y") Then
        ' A lock set earlier by _logTX, or by _userFind from an _F_ file, refuses the login before
        ' the PIN is compared.
        If CurrentUser.pinD = "9999" Then
          _pinRetryExceeded()
          Return _txType.lErrPINRetry
        End If

        If CurrentUser.pinD <> tbPIN.Text Then
          ' With pinRetry = 3, wrong attempts 1 and 2 ask for re-entry; attempt 3 returns
          ' lErrPINRetry, which btnLogin_Click logs, locking the ID across restarts. The count
          ' survives only while the same ID is re-entered.
          CurrentUser.pinRetry += 1
          If _prefGetI("pinRetry") > 0 And CurrentUser.pinRetry >= _prefGetI("pinRetry") Then
            _pinRetryExceeded()
            Return _txType.lErrPINRetry
          Else
            ShowMessage("Please Re-enter PIN", MsgBoxStyle.OkOnly, "Invalid PIN")
            tbPIN.Text = ""
            tbPIN.Focus()
            Return _txType.lErrNoLog
          End If
        End If

        ' A PIN of "0000" or one whose date is before Globals.dt0000(Now) forces the change
        ' dialog; cancelling returns lCancel, which logs nothing.
        If CurrentUser.pinD = "0000" Or (CurrentUser.pinDT < Globals.dt0000(Now)) Then
          If Not _pinChange() Then Return _txType.lCancel
        End If

      End If

      CurrentUser.pinRetry = 0
      CurrentUser.tid = IdBox.Text

      ' N skips the check; W shows a warning and continues; P denies. Any other value shows the
      ' "Access Denied" title yet continues to login. The E record is written here, and a P denial
      ' adds a D record in btnLogin_Click.
      If Not (_prefCheck("checkESD", "N")) Then
        If (CurrentUser.te.AddMinutes(CurrentUser.afMin) <= Now) Then
          _logTX(_txType.lErrESD)
          ShowMessage(Translate("ESD Test Expired") & ": " & vbCrLf & Globals.dtsDMYHMA(CurrentUser.te), MsgBoxStyle.OkOnly, IIf(_prefCheck("checkESD", "W"), "ESD Test Expired", "Access Denied"))
          If (_prefCheck("checkESD", "P")) Then Return _txType.lDenied
        End If
      End If

      If Not (_prefCheck("checkCert", "N")) Then
        If (CurrentUser.certDT <= Now) Then
          _logTX(_txType.lErrCert)

          ' A date at or before Globals.dtFirst is treated as never recorded.
          If (CurrentUser.certDT <= Globals.dtFirst) Then
            ShowMessage(Translate("No Certification Date Recorded for:") & vbCrLf & CurrentUser.Nam, MsgBoxStyle.OkOnly, IIf(_prefCheck("checkCert", "W"), "No Certification Date", "Access Denied"))
          Else
            ShowMessage(Translate("Certification Expired on:") & " " & Globals.dtToDMY(CurrentUser.certDT), MsgBoxStyle.OkOnly, IIf(_prefCheck("checkCert", "W"), "Certification Expired", "Access Denied"))
          End If

          If (_prefCheck("checkCert", "P")) Then Return _txType.lDenied
        End If
      End If
      Return _txType.login
    Catch ex As Exception
      _showEx(ex.Message, "_login")
      ' An exception ends as lCancel, so no record is written.
      Return _txType.lCancel
    End Try

  End Function
  Private Sub btnLogOut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLogOut.Click
    Try
      ' Writes an O record for CurrentUser.tid, then returns to the login panel.
      _logTX(_txType.logOut)
      _initPage()
      _showPanel(_panel.pnlLogin)

    Catch ex As Exception
      _showEx(ex.Message, "btnLogOut.click")
    End Try

  End Sub

  Public Sub _pinRetryExceeded()
    Try
      ShowMessage(Translate("PIN Retry Limit Exceeded") & vbCrLf & vbCrLf & Translate("Please contact Administrator to reset PIN"), MsgBoxStyle.OkOnly, "Access Denied")

    Catch ex As Exception
      _showEx(ex.Message, "_pinRetryExceeded")
    End Try

  End Sub

  ''' <summary>
  ''' Returns True for any known ID, after applying an existing lock file or the newest PIN-change
  ''' file; returns False for an unknown ID or on an exception.
  ''' </summary>
  Public Function _userFind(ByVal pID As String, ByVal pPin As String) As Boolean
    Try

      If _dtUserLast <> New System.IO.FileInfo(_appDir & _fnamUser).LastWriteTime Then _loadUsers()

      Dim PinRetryNum As Integer = 0
      ' The retry count carries over only when the previous lookup was for the same ID.
      If Not CurrentUser Is Nothing AndAlso CurrentUser.tid = pID Then PinRetryNum = CurrentUser.pinRetry
      CurrentUser = Nothing
      For Each U As _cDatUser In _users
        ' Exact, case-sensitive match on the box text, which equals pID from the only caller; the
        ' first match wins, and CurrentUser becomes a separate object from the _users entry.
        If U.tid = IdBox.Text Then
          CurrentUser = New _cDatUser(U.vals)
          Exit For
        End If
      Next
      If CurrentUser Is Nothing Then Return False
      CurrentUser.pinRetry = PinRetryNum

      ' Any _F_ file for the ID locks it; returning True lets _login show the limit message,
      ' though the lock is only checked when pinReq is Y.
      If System.IO.Directory.GetFiles(_appDir, "*_" & pID & "_F_.t5t").Length > 0 Then
        CurrentUser.pinD = "9999"
        Return True
      End If

      Dim pinFiles As String() = System.IO.Directory.GetFiles(_appDir, "*_" & pID & "_P_.t5t")
      If pinFiles.Length > 0 Then
        Dim dt As Date = Globals.dtFirst
        Dim fname As String = ""
        For Each pinFile As String In pinFiles
          Dim fi As New System.IO.FileInfo(pinFile)
          ' The newest file by last-write time wins; its second tab field replaces pinE, and pinDT
          ' moves to pinDays from now so the override does not force an immediate change.
          If fi.LastWriteTime > dt Then
            dt = fi.LastWriteTime
            fname = pinFile
          End If
        Next
        If fname <> "" Then
          Dim fields As String() = System.Text.Encoding.Default.GetString(System.IO.File.ReadAllBytes(fname)).Split(vbTab)
          ' A file without a tab leaves the values from the user file.
          If fields.Length > 1 Then
            CurrentUser.pinE = fields(1)
            CurrentUser.pinDT = Now.AddDays(_prefGetI("pinDays"))
            Return True
          End If
        End If
      End If

      Return True
    Catch ex As Exception
      _showEx(ex.Message, "_userFind")

    End Try

    Return False

  End Function

  Private Sub btnPINChange_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPINChange.Click
    Call _pinChange()

  End Sub

  ''' <summary>
  ''' OK stores the new PIN and writes a _P_ record; Retry logs lErrPINRetry, which locks the ID;
  ''' anything else cancels. After an exception the function ends without Return and so yields
  ''' False.
  ''' </summary>
  Public Function _pinChange() As Boolean
    Try

      Dim x As New dlg_pinchange
      Select Case x.ShowDialog(Me)
        Case DialogResult.OK
          CurrentUser.pinD = x._pinNew1
          _logTX(_txType.lErrPINChange)
          Return True

        Case DialogResult.Retry
          _logTX(_txType.lErrPINRetry)
          Return False

        Case Else
          ShowMessage("PIN was not changed", MsgBoxStyle.OkOnly, "PIN Change Canceled")
          Return False

      End Select

    Catch ex As Exception
      _showEx(ex.Message, "_pinChange")

    End Try

  End Function

  ''' <summary>
  ''' Rebuilds _users from every tab-containing line, recording the file's write time for _userFind.
  ''' </summary>
  Public Function _loadUsers() As Boolean
    Try

      _cursorWait()

      Dim fnamESDuser As String = _appDir & _fnamUser

      Dim lgCk As Boolean
      Dim fCounter As Integer = -1

      Try
        If Not System.IO.File.Exists(fnamESDuser) Then
          ShowMessage(Translate("Unable to locate file") & " ( " & fnamESDuser & " )", MsgBoxStyle.OkOnly, "Error")
          Return False
        End If

        Dim fi As New System.IO.FileInfo(fnamESDuser)
        _dtUserLast = fi.LastWriteTime

        _buf = System.Text.Encoding.Default.GetString(System.IO.File.ReadAllBytes(fnamESDuser)).Split(vbCr)

        ' Empties the array so a reload replaces, not appends, the user list.
        ReDim _users(-1)

        lgCk = _users.Length > 500

        For Each Line As String In _buf
          If Line.Contains(vbTab) Then
            fCounter += 1
            ' Grows the array one slot per user line; lines without a tab, such as blank ones, are
            ' skipped.
            ReDim Preserve _users(_users.Length)
            _users(_users.Length - 1) = New _cDatUser(Line)
          End If
        Next

      Catch ex As Exception
        ShowMessage(ex.Message, MsgBoxStyle.OkOnly, "_loadUsers")
        Return False

      End Try

      ' Returning here leaves the wait cursor set; ShowMessage and F_Load reset it to the arrow.
      Return True

    Catch ex As Exception
      _showEx(ex.Message, "_loadUsers")

    End Try

    _cursorArrow()
    Return False

  End Function

End Class
