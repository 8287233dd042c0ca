' Main form of a desktop program that reads the tab-separated data files in the program folder
' into shared public arrays, which the page panels p1 to p4 display. On load it checks the
' required files and registry access, lays out the pages, loads the data and reopens the last page
' saved in the registry. Preferences must load before history, because history turns location
' numbers into names using the location lists the preference load fills. A refresh timer compares
' the newest write time of the four data files with the time of the last load and reloads when a
' file is newer. Leave edits and PINs are written as separate timestamped transaction files beside
' the data files.
#Region " Imports "
Imports System.IO
#End Region

Public Class F
#Region " SEM_TEMPLATE_MAIN_FORM_SUPPORT "
	''' <summary>
	''' The preference loader overwrites _nciExp from an "nci_exp" line and sets it to 24 when that
	''' value is not a number.
	''' </summary>
	Public _nciDebug As Boolean = False
	Public _nciEna As Boolean = False
	Public _nciExp As Integer = 25
	Public _appVer As String = "V 5.8.27"
	Public _appName As String = "FentaNo"
	Public _appDebug As Boolean = False
	Public _appLangDebug As Boolean = False
	Public _appDir As String = ""
	Public R As New _cREGISTRY
	Public G As New _cGLOBAL
	Public W As New _cWait
	Public C As New _cCRYPT4("YOUR_CRYPT_KEY")
	''' <summary>
	''' Each data array pairs with the file name after it, under _appDir; arrays start empty so
	''' their Length is 0 until the first load.
	''' </summary>
	Public _hist() As _cDatHist = {}
	Public _fnamHist As String = "NORTAREL_RS_HIST"
	Public _tc() As _cDatTC = {}
	Public _fnamtc As String = "NORTAREL_RS_TC"
	Public _pref() As _cDatPref = {}
	Public _fnamPref As String = "NORTAREL_RS_PREF"
	Public _users() As _cDatUser = {}
	Public _fnamUser As String = "NORTAREL_RS_USER"
	Public _leave() As _cDatLeave = {}
	Public _extid As Boolean = False
	Public _exuid As Boolean = False
	Public _autoRefesh As Boolean = False
	Public _manualRefresh As Boolean = False
	Public _dtLastUpdate As Date
	''' <summary>
	''' Scratch buffer shared by the loaders: the last file read, split on carriage returns only, so
	''' lines after the first can still start with a line feed. _loadPref, _loadHist and _loadTC
	''' strip it with Replace before parsing.
	''' </summary>
	Public _buf() As String = {}
	Public _fi As System.IO.FileInfo
	Public _fltName() As String
	Public _fltUid() As String
	Public _fltTid() As String
	Public _fltSta() As String
	Public _fltReq() As String
	''' <summary>
	''' _fltNid and _fltLoc are parallel lists built from "loc" preference lines: entry i of one
	''' belongs to entry i of the other, and _locGet depends on that.
	''' </summary>
	Public _fltNid() As String
	Public _fltLoc() As String
	Public _fltDep() As String
	Public _fltShi() As String
	Public _fltG1() As String
	Public _fltG2() As String
	Public _fltCert() As String
	Public _gr1 As String = ""
	Public _gr2 As String = ""
	Public _idl As Integer
	Public _leaveEdit As Boolean = False
	Public _leaveEditMgr As _cDatUser = Nothing
	Public _mgrID As String = "-"
	Public _mgrDept As String = ""
	Public _mgrName As String = ""
	Public _mgrPINRetry As Integer = 0
	Public _mgrPINDT As Date
	Public _mgrPIN As String = ""
	Public _pinRetryLimit As Integer
	Public _pinDays As Integer
	Public _pinLength As Integer = 4
	''' <summary>
	''' The year range starts at the current year and only widens as history records load; a reload
	''' never narrows it.
	''' </summary>
	Public _yearMin As Integer = Today.Year
	Public _yearMax As Integer = Today.Year
	Public _stat24 As Boolean = True

	Public Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
		' Initialisation order matters: if files or registry access are missing, the form is
		' disposed before any data is read.
		lStat.Visible = _appDebug
		If Not _initResources() Then Me.Dispose() : Exit Sub
		_initPage()

        _loadData(True, True)

        ' Only "2" and "3" reopen those pages; any other saved value, including "4" or an empty
        ' one, opens page 1.
        Dim wLastPage As String = R.read("last_page")
		If wLastPage = "1" Then
			_setPage(1)
		ElseIf wLastPage = "2" Then
			_setPage(2)
		ElseIf wLastPage = "3" Then
			_setPage(3)
        Else
            _setPage(1)
        End If
		_summaryShow(R.check("show_summary", "Y"))
		Me.Cursor = Cursors.Arrow
		Me.btnP1.Text = fl("ESD Status")
		Me.btnP2.Text = fl("Test Log")
		Me.btnP3.Text = fl("Attendance Log")
		Me.btnP4.Text = fl("Time Clock Log")
        W._monClose()
    End Sub
	Public Sub F_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
		_closeIt()
	End Sub
	Public Sub _closeIt()
		Try
			' Errors while saving are reported only in debug mode, so closing the form is never
			' blocked.
			R.frmLocSave("F", Me)
			R.write("wait", "close")
		Catch ex As Exception
			If _appDebug Then MsgBox(ex.Message, MsgBoxStyle.OkOnly, "F_FormClosing")
		End Try
	End Sub
	''' <summary>
	''' Both the message and the title pass through fl, so callers hand in untranslated text.
	''' </summary>
	Public Function mb(ByVal pMessage As String, Optional ByVal pTyp As MsgBoxStyle = MsgBoxStyle.OkOnly, Optional ByVal pTitle As String = "") As DialogResult
		Return MsgBox(fl(pMessage), pTyp, fl(pTitle))
	End Function
