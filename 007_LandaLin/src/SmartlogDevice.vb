''' <summary>
''' Holds the settings of one Smartlog unit on a port. It reads and writes them by sending short
''' command strings through MainForm.SendAndReceive, reading the reply back from ReadValue and
''' parsing it into the public fields. DLType is set by _setType from the firmware reply of
''' _checkX3Ver. Many queries check DLType first: for types below SlV4 they fill in "NA" or "" and
''' return True without contacting the unit, so the version should be read first. Failures come back
''' as False, with exceptions caught inside. Test codes and their names are translated through two
''' parallel arrays filled in the constructor.
''' </summary>
Public Class SmartlogDevice
    Public NodeId As String 'node id
    Public ac As String 'area code
    Public relay As String 'relay time
    Public idStart As String 'serial number id start
    Public idLen As String 'serial number id length
    ''' <summary>
    ''' Holds the numeric count from SlV4 and later units, or only "0" or "&gt; 1" from older ones.
    ''' </summary>
    Public idcount As String 'id's that have been detected
    Public idMin As String 'minimum search ID
    Public idMax As String 'maximum search ID
    Public lastsync As String ' last synchronized
    Public tsti As String 'default test code
    Public memFullMode As String 'memory full mode
    Public TestDescription As String 'default test name
    Public firm As String ' SL firmware version
    Public DLType As _DLTypeVal
    Public port As String 'com port
    Public time As String ' Time difference between Smartlog and computer
    ''' <summary>
    ''' Device clock minus PC clock, in milliseconds, set by _getTime.
    ''' </summary>
    Public timeOffset As Double
    Public pinEnabled As String 'is PIN enabled true / false
    Public pinRetry As String
    Public tcEnabled As String ' Time clock enabled true / false
    Public status As String
    Public SerialNumber As String 'serial number

    ''' <summary>
    ''' Passed to every send call and read afterwards as the reply, so each command replaces the
    ''' previous reply.
    ''' </summary>
    Public ReadValue As String = "" 'used for returns from functions
    Private ts As TimeSpan
    ''' <summary>
    ''' Parallel to _testCDs: the description at index i belongs to the code at the same index,
    ''' which both lookup functions rely on.
    ''' </summary>
    Public _testDes() As String
    Public _testCDs() As String
    ''' <summary>
    ''' The "J" reply is split by position: characters 1-2 become idStart and 3-4 become idLen, so
    ''' "0806" gives "08" and "06". A reply under four characters returns False before either field
    ''' changes. An idLen below 4 is logged and returns False. A non-numeric idLen makes CInt throw,
    ''' which also returns False.
    ''' </summary>
    Public Function _getIDProperties(ByRef pPort As String) As Boolean
        Try
            MainForm.SendAndReceive(Me, pPort, "J", ReadValue, "Get ID Start / Length")
            If ReadValue.Length < 4 Then Return False
            idStart = Mid(ReadValue, 1, 2)
            idLen = Mid(ReadValue, 3, 2)
            If CInt(idLen) < 4 Then
                MainForm._logIt("Invalid ID Length = " & idLen.ToString & ", returned from Smartlog")
                Return False
            End If
            Return True
        Catch ex As Exception
            Return False
        End Try

    End Function
    ''' <summary>
    ''' Only a numeric "T2" reply is stored; any other reply leaves relay as it was and returns
    ''' False.
    ''' </summary>
    Public Function _getRelayTime(ByRef pPort As String) As Boolean
        Try
            MainForm.SendAndReceive(Me, pPort, "T2", ReadValue, "Get Relay Time")
            If Not IsNumeric(ReadValue) Then Return False
            relay = ReadValue
            Return True
        Catch ex As Exception
            Return False
        End Try

    End Function
    ''' <summary>
    ''' A reply of three or more characters such as "036" is kept in tsti and named through _tstSet
    ''' ("No Test Required"); a code not in _testCDs gives "?".
    ''' </summary>
    Public Function _getDefaultTest(ByRef pPort As String) As Boolean
        Try
            MainForm.SendAndReceive(Me, pPort, "I", ReadValue, "Get Default Test")
            If ReadValue.Length < 3 Then Return False
            tsti = ReadValue
            Call _tstSet(ReadValue)
            Return True
        Catch ex As Exception
            Return False
        End Try

    End Function
    ''' <summary>
    ''' SlV4 and later send "P?" and return from inside the inner block, e.g. "12" gives idcount
    ''' "12", while text that CInt rejects sets "0" and returns False. Older types send "P" through
    ''' one of two send routines, chosen by MainForm.btnDebugPCR, and fall through to the code
    ''' below.
    ''' </summary>
    Public Function _getIDCount(ByRef pPort As String) As Boolean
        Try
            ' DLType is compared by its numeric value, so Unknown (0) and MELLELOR (1) take the
            ' pre-V4 path together with SlV3.
            If DLType >= _DLTypeVal.SlV4 Then ' V4 dl
                If Not MainForm.SendAndReceive(Me, pPort, "P?", ReadValue, "Get ID Count") Then Return False
                Try
                    Dim tmp As Integer = CInt(ReadValue)
                    idcount = CStr(tmp)
                    Return True
                Catch ex As Exception
                    idcount = "0"
                    Return False
                End Try
            Else ' v3 dl
                If MainForm.btnDebugPCR.Checked Then
                    If Not MainForm.SendAndReceive(Me, pPort, "P", ReadValue, "Query ID Table") Then Return False
                Else
                    If Not MainForm.SendAndReceiveNoCr(Me, pPort, "P", ReadValue, "Query ID Table") Then Return False
                End If
            End If
            ' Reached only on the pre-V4 path: the reply tells only whether the table is empty,
            ' "E" meaning none; the "B" that follows ends the query and its result is not checked.
            idcount = IIf(ReadValue = "E", "0", "> 1")
            MainForm.SendAndReceiveNoCr(Me, pPort, "B", ReadValue, "End ID Query")
            Return True
        Catch ex As Exception
            Return False
        End Try

    End Function
    ''' <summary>
    ''' Below SlV4, idMin is blanked without sending; otherwise the "WN?" reply is stored as it
    ''' comes, and True is returned in both branches.
    ''' </summary>
    Public Function _getIDMin(ByRef pPort As String) As Boolean
        If DLType < _DLTypeVal.SlV4 Then
            idMin = ""
            Return True
        End If
        MainForm.SendAndReceive(Me, pPort, "WN?", ReadValue, "Get ID Min")
        idMin = ReadValue
        Return True
    End Function
    ''' <summary>
    ''' Same as _getIDMin, using "WX?" and idMax.
    ''' </summary>
    Public Function _getIDMax(ByRef pPort As String) As Boolean
        If DLType < _DLTypeVal.SlV4 Then
            idMax = ""
            Return True
        End If
        MainForm.SendAndReceive(Me, pPort, "WX?", ReadValue, "Get ID Max")
        idMax = ReadValue
        Return True
    End Function

    Public Function _getPINEnabled(ByRef pPort As String) As Boolean
        Try
            If DLType < _DLTypeVal.SlV4 Then ' not a V4 Smartlog
                pinEnabled = "NA"
                Return True
            End If
            If Not MainForm.SendAndReceive(Me, pPort, "F?", ReadValue, "Get PIN Status") Then
                MainForm._logIt("Error Reading PIN Status, return value =(" & ReadValue & " Value Length=" & ReadValue.Length.ToString)
                Return False
            End If
            ' Only the first reply character counts: "Y" or "N" is kept, e.g. "Y1" gives "Y", and
            ' anything else becomes "?".
            pinEnabled = IIf(Mid(ReadValue, 1, 1) = "Y" Or Mid(ReadValue, 1, 1) = "N", Mid(ReadValue, 1, 1), "?")
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' The first reply character is the retry count: 0 gives "Disabled", and 3 gives "Enabled", a
    ''' line break and "(3) Retries". An empty or non-digit character makes CInt throw, and the
    ''' handler logs the reply and returns False.
    ''' </summary>
    Public Function _getPINRetry(ByRef pPort As String) As Boolean
        If DLType < _DLTypeVal.SlV4 Then ' not a V4 Smartlog
            pinRetry = "NA"
            Return True
        End If
        Try
            ' Throwing sends a failed send into the same logging handler as a bad reply.
            If Not MainForm.SendAndReceive(Me, pPort, "FC?", ReadValue, "Get PIN Retry and Fail Action") Then Throw New Exception("")
            Select Case CInt(Mid(ReadValue, 1, 1))
                Case 0
                    pinRetry = "Disabled"
                Case 1 To 9
                    pinRetry = "Enabled" & vbCrLf & "(" & Mid(ReadValue, 1, 1) & ") Retries"
                Case Else
                    Throw New Exception("")
            End Select
        Catch ex As Exception
            MainForm._logIt("Error Reading PIN Retry / Fail Action, return value =(" & ReadValue & " Value Length=" & ReadValue.Length.ToString)
            Return False
        End Try
        Return True
    End Function

    Public Function _getTimeClockEnabled(ByRef pPort As String) As Boolean
        Try
            If DLType < _DLTypeVal.SlV4 Then ' not a V4 Smartlog
                tcEnabled = "NA"
                Return True
            End If
            If Not MainForm.SendAndReceive(Me, pPort, "C?", ReadValue, "Get Time Clock Status") Then
                MainForm._logIt("Error Reading Time Clock Status, return value =(" & ReadValue & " Value Length=" & ReadValue.Length.ToString)
                Return False
            End If
            ' Same first-character rule as the PIN status: "Y" or "N" kept, otherwise "?".
            tcEnabled = IIf(Mid(ReadValue, 1, 1) = "Y" Or Mid(ReadValue, 1, 1) = "N", Mid(ReadValue, 1, 1), "?")
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    Public Function _getMemFullMode(ByRef pPort As String) As Boolean
        Try
            ' Set first so that a short reply or an exception leaves "?" rather than a stale mode.
            memFullMode = "?"
            If DLType < _DLTypeVal.SlV4 Then
                memFullMode = "NA"
                Return True
            End If
            MainForm.SendAndReceive(Me, pPort, "E?", ReadValue, "Memory Full Mode")
            If ReadValue.Length < 1 Then Return False
            memFullMode = ReadValue
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' The "G" reply must convert to a Long of at least 90100000000. Smaller numbers, and text that
    ''' makes CLng throw, set SerialNumber to "Invalid (" plus the reply and return False. The inner
    ''' Try keeps that case from the outer handler, which would leave SerialNumber unchanged.
    ''' </summary>
    Public Function _SNGet(ByRef pPort As String) As Boolean
        Try
            If DLType < _DLTypeVal.SlV4 Then
                SerialNumber = "NA"
                Return True
            End If
            Call MainForm.SendAndReceive(Me, pPort, "G", ReadValue, "Get Serial number")
            Try
                If CLng(ReadValue) < 90100000000 Then Throw New Exception("")
            Catch ex As Exception
                SerialNumber = "Invalid (" & ReadValue & ")"
                Return False
            End Try
            SerialNumber = ReadValue
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
    Public Function _SNSet(ByRef pPort As String, ByVal pSN As String) As Boolean
        Try
            If DLType < _DLTypeVal.SlV4 Then
                SerialNumber = "NA"
                Return True
            End If
            ' Longer input is cut to 12 characters, so "9012345678901" is sent as "G901234567890".
            pSN = Left(pSN, 12)
            If MainForm.SendAndReceive(Me, pPort, "G" & pSN, ReadValue, "Set SN" & vbTab & pSN) Then
                ' Success is judged by reading the serial back: only a 12-character reply to the
                ' follow-up "G" returns True; _SNGet's own result is not checked.
                Call _SNGet(pPort)
                If ReadValue.Length = 12 Then Return True
            End If
            Return False
        Catch ex As Exception
            Return False
        End Try
    End Function
    Public Function _syncGet(ByRef pPort As String) As Boolean
        Try
            If DLType < _DLTypeVal.SlV4 Then
                lastsync = "NA"
                Return True
            End If
            ' Stays "?" when the send fails or the reply is not 12 digits.
            lastsync = "?"
            If Not MainForm.SendAndReceive(Me, pPort, "Q", ReadValue, "Query Last Sync") Then Return False
            ' IIf evaluates both branches, so dtsYYMDHHMSAP runs even on a bad reply; if it
            ' throws, the handler returns False with lastsync still "?".
            lastsync = IIf(ReadValue.Length = 12 And IsNumeric(ReadValue), MainForm.Globals.dtsYYMDHHMSAP(ReadValue), "?")
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
    Public Function _syncSet(ByRef pPort As String) As Boolean
        Try
            ' The PC clock as 12 digits yyMMddHHmmss is stored before sending, so lastsync holds
            ' this value even if the send fails; no DLType check is made here.
            lastsync = Now.ToString("yyMMddHHmmss")
            Return MainForm.SendAndReceive(Me, pPort, "Q" & lastsync, ReadValue, "Set Sync" & vbTab & lastsync)
        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' For SlV4 and later the "WN?" reply is returned in pID. For other types, or when the send
    ''' throws, pID receives whatever ReadValue held from the previous command, and True is
    ''' returned.
    ''' </summary>
    Public Function _idMinGet(ByRef pPort As String, ByRef pID As String) As Boolean
        Try
            If DLType >= _DLTypeVal.SlV4 Then
                If Not MainForm.SendAndReceive(Me, pPort, "WN?", ReadValue, "Get Min Search ID") Then Return False
            End If
        Catch ex As Exception
        End Try
        pID = ReadValue
        Return True
    End Function
    ''' <summary>
    ''' Same as _idMinGet, using "WX?".
    ''' </summary>
    Public Function _idMaxGet(ByRef pPort As String, ByRef pID As String) As Boolean
        Try
            If DLType >= _DLTypeVal.SlV4 Then
                If Not MainForm.SendAndReceive(Me, pPort, "WX?", ReadValue, "Get Max Search ID") Then Return False
            End If
        Catch ex As Exception
        End Try
        pID = ReadValue
        Return True
    End Function
    ''' <summary>
    ''' pID is appended to "WN" as given, without padding or a DLType check; the result is that of
    ''' the send.
    ''' </summary>
    Public Function _idMinSet(ByRef pPort As String, ByVal pID As String) As Boolean
        Return MainForm.SendAndReceive(Me, pPort, "WN" & pID, ReadValue, "Set Min Search ID" & vbTab & pID)
    End Function
    ''' <summary>
    ''' Same as _idMinSet, using "WX".
    ''' </summary>
    Public Function _idMaxSet(ByRef pPort As String, ByVal pID As String) As Boolean
        Return MainForm.SendAndReceive(Me, pPort, "WX" & pID, ReadValue, "Set Max Search ID" & vbTab & pID)
    End Function
    ''' <summary>
    ''' Reads the firmware version ("V?", e.g. "4.21") and sets the type from it. With pSelect the
    ''' query is preceded by the node selection (ESC "S" and the two-digit node id, no reply of its
    ''' own), so only this unit answers. False when the unit does not reply.
    ''' </summary>
    Public Function _checkX3Ver(ByRef pPort As String, ByVal pSelect As Boolean) As Boolean
        Try
            If Not MainForm.SendAndReceive(Me, pPort, IIf(pSelect, Chr(27) & "S" & NodeId & Chr(27), "") & "V?", ReadValue, "Get Version") Then Return False
            ' The type is set from this reply, so the DLType branches in the other methods depend
            ' on this call having succeeded.
            Call _setType(ReadValue)
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Reads the device clock ("D?", 12 digits yyMMddHHmmss) and keeps its distance from the PC
    ''' clock in timeOffset, in milliseconds, device minus PC.
    ''' </summary>
    Public Function _getTime(ByRef pPort As String) As Boolean
        Try
            If Not MainForm.SendAndReceive(Me, pPort, "D?", ReadValue, "Get Time") Then Return False
            If ReadValue.Length <> 12 Or Not IsNumeric(ReadValue) Then Return False
            ' dtsToDt turns the 12 digits into a date: a device reading 10:00:05 while the PC
            ' shows 10:00:03 gives +2000.
            timeOffset = (MainForm.Globals.dtsToDt(ReadValue) - Now).TotalMilliseconds
            time = ReadValue
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Array.IndexOf gives -1 for an unknown description; indexing with -1 throws, and the empty
    ''' string is returned. "Footwear Only" is at index 4 and gives "066".
    ''' </summary>
    Public Function _getTestCode(ByVal pDes As String) As String
        Try
            Return _testCDs(Array.IndexOf(_testDes, pDes))
        Catch ex As Exception
        End Try
        Return ""
    End Function
    ''' <summary>
    ''' Reverse lookup with the same -1 fallthrough, giving "?"; "199" gives "User Choice".
    ''' </summary>
    Public Function _getTestDes(ByVal pCode As String) As String
        Try
            Return _testDes(Array.IndexOf(_testCDs, pCode))
        Catch ex As Exception
        End Try
        Return "?"
    End Function
    Public Sub New(ByVal pNId As Object)
        Dim ex As Exception
        ' Upper bound 8 means nine entries in each array, kept in matching order with _testCDs.
        _testDes = New String(8) {"Access Denied (Log)", "Access Denied (Ignore)", "No Test Required", "Wrist Strap Only", "Footwear Only", "Footwear And Wrist", "Footwear or Wrist", "Footwear with Wrist Optional", "User Choice"}
        _testCDs = New String(8) {"003", "012", "036", "048", "066", "129", "192", "195", "199"}
        Try
            ' A value CInt accepts becomes two digits, 7 giving "07", which is the form
            ' _checkX3Ver puts into the node-select prefix. Anything else is stored as text.
            NodeId = CInt(pNId).ToString("00")
        Catch ex
            NodeId = CStr(pNId)
        End Try
        relay = ""
        idStart = "0"
        idLen = "0"
        tsti = "0"
        TestDescription = ""
        memFullMode = ""
        firm = ""
        DLType = _DLTypeVal.Unknown
        idcount = ""

        ' pinRetry, tcEnabled, lastsync, SerialNumber, idMin, idMax and status are not set here
        ' and stay Nothing until read.
        port = ""
        time = ""
        pinEnabled = ""
    End Sub
    Public Sub _tstSet(ByVal pS As String)
        TestDescription = _getTestDes(pS)
    End Sub
    ''' <summary>
    ''' Only the first character of the firmware string decides the type: "4.21" gives SlV4, a
    ''' leading "D" gives MELLELOR, and anything unlisted gives Unknown, which is below SlV4.
    ''' </summary>
    Public Sub _setType(ByVal pFirm As String)
        If firm <> pFirm Then firm = pFirm
        Select Case Mid(firm, 1, 1)
            Case "5"
                DLType = _DLTypeVal.SlV5
            Case "4"
                DLType = _DLTypeVal.SlV4
            Case "3"
                DLType = _DLTypeVal.SlV3
            Case "D"
                DLType = _DLTypeVal.MELLELOR
            Case Else
                DLType = _DLTypeVal.Unknown
        End Select
    End Sub
    ''' <summary>
    ''' Maps a two-character result code to text. "22" and "60" both give "WRIST FAIL HIGH", and
    ''' "33" and "70" both give "WRIST FAIL LOW". An unlisted code such as "12" gives "INVALID CODE
    ''' = 12".
    ''' </summary>
    Public Function _testCDtoStr(ByVal pS As String) As String
        Select Case pS
            Case "11"
                Return "WRIST PASS"
            Case "22"
                Return "WRIST FAIL HIGH"
            Case "33"
                Return "WRIST FAIL LOW"
            Case "41"
                Return "FOOT PASS"
            Case "42"
                Return "FOOT FAIL HIGH"
            Case "43"
                Return "FOOT FAIL LOW"
            Case "50"
                Return "WRIST PASS AND FOOT TIMEOUT"
            Case "55"
                Return "FOOT AND WRIST PASS"
            Case "56"
                Return "WRIST PASS AND FOOT FAIL HIGH"
            Case "57"
                Return "WRIST PASS AND FOOT FAIL LOW"
            Case "60"
                Return "WRIST FAIL HIGH"
            Case "70"
                Return "WRIST FAIL LOW"
            Case "88"
                Return "ACCESS DENIED"
            Case "99"
                Return "NO TEST REQUIRED"
            Case "00"
                Return "TIME OUT"
            Case Else
                Return "INVALID CODE = " & pS
        End Select
    End Function
    ''' <summary>
    ''' The numeric values matter, because the methods compare DLType against SlV4 with &lt; and
    ''' &gt;=. Unknown, MELLELOR and SlV3 count as older, and SlV5 counts with SlV4.
    ''' </summary>
    Public Enum _DLTypeVal
        Unknown = 0
        MELLELOR = 1
        SlV3 = 3
        SlV4 = 4
        SlV5 = 5
    End Enum
End Class