#End Region
	Private Sub _initPage()
		L01.Visible = _appDebug : L02.Visible = _appDebug
		Me.Text = _appName.Replace("_", " ")
		R.frmLocGet("F", Me, True)

		' Pages start 3 px above the bottom of the tab buttons and fill down to the status strip.
		' Example: btnP1 at Y 10 with height 30 gives a top of 37; a form 600 high with a 22 px
		' strip then gives a page height of 600 - 22 - 37 - 39 = 502.
		Dim wTop As Integer = btnP1.Location.Y + btnP1.Height - 3
		p1.Location = New Point(0, wTop) : p2.Location = New Point(0, wTop) : p3.Location = New Point(0, wTop) : p4.Location = New Point(0, wTop)
		wTop = Me.Height - sStrip.Height - wTop - 39
		p1.Size = New Size(Me.Width - 16, wTop) : p2.Size = New Size(Me.Width - 16, wTop) : p3.Size = New Size(Me.Width - 16, wTop) : p4.Size = New Size(Me.Width - 16, wTop)

		sStrip.BringToFront()
		lTOD.Text = G.dtsDMYHMA(Now)
		lVer.Text = _appVer
		_autoRefreshSet(R.check("auto_refresh", "Y"))
		' A missing summary setting is stored as "Y", so the summary starts shown on first run.
		If R.read("show_summary") = "" Then R.write("show_summary", "Y")
		Me.Refresh()
	End Sub
	Private Function _initResources() As Boolean
		Dim wMsg As String = "" : Try
			Dim wF As String = ""

			_appDir = My.Application.Info.DirectoryPath & "\"

			' Every missing required file is added to one message, so the user sees all of them at
			' once. The time clock file is not checked here because it is optional.
			wF = _appDir & _fnamHist
			If Not File.Exists(wF) Then wMsg = wMsg & wF & vbCrLf
			wF = _appDir & _fnamPref
			If Not File.Exists(wF) Then wMsg = wMsg & wF & vbCrLf
			wF = _appDir & _fnamUser
			If Not File.Exists(wF) Then wMsg = wMsg & wF & vbCrLf

			If wMsg <> "" Then
				mb(fl("Unable to locate file") & ":" & vbCrLf & vbCrLf & wMsg, MsgBoxStyle.OkOnly, "Error")
				Return (False)
			End If

			If Not R.writeCheck Then
				wMsg = "reg"
				mb("Unable to update registry.", MsgBoxStyle.OkOnly, "Error")
				Return (False)
			End If
		Catch ex As Exception
			Return (False)
		End Try
		Return (True)
	End Function

    Public Sub _loadData(ByVal pForceReload As Boolean, ByVal pShowWait As Boolean)
        ' The timer is stopped so a tick cannot start a second load mid-way. The file time is
        ' taken before reading, so a file written during the load counts as newer on the next
        ' tick.
        tRefresh.Stop()
        _dtLastUpdate = _CurFileTime()
        Try
            ' A failing loader throws, which skips the remaining loaders. The timer is still
            ' restarted afterwards when auto refresh is on.
            If Not _loadPref(pForceReload) Then Throw New Exception("")
            If Not _loadHist(pForceReload, pShowWait) Then Throw New Exception("")
            If Not _loadUsers(pForceReload, pShowWait) Then Throw New Exception("")
            If Not _loadTC() Then Throw New Exception("")
        Catch ex As Exception
            If _appDebug Then MsgBox(ex.Message, MsgBoxStyle.OkOnly, "_loadData")
        End Try
        If _autoRefesh Then tRefresh.Start()
    End Sub
    ''' <summary>
    ''' Rebuilds _users together with the parallel name, user id and tid lists. _fltName and _fltUid
    ''' begin with an "Unknown" entry, so user k sits at index k+1 in those two lists but at index k
    ''' in _fltTid.
    ''' </summary>
    Public Function _loadUsers(ByVal pForceReload As Boolean, ByVal pShowWait As Boolean) As Boolean
        If pShowWait Then _cursorWait()
        Dim wF As String = _appDir & _fnamUser
        Dim wMultiBasic As Boolean = False
        Dim wi As Integer = -1
        Try
            If Not File.Exists(wF) Then
                mb(fl("Unable to locate file") & " ( " & wF & " )", MsgBoxStyle.OkOnly, "Error")
                Return (False)
            End If
            ' Lines without a tab, such as blank trailing lines, produce no user.
            _buf = System.Text.Encoding.Default.GetString(System.IO.File.ReadAllBytes(wF)).Split(CChar(vbCr))
            ReDim _users(-1)
            ReDim _fltName(0) : _fltName(0) = fl("Unknown")
            ReDim _fltUid(0) : _fltUid(0) = fl("Unknown")
            ReDim _fltTid(-1)

            wMultiBasic = _users.Length > 500
            For Each wLine As String In _buf
                If wLine.Contains(vbTab) Then
                    wi += 1
					' The wait monitor is updated only on every hundredth user, so large files do
					' not slow down from constant redraws.
					If pShowWait AndAlso wi Mod 100 = 0 Then
						W._mon("Loading User " & wi.ToString() & " of " & _users.Length.ToString())
					End If
					' Each array grows by one slot per user; the new element is always the last
					' index.
					ReDim Preserve _users(_users.Length) : _users(_users.Length - 1) = New _cDatUser(wLine)
                    ReDim Preserve _fltName(_fltName.Length) : _fltName(_fltName.Length - 1) = _users(_users.Length - 1).nam
                    ReDim Preserve _fltUid(_fltUid.Length) : _fltUid(_fltUid.Length - 1) = _users(_users.Length - 1).uid
                    ReDim Preserve _fltTid(_fltTid.Length) : _fltTid(_fltTid.Length - 1) = _users(_users.Length - 1).tid
                End If
            Next
        Catch ex As Exception
            _cursorArrow()
            If _appDebug Then MsgBox(ex.Message, MsgBoxStyle.OkOnly, "_loadUsers")
            Return (False)
        End Try
        _cursorArrow()
        Return True
    End Function
    ''' <summary>
    ''' Reads the optional time clock file (lines uid, yyMMddHHmmss, io, loc) into _tc; the Time
    ''' Clock page is offered only while the file is there.
    ''' </summary>
    Public Function _loadTC() As Boolean
        Dim wF As String = _appDir & _fnamtc
        ' _tc is emptied first, so a missing file leaves no stale records and still counts as
        ' success.
        ReDim _tc(-1)
        btnP4.Visible = File.Exists(wF)
        If Not btnP4.Visible Then Return True
        Try
            For Each wLine As String In System.Text.Encoding.Default.GetString(System.IO.File.ReadAllBytes(wF)).Split(CChar(vbCr))
                If wLine.Contains(vbTab) Then
                    ReDim Preserve _tc(_tc.Length) : _tc(_tc.Length - 1) = New _cDatTC(wLine.Replace(vbLf, "").Split(CChar(vbTab)))
                End If
            Next
        Catch ex As Exception
            If _appDebug Then MsgBox(ex.Message, MsgBoxStyle.OkOnly, "_loadTC")
            Return False
        End Try
        Return True
    End Function
    ''' <summary>
    ''' Matches type and name without regard to case and returns the value of the first match, or ""
    ''' when none matches.
    ''' </summary>
    Public Function _prefGet(ByVal pTyp As String, ByVal pNam As String) As String
        If _appDebug Then
            Dim w As String = ""
            For Each wp As _cDatPref In _pref
                w = w & wp.typ & ":" & wp.nam & ":" & wp.val & vbCrLf
            Next
            _prefGet = w
        End If
        For Each wp As _cDatPref In _pref
            If wp.typ.ToLower = pTyp.ToLower AndAlso wp.nam.ToLower = pNam.ToLower Then Return (wp.val)
        Next
        Return ""
    End Function
	Public Function _loadPref(ByVal pForceReload As Boolean) As Boolean
		Dim wi As Integer
		Try
			' The status and requirement filter lists are fixed; all other filter lists are
			' emptied so a reload does not duplicate entries.
			ReDim _fltSta(7) : _fltSta(0) = G.staFail : _fltSta(1) = G.staLeaveTime : _fltSta(2) = G.staPass : _fltSta(3) = G.staPassExpired : _fltSta(4) = G.staPeriodic : _fltSta(5) = G.staNotRequired : _fltSta(6) = G.staNotTested : _fltSta(7) = G.staNotClockedIn
			ReDim _fltReq(6) : _fltReq(0) = G.reqFootwearAndWrist : _fltReq(1) = G.reqFootwearOnly : _fltReq(2) = G.reqFootwearOrWrist : _fltReq(3) = G.reqFootwearWithWristOptional : _fltReq(4) = G.reqNoTestRequired : _fltReq(5) = G.reqUserChoice : _fltReq(6) = G.reqWristOnly
			ReDim _fltNid(-1) : ReDim _fltLoc(-1)
			ReDim _fltDep(-1) : ReDim _fltShi(-1)
			ReDim _fltG1(-1) : ReDim _fltG2(-1) : ReDim _fltCert(-1)
			_idl = 8 'default

            Dim wF As String = _appDir & _fnamPref
			If Not File.Exists(wF) Then
				mb(fl("Unable to locate file") & " ( " & wF & " )", MsgBoxStyle.OkOnly, "Error")
				Return (False)
			End If
			' Two passes: the first counts tab lines so _pref can be sized exactly. With 3 tab
			' lines wi ends at 2, and ReDim _pref(2) gives 3 slots.
			wi = -1
			_buf = System.Text.Encoding.Default.GetString(System.IO.File.ReadAllBytes(wF)).Split(CChar(vbCr))
			For Each wLine As String In _buf
				wi += IIf(wLine.Contains(vbTab), 1, 0)
			Next
			ReDim _pref(wi) : wi = -1
			For Each wLine As String In _buf
				If wLine.Contains(vbTab) Then
					wi += 1 : _pref(wi) = New _cDatPref(wLine.Replace(vbLf, ""))

					' Each setting is parsed inside its own Try, so a bad value, such as a
					' non-numeric "idl", drops only that setting.
					Try
						Select Case _pref(wi).typ
							' For most types the setting is held in the nam field; flags are true
							' only for an exact "Y". "loc" lines instead pair a number (nam) with
							' a name (val).
							Case "stat24" : _stat24 = (_pref(wi).nam = "Y")
							Case "leave_edit" : _leaveEdit = (_pref(wi).nam = "Y")
							Case "idl" : _idl = CInt(_pref(wi).nam)
							Case "loc"
								G.aAdd(_fltNid, _pref(wi).nam)
								G.aAdd(_fltLoc, _pref(wi).val)
							Case "dep" : G.aAdd(_fltDep, _pref(wi).nam)
							Case "shi" : G.aAdd(_fltShi, _pref(wi).nam)
							Case "gr1" : G.aAdd(_fltG1, _pref(wi).nam)
							Case "gr2" : G.aAdd(_fltG2, _pref(wi).nam)
							Case "gr1name" : _gr1 = _pref(wi).nam
							Case "gr2name" : _gr2 = _pref(wi).nam
							' "-" is kept as is; any other certification value is converted from
							' its stored form to day-month-year text.
							Case "cert" : G.aAdd(_fltCert, CStr(IIf(_pref(wi).nam = "-", "-", G.dtToDMY(G.dtsToDt(_pref(wi).nam)))))
							Case "extid" : _extid = (_pref(wi).nam = "Y")
							Case "exuid" : _exuid = (_pref(wi).nam = "Y")
							Case "nci_ena" : _nciEna = (_pref(wi).nam = "Y")
							Case "nci_exp"
								Try : _nciExp = CInt(_pref(wi).nam)
								Catch ex As Exception : _nciExp = 24
								End Try
						End Select
					Catch wx As Exception
					End Try
				End If
			Next
		Catch ex As Exception
			If _appDebug Then MsgBox(ex.Message, MsgBoxStyle.OkOnly, "_loadPref")
			Return (False)
		End Try

		' Group names fall back to translated defaults only after the loop, so a preference line
		' always wins.
		If _gr1 = "" Then _gr1 = fl("Group 1")
		If _gr2 = "" Then _gr2 = fl("Group 2")
		Return (True)
	End Function

    ''' <summary>
    ''' _hist gets one slot per raw line, so slot w matches line w and tab-less lines leave Nothing
    ''' in their slot. Location numbers are resolved through _fltNid, which _loadPref must already
    ''' have filled.
    ''' </summary>
    Public Function _loadHist(ByVal pForceReload As Boolean, ByVal pShowWait As Boolean) As Boolean
        Try
            If pShowWait Then _cursorWait()
            Dim wf As String = _appDir & _fnamHist
            If Not File.Exists(wf) Then
                mb(fl("Unable to locate file") & " ( " & wf & " )", MsgBoxStyle.OkOnly, "Error")
                Return (False)
            End If
            _buf = System.Text.Encoding.Default.GetString(System.IO.File.ReadAllBytes(wf)).Split(CChar(vbCr))
            ReDim _hist(_buf.Length - 1)
            Dim wlocNam() As String = {}
            Dim wlocNum() As String = {}
            Dim i As Integer = -1
            For w As Integer = 0 To _buf.Length - 1
                If _buf(w).Contains(vbTab) Then
                    _hist(w) = New _cDatHist(_buf(w).Replace(vbLf, ""))
                    If _hist(w).tdts.Year > _yearMax Then _yearMax = _hist(w).tdts.Year
                    If _hist(w).tdts.Year < _yearMin Then _yearMin = _hist(w).tdts.Year
                    ' The two local lists cache number-to-name lookups, so _locGet runs once per
                    ' distinct location. For example, 1000 records at 3 locations need 3 lookups.
                    i = Array.IndexOf(wlocNum, _hist(w).loc)
                    If i < 0 Then
                        G.aAdd(wlocNum, _hist(w).loc)
                        _hist(w).loc = _locGet(_hist(w).loc)
                        G.aAdd(wlocNam, _hist(w).loc)
                    Else
                        _hist(w).loc = wlocNam(i)
                    End If
                End If
            Next
            ' A last line without a tab, as after the final line break, keeps no slot.
            If _hist(_hist.Length - 1) Is Nothing Then ReDim Preserve _hist(_hist.Length - 2)
            ' After a successful load the registry flag "updt_h" is set to "Y".
            R.write("updt_h", "Y")
        Catch ex As Exception
            If _appDebug Then MsgBox(ex.Message, MsgBoxStyle.OkOnly, "_loadHist")
            _cursorArrow()
            Return (False)
        End Try
        _cursorArrow()
        Return True
    End Function
    ''' <summary>
    ''' Linear search of the parallel location lists; an unknown number is returned unchanged as its
    ''' own name.
    ''' </summary>
    Public Function _locGet(ByVal pNid As String) As String
        For i As Integer = 0 To _fltNid.Length - 1
            If _fltNid(i) = pNid Then Return _fltLoc(i)
        Next
        Return pNid
    End Function
    Public Sub tTOD_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tTOD.Tick
        Try
            ' Clock update errors are ignored so the timer keeps running.
            lTOD.Text = G.dtsDMYHMSA(Now)
            lTOD.Invalidate()
        Catch ex As Exception
        End Try
    End Sub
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
	Public Function fl(ByVal pTxt As String) As String
		' In language debug mode every string passed through fl gets a leading asterisk, so text
		' shown without one did not go through translation.
		Return (If(_appLangDebug, "*" & G._langGetText(pTxt), G._langGetText(pTxt)))
	End Function
	Private Sub btnSumShowHide_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSumShowHide.Click
		_summaryShow(Not R.check("show_summary", "Y"))
	End Sub
	''' <summary>
	''' The flag is saved to the registry and passed to all four pages. The toggle button passes the
	''' inverse of the saved value.
	''' </summary>
	Private Sub _summaryShow(ByVal pShow As Object)
		btnSumShowHide.Text = IIf(pShow, fl("Hide Summary"), fl("Show Summary"))
		btnSumShowHide.Image = IIf(pShow, My.Resources.i_btn_down, My.Resources.i_btn_up)
		R.write("show_summary", IIf(pShow, "Y", "N"))
		p1._summaryShow(pShow) : p2._summaryShow(pShow) : p3._summaryShow(pShow) : p4._summaryShow(pShow)
	End Sub
	Private Sub btnP1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnP1.Click
		_setPage(1)
	End Sub
	Private Sub btnP2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnP2.Click
		_setPage(2)
	End Sub
	Private Sub btnP3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnP3.Click
		_setPage(3)
    End Sub
    Private Sub btnP4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnP4.Click
        _setPage(4)
    End Sub
    Public Sub _setPage(ByVal pPage As Integer)
		' The chosen page is saved first so the next start reopens it. Every tab and page is then
		' reset before only the chosen one is shown.
		R.write("last_page", pPage)
		btnP1.Image = My.Resources.it5_tab_noselect : btnP2.Image = My.Resources.it5_tab_noselect : btnP3.Image = My.Resources.it5_tab_noselect : btnP4.Image = My.Resources.it5_tab_noselect
		p1.Visible = False : p2.Visible = False : p3.Visible = False : p4.Visible = False
		pnlLine.Visible = False
		Me.Refresh()

		Select Case pPage
			Case 1 : btnP1.Image = My.Resources.it5_tab_select : p1.Visible = True : p1.BringToFront() : Me._setPline(btnP1)
			Case 2 : btnP2.Image = My.Resources.it5_tab_select : p2.Visible = True : p2.BringToFront() : Me._setPline(btnP2)
            Case 3 : btnP3.Image = My.Resources.it5_tab_select : p3.Visible = True : p3.BringToFront() : Me._setPline(btnP3)
            Case 4 : btnP4.Image = My.Resources.it5_tab_select : p4.Visible = True : p4.BringToFront() : Me._setPline(btnP4)
		End Select

		pnlLine.Visible = True : pnlLine.BringToFront() : pnlLine.Refresh() : btnP1.Refresh() : btnP2.Refresh() : btnP3.Refresh() : btnP4.Refresh()
		' A page is initialised only when its grid has no rows, so an empty page is initialised
		' again on each visit.
		Select Case pPage
			Case 1 : If p1.dg.RowCount < 1 Then p1._init()
			Case 2 : If p2.dg.RowCount < 1 Then p2._init()
            Case 3 : If p3.dg.RowCount < 1 Then p3._init()
            Case 4 : If p4.dg.RowCount < 1 Then p4._init()
		End Select
        pnlLine.Visible = True : pnlLine.BringToFront() : pnlLine.Refresh()

        ' This is true for all four pages, so the button always stays visible here.
        btnSumShowHide.Visible = (pPage <> 5)
    End Sub
	Private Sub _setPline(ByRef pLabel As Label)
		' The underline starts 1 px inside the tab and overlaps its last 5 px.
		pnlLine.Location = New Point(pLabel.Location.X + 1, pLabel.Location.Y + pLabel.Height - 5)
		pnlLine.BringToFront()
    End Sub
    ''' <summary>
    ''' Only the auto refresh buttons on p1 and p2 are kept in step.
    ''' </summary>
    Public Sub _autoRefeshToggle()
		_autoRefreshSet(Not _autoRefesh)
		p1.btnAutoRefresh.Checked = _autoRefesh
		p2.btnAutoRefresh.Checked = _autoRefesh
	End Sub
	Public Sub _autoRefreshSet(ByVal pEnable As Boolean)
		_autoRefesh = pEnable
		' Stopping before starting restarts the timer's interval; the new setting is also shown on
		' p1 and saved.
		tRefresh.Stop()
		If _autoRefesh Then tRefresh.Start()
		p1.lAutoRefresh.Visible = _autoRefesh
		R.write("auto_refresh", IIf(_autoRefesh, "Y", "N"))
	End Sub
    Private Sub tRefresh_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tRefresh.Tick
        If Not _autoRefesh Then Exit Sub
        ' lStat, L01 (tick count) and L02 (reload count) are debug readouts, visible only when
        ' _appDebug is set.
        lStat.Text = Now.ToString("HH:mm:ss.fff")
        Dim wDT As DateTime = _CurFileTime()
        L01.Text = (CInt(L01.Text) + 1).ToString
		' A reload happens only when a data file is newer than the last load. Only p1 is
		' initialised again afterwards; other pages keep their current grids until they are
		' reinitialised.
		If wDT > _dtLastUpdate Then
			Me._loadData(True, False)
			p1._init()
			_dtLastUpdate = wDT
			L02.Text = (CInt(L02.Text) + 1).ToString
		End If
    End Sub
    Public Function _CurFileTime() As Date
        ' Returns the latest write time across the history, time clock, user and preference files,
        ' so a change to any of them triggers a refresh.
        Dim wD As DateTime = G._fileTime(_appDir, _fnamHist)
        If wD < G._fileTime(_appDir, _fnamtc) Then wD = G._fileTime(_appDir, _fnamtc)
        If wD < G._fileTime(_appDir, _fnamUser) Then wD = G._fileTime(_appDir, _fnamUser)
        If wD < G._fileTime(_appDir, _fnamPref) Then wD = G._fileTime(_appDir, _fnamPref)
        Return wD
    End Function
    ''' <summary>
    ''' A pending leave transaction is applied to the user first, so the grid shows the newest edit
    ''' rather than the value from the user file.
    ''' </summary>
    Public Sub _leaveLoad(ByRef pDG As uo_DGV, ByRef pU As _cDatUser)
        _leaveTransactionCheck(pU)
        Try
            Dim wLV() As _cDatLeaveDate = {}
            ' Each "|"-separated entry becomes one grid row; an empty leave string gives none.
            For Each wData As String In pU.leave.Split({"|"c}, StringSplitOptions.RemoveEmptyEntries)
                ReDim Preserve wLV(wLV.Length) : wLV(wLV.Length - 1) = New _cDatLeaveDate(wData)
            Next
            pDG._init(wLV) : pDG._colLastFill()
            pDG._colVisible("dt", False)
            pDG._colTitle("day", fl("Day"))
            pDG._colTitle("dts", fl("Date"))
            pDG._colTitle("typ", fl("Leave Type"))
			' The date column is set to programmatic sorting; the hidden "dt" column is kept
			' alongside it.
			pDG.dg.Columns("dts").SortMode = DataGridViewColumnSortMode.Programmatic
		Catch ex As Exception
		End Try
	End Sub
	Public Sub _PINSave(ByVal pID As String, ByVal pPIN As String, ByVal pExp As DateTime)
		Try
			' File name holds the time down to the millisecond plus the id and a "_P" suffix.
			' Content is id, encoded PIN and an expiry written as yyMMdd followed by 235959, so
			' the PIN lasts to the end of that day. Write errors are ignored.
			G._fileWrite(_appDir & "T5RS_" & Now.ToString("yyMMddHHmmss_fff") & "_" & pID & "_P.t5t", pID & vbTab & C.pin_enc(pPIN) & vbTab & pExp.ToString("yyMMdd") & "235959")
		Catch ex As Exception
		End Try
	End Sub
	Public Sub _LeaveSave(ByVal pU As _cDatUser)
		' Same naming with an "_L" suffix; content is tid, current manager ID and the leave
		' string, the layout _leaveTransactionCheck reads back.
		G._fileWrite(_appDir & "T5RS_" & Now.ToString("yyMMddHHmmss_fff") & "_" & pU.tid & "_L.t5t", pU.tid & vbTab & _mgrID & vbTab & pU.leave)
	End Sub
	Public Sub _leaveTransactionCheck(ByRef pU As _cDatUser)
		' Of all leave transaction files for this tid, the one with the latest write time wins.
		' Its third tab field, the leave string written by _LeaveSave, replaces pU.leave; the
		' files are left in place.
		Dim wFiles() As String = System.IO.Directory.GetFiles(_appDir, "*_" & pU.tid & "_L.t5t")
		If wFiles.Length <= 0 Then Exit Sub
		Dim wDT As Date = G.dtFirst
		Dim wZ As String = ""
		Dim wFI As IO.FileInfo
		For Each wF As String In wFiles
			wFI = New IO.FileInfo(wF)
			If wFI.LastWriteTime > wDT Then wDT = wFI.LastWriteTime : wZ = wF
		Next
		If wZ <> "" Then
			Dim wBuf() As String = System.Text.Encoding.Default.GetString(System.IO.File.ReadAllBytes(wZ)).Split(CChar(vbTab))
			If wBuf.Length > 1 Then pU.leave = wBuf(2)
		End If
	End Sub
End Class
