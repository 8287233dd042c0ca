Option Explicit On
Imports System.IO.Ports
Imports System.Net
Imports System.Net.Dns
Imports System.Runtime.InteropServices
Imports System.Drawing.Printing.PrinterSettings

<StructLayout(LayoutKind.Sequential)> _
Public Structure SYSTEMTIME
    Public Year As Short
    Public Month As Short
    Public DayOfWeek As Short
    Public Day As Short
    Public Hour As Short
    Public Minute As Short
    Public Second As Short
    Public Milliseconds As Short
End Structure

Public Class _cGlobal
    Public autoRand As New Random(Now.Millisecond)
    Public ips(-1) As String
    Private Declare Function SetLocalTime Lib "kernel32" (ByRef lpSystemTime As SYSTEMTIME) As Long
    ''' <summary>
    ''' Sets the system clock to local time. Returns False when the call reports failure or throws.
    ''' </summary>
    Public Function _timeSet(ByVal pDT As Date) As Boolean
        Dim pST As SYSTEMTIME

        pST.Year = pDT.Year
        pST.Month = pDT.Month
        pST.DayOfWeek = pDT.DayOfWeek
        pST.Day = pDT.Day
        pST.Hour = pDT.Hour
        pST.Minute = pDT.Minute
        pST.Second = pDT.Second
        pST.Milliseconds = pDT.Millisecond

        Try
            ' SetLocalTime returns nonzero on success.
            _timeSet = SetLocalTime(pST) > 0
        Catch ex As Exception
            _timeSet = False
            Exit Function
        End Try
    End Function

    Public Function _printerCount() As Integer
        Try
            Return System.Drawing.Printing.PrinterSettings.InstalledPrinters.Count
        Catch ex As Exception
        End Try
        Return 0

    End Function
    ''' <summary>
    ''' The array grows by one per printer. On error, the names gathered so far are returned.
    ''' </summary>
    Public Function _printerList() As String()
        Dim sRet(-1) As String
        Try
            Dim i As Integer
            For i = 0 To System.Drawing.Printing.PrinterSettings.InstalledPrinters.Count - 1
                ReDim Preserve sRet(sRet.Length)
                sRet(sRet.Length - 1) = System.Drawing.Printing.PrinterSettings.InstalledPrinters(i)
            Next
        Catch ex As Exception
        End Try

        Return sRet

    End Function
    ''' <summary>
    ''' Each installed printer is tried in turn until one reports IsDefaultPrinter. Returns "" if
    ''' none does or on error.
    ''' </summary>
    Public Function _printerDefault() As String

        Try
            Dim pThisPrinter As New Printing.PrintDocument
            Dim X As Integer
            For X = 0 To System.Drawing.Printing.PrinterSettings.InstalledPrinters.Count - 1
                pThisPrinter.PrinterSettings.PrinterName = System.Drawing.Printing.PrinterSettings.InstalledPrinters(X)
                If pThisPrinter.PrinterSettings.IsDefaultPrinter = True Then
                    Return System.Drawing.Printing.PrinterSettings.InstalledPrinters(X)
                End If
            Next
        Catch ex As Exception
        End Try
        Return ""
    End Function
    ''' <summary>
    ''' "^" marks a line break in stored text. For example, "a^b" becomes "a", CR LF, "b".
    ''' </summary>
    Public Function crlf(ByVal pS As String) As String
            Return pS.Replace("^", vbCr & vbLf)

    End Function
    ''' <summary>
    ''' Returns an integer from ilow to ihi. The 1 ms sleep moves the clock so the millisecond seed
    ''' differs from the previous call.
    ''' </summary>
    Public Function _rand(ByVal ilow As Integer, ByVal ihi As Integer) As Integer
        _rand = ilow - 10
        Threading.Thread.Sleep(1)
        Me.autoRand = New Random(Now.Millisecond)
        ' The start value of ilow-10 forces at least one draw. Draws are rounded to Integer and
        ' retried until they fall inside the range.
        Do While Not (_rand >= ilow And _rand <= ihi)
            _rand = ihi * Me.autoRand.NextDouble
        Loop
    End Function

    ''' <summary>
    ''' Only returns True. Every failure is raised as an exception. pSP is ByRef, so the caller
    ''' holds the new port object even when opening fails.
    ''' </summary>
    Public Function _portGet(ByVal pPort As String, ByRef pSP As SerialPort) As Boolean
        Try
            ' The previous port may be Nothing or already closed, so errors here are ignored.
            pSP.Close()
        Catch ex As Exception
            'throw away port exceptions
        End Try
        Try
            pSP = New SerialPort(pPort)
        Catch ex As Exception
            Throw New Exception("Error opening port:" & vbCrLf & ex.Message)
        End Try
        Try
            pSP.WriteTimeout = 1000 '1 second
            ' Settings are 9600 baud, 8 data bits, no parity, 1 stop bit.
            pSP.BaudRate = 9600
            pSP.Parity = Parity.None
            pSP.DataBits = 8
            pSP.StopBits = StopBits.One
            pSP.ReadTimeout = 100
            pSP.Open()
        Catch ex As Exception
            Try : pSP.Close() : Catch ex2 As Exception : End Try
            Throw New Exception("Error opening port:" & vbCrLf & ex.Message)
        End Try
        Return True
    End Function
    ''' <summary>
    ''' Frames text as ESC + data + CR, so the length is pS.Length + 2. For example, "AB" gives 1B
    ''' 41 42 0D.
    ''' </summary>
    Public Function _SToB(ByVal pS As String) As Byte()
        Dim bRet(pS.Length + 1) As Byte  'add escape at beginning, carriage return at end:       [ESC]data[CR]
        bRet(0) = &H1B
        For i = 0 To pS.Length - 1
            bRet(i + 1) = Asc(pS(i))
        Next
        bRet(pS.Length + 1) = &HD
        Return bRet
    End Function
    Public Function _bToS(ByVal pB() As Byte) As String
        Dim sRet As String = ""
        Try
            For i = 0 To pB.Length - 1
                sRet = sRet & Chr(pB(i))
            Next
        Catch ex As Exception
        End Try
        Return sRet
    End Function
    ''' <summary>
    ''' Bytes 48–122 are shown as characters and others as "&lt;n&gt;". Byte 0 matches no case and
    ''' is dropped. For example, {27, 65, 13} gives "&lt;27&gt;A&lt;13&gt;".
    ''' </summary>
    Public Function _bToSDebug(ByVal pB() As Byte) As String
        Dim sRet As String = ""
        Try
            For i = 0 To pB.Length - 1
                Select Case pB(i)
                    Case 1 To 47, 123 To 255
                        sRet = sRet & "<" & pB(i).ToString & ">"
                    Case 48 To 122
                        sRet = sRet & Chr(pB(i))
                End Select

            Next
        Catch ex As Exception
        End Try
        Return sRet
    End Function
    ''' <summary>
    ''' The time is set to 00:00:01, the same time of day as dtFirst.
    ''' </summary>
    Public Function dt1201(ByVal pDate As Date) As Date
        dt1201 = New Date(pDate.Year, pDate.Month, pDate.Day, 0, 0, 1)
    End Function
    Public Function dtFirst() As Date
        Return New Date(2003, 1, 1, 0, 0, 1)
    End Function
    ''' <summary>
    ''' Text with both ":" and "-" goes to CDate. Otherwise the length picks the layout, and
    ''' two-digit years get "20" prefixed. Other lengths fall through and return Date.MinValue, as
    ''' do parse errors.
    ''' </summary>
    Public Function dtsToDt(ByVal pS As String) As Date
        Try
            If pS.Contains(":") And pS.Contains("-") Then
                Return CDate(pS)
            End If
            Select Case pS.Length
                Case 6 'yymmdd
                    Return New Date(CInt("20" & Mid(pS, 1, 2)), CInt(Mid(pS, 3, 2)), CInt(Mid(pS, 5, 2)), 0, 0, 0)
                Case 8 'yyyymmdd
                    Return New Date(CInt(Mid(pS, 1, 4)), CInt(Mid(pS, 5, 2)), CInt(Mid(pS, 7, 2)), 0, 0, 0)
                Case 12 '+hhmmss
                    Return New Date(CInt("20" & Mid(pS, 1, 2)), CInt(Mid(pS, 3, 2)), CInt(Mid(pS, 5, 2)), CInt(Mid(pS, 7, 2)), CInt(Mid(pS, 9, 2)), CInt(Mid(pS, 11, 2)))
                Case 14 'yyyymmddhhmmss
                    Return New Date(CInt(Mid(pS, 1, 4)), CInt(Mid(pS, 5, 2)), CInt(Mid(pS, 7, 2)), CInt(Mid(pS, 9, 2)), CInt(Mid(pS, 11, 2)), CInt(Mid(pS, 13, 2)))

            End Select
        Catch ex As Exception
            Return Date.MinValue
        End Try
    End Function
    ''' <summary>
    ''' Long date and time with seconds, for a report header: "Tuesday, 15 December 2026 20:22:21".
    ''' </summary>
    Public Function dtFormatVerboseWithSeconds(ByVal pDT As Date) As String
        Return pDT.ToString("dddd, d MMMM yyyy HH:mm:ss")
    End Function
    Public Function dtReport() As String
        Return Now.ToString("dd-MMM-yyyy HH:mm tt")
    End Function
    ''' <summary>
    ''' Day, month, year, hours, minutes, AM/PM: "15-Dec-2026 08:22 PM".
    ''' </summary>
    Public Function dtsDMYHMA(ByVal pDT As Date) As String
        Return pDT.ToString("dd-MMM-yyyy hh:mm tt")
    End Function
    ''' <summary>
    ''' As dtsDMYHMA with seconds: "15-Dec-2026 08:22:21 PM".
    ''' </summary>
    Public Function dtsDMYHMSA(ByVal pDT As Date) As String
        Return pDT.ToString("dd-MMM-yyyy hh:mm:ss tt")
    End Function
    ''' <summary>
    ''' Month first, with seconds: "Dec-15-2026 08:22:21 PM".
    ''' </summary>
    Public Function dtsMDYHMSA(ByVal pDT As Date) As String
        Return pDT.ToString("MMM-dd-yyyy hh:mm:ss tt")
    End Function
    ''' <summary>
    ''' The 12-digit yyMMddHHmmss text that dtsToDt reads back.
    ''' </summary>
    Public Function dtToString(ByVal pDT As Date) As String
        Return pDT.ToString("yyMMddHHmmss")
    End Function
    ''' <summary>
    ''' A date and time short enough for a status field, 24-hour: "15-Dec-2026 20:22".
    ''' </summary>
    Public Function dtsDisplay(ByVal pDT As Date) As String
        Return pDT.ToString("dd-MMM-yyyy HH:mm")
    End Function
    ''' <summary>
    ''' Day, month, year: "15-Dec-2026".
    ''' </summary>
    Public Function dtToDMY(ByVal pDT As Date) As String
        Return pDT.ToString("dd-MMM-yyyy")
    End Function
    ''' <summary>
    ''' Now as a file-name stamp to the millisecond: "20261215202221123".
    ''' </summary>
    Public Function dtTimestamp() As String
        Return Now.ToString("yyyyMMddHHmmssfff")
    End Function
    ''' <summary>
    ''' Midnight at the start of pDate's day.
    ''' </summary>
    Public Function dt0000(ByVal pDate As Date) As Date
        Return pDate.Date
    End Function
    ''' <summary>
    ''' The last second of pDate's day, 23:59:59.
    ''' </summary>
    Public Function dt2359(ByVal pDate As Date) As Date
        Return pDate.Date.AddDays(1).AddSeconds(-1)
    End Function
    ''' <summary>
    ''' Latest and earliest dates, the start values of a min / max search.
    ''' </summary>
    Public Function dtMax() As Date
        Return Date.MaxValue
    End Function
    Public Function dtMin() As Date
        Return Date.MinValue
    End Function
    ''' <summary>
    ''' Grid cell format of a date column, as dtsDMYHMSA.
    ''' </summary>
    Public Function dgDTformat() As String
        Return "dd-MMM-yyyy hh:mm:ss tt"
    End Function
    ''' <summary>
    ''' Font for lists and grids of data.
    ''' </summary>
    Public Function _fontData() As Font
        Return New Font("Microsoft Sans Serif", 9.0!, FontStyle.Regular, GraphicsUnit.Point)
    End Function
    ''' <summary>
    ''' Translated text, as _langGetText.
    ''' </summary>
    Public Function fl(ByVal pTxt As String) As String
        Return _langGetText(pTxt)
    End Function
    ''' <summary>
    ''' Status texts of an ESD test and a user; each differs from the others, as the summaries
    ''' count by text.
    ''' </summary>
    Public Function staPass() As String
        Return fl("Pass")
    End Function
    Public Function staPassExpired() As String
        Return fl("Pass Expired")
    End Function
    Public Function staFail() As String
        Return fl("Fail")
    End Function
    Public Function staTimeOut() As String
        Return fl("Time Out")
    End Function
    Public Function staLeaveTime() As String
        Return fl("Leave")
    End Function
    Public Function staPeriodic() As String
        Return fl("Periodic")
    End Function
    Public Function staNotRequired() As String
        Return fl("Not Required")
    End Function
    Public Function staNotTested() As String
        Return fl("Not Tested")
    End Function
    Public Function staNotClockedIn() As String
        Return fl("Not Clocked In")
    End Function
    Public Function staFoot() As String
        Return fl("Foot")
    End Function
    Public Function staWrist() As String
        Return fl("Wrist")
    End Function
    Public Function staHigh() As String
        Return fl("High")
    End Function
    Public Function staLow() As String
        Return fl("Low")
    End Function
    ''' <summary>
    ''' Texts of the required test codes ("21", "20", "00", "95", "33", "99", "01").
    ''' </summary>
    Public Function reqFootwearAndWrist() As String
        Return fl("Footwear And Wrist")
    End Function
    Public Function reqFootwearOnly() As String
        Return fl("Footwear Only")
    End Function
    Public Function reqFootwearOrWrist() As String
        Return fl("Footwear Or Wrist")
    End Function
    Public Function reqFootwearWithWristOptional() As String
        Return fl("Footwear With Wrist Optional")
    End Function
    Public Function reqNoTestRequired() As String
        Return fl("No Test Required")
    End Function
    Public Function reqUserChoice() As String
        Return fl("User Choice")
    End Function
    Public Function reqWristOnly() As String
        Return fl("Wrist Only")
    End Function
    ''' <summary>
    ''' Last write time of pFile in folder pDir (pDir ends with "\"); Date.MinValue when missing.
    ''' </summary>
    Public Function _fileTime(ByVal pDir As String, ByVal pFile As String) As Date
        If Not System.IO.File.Exists(pDir & pFile) Then Return Date.MinValue
        Return System.IO.File.GetLastWriteTime(pDir & pFile)
    End Function
    ''' <summary>
    ''' Writes pText to the file pPath (replacing it) in the encoding the readers use.
    ''' </summary>
    Public Function _fileWrite(ByVal pPath As String, ByVal pText As String) As Boolean
        Try
            System.IO.File.WriteAllBytes(pPath, System.Text.Encoding.Default.GetBytes(pText))
        Catch ex As Exception
            Return False
        End Try
        Return True
    End Function
    ''' <summary>
    ''' Name of the grid column whose header text is pHeader; "" when none has it.
    ''' </summary>
    Public Function dg_col_name_from_headerText(ByVal pDG As DataGridView, ByVal pHeader As String) As String
        For Each c As DataGridViewColumn In pDG.Columns
            If c.HeaderText = pHeader Then Return c.Name
        Next
        Return ""
    End Function
    ''' <summary>
    ''' Index of the first visible column in display order; -1 when none is visible.
    ''' </summary>
    Public Function dg_first_displayed_column_idx(ByVal pDG As DataGridView) As Integer
        Dim idx As Integer = -1
        For Each c As DataGridViewColumn In pDG.Columns
            If c.Visible AndAlso (idx < 0 OrElse c.DisplayIndex < pDG.Columns(idx).DisplayIndex) Then idx = c.Index
        Next
        Return idx
    End Function
    ''' <summary>
    ''' The language _langGetText reads, by its name in the first line of the language file.
    ''' </summary>
    Public _lang As String = ""
    Private _langBuf() As String = Nothing
    ''' <summary>
    ''' Drops the loaded language file, so the next _langGetText reads it anew.
    ''' </summary>
    Public Sub _langInit()
        _langBuf = Nothing
    End Sub
    ''' <summary>
    ''' The text of key pTxt in language _lang, from the file [program]_LANG beside the exe (e.g.
    ''' BRIVALIX_LANG). Tab-separated lines: the first names the languages ("EN", "DE", ...), each
    ''' other holds the English key and its texts in that order. No file, language, key or text
    ''' gives pTxt itself.
    ''' </summary>
    Public Function _langGetText(ByVal pTxt As String) As String
        Try
            If _langBuf Is Nothing Then
                Dim asm As System.Reflection.Assembly = System.Reflection.Assembly.GetExecutingAssembly
                _langBuf = System.IO.File.ReadAllLines(System.IO.Path.Combine(System.IO.Path.GetDirectoryName(asm.Location), asm.GetName.Name & "_LANG"), System.Text.Encoding.Default)
            End If
            Dim col As Integer = -1
            Dim langs() As String = _langBuf(0).Split(vbTab)
            For i As Integer = 1 To langs.Length - 1
                If langs(i).Trim.ToUpper = _lang.Trim.ToUpper Then col = i
            Next
            If col < 1 Then Return pTxt
            For Each Line As String In _langBuf
                Dim s() As String = Line.Split(vbTab)
                If s(0) = pTxt AndAlso s.Length > col AndAlso s(col).Trim <> "" Then Return s(col)
            Next
        Catch ex As Exception
        End Try
        Return pTxt
    End Function
    ''' <summary>
    ''' Always yields 12 digits, because dtNull first lifts Date.MinValue and earlier dates up to
    ''' dtFirst. That is the 12-character layout dtsToDt and _cMsg read back.
    ''' </summary>
    Public Function dt_to_dts(ByVal pDT As Date) As String
        Return dtNull(pDT).ToString("yyMMddHHmmss")
    End Function
    Public Function dtNull(ByVal pDT As Date) As Date
        If pDT = Date.MinValue Then
            Return dtFirst()
        ElseIf pDT < dtFirst() Then
            Return dtFirst()
        End If
        Return pDT
    End Function
    Public Function ds_to_d(ByVal pDs As String) As Date
        If pDs.Length <> 6 Then Return dtFirst()
        If Not IsNumeric(pDs) Then Return dtFirst()
        ' Two-digit years get "20" prefixed, as in dtsToDt; a day that does not exist gives dtFirst.
        Try : Return New Date(CInt("20" & Left(pDs, 2)), CInt(Mid(pDs, 3, 2)), CInt(Right(pDs, 2)), 0, 0, 0) : Catch ex As Exception : Return dtFirst() : End Try
    End Function
    ''' <summary>
    ''' Yields 14 digits, which matches the 14-character case in dtsToDt.
    ''' </summary>
    Public Function ymdhms(ByVal pdt As Date) As String
        Return pdt.ToString("yyyyMMddHHmmss")
    End Function
    ''' <summary>
    ''' The address list is refreshed on every call. The match is exact text, so pIP must be
    ''' unpadded, not in _ipFormat form.
    ''' </summary>
    Public Function _isIPValid(ByVal pIP As String) As Boolean
        Try
            If _ipsGet() = False Then : Return False : End If
            Return Array.IndexOf(ips, pIP) > -1
        Catch ex As Exception
        End Try
        Return False
    End Function
    Public Function _ips() As String()
        Call _ipsGet()
        Return ips
    End Function
    Public Function _ipFirst() As String
        Dim myHostEntry As IPHostEntry = GetHostEntry(GetHostName())
        For Each ip As System.Net.IPAddress In myHostEntry.AddressList
            If ip.ToString.Contains(".") = True Then
                Return ip.ToString
            End If
        Next
        Return ""
    End Function
    ''' <summary>
    ''' Only addresses whose text contains "." are kept, which means IPv4. The list is cleared
    ''' first, so a failed lookup leaves it empty and returns False.
    ''' </summary>
    Public Function _ipsGet() As Boolean
        ReDim ips(-1)
        Try
            Dim myHostEntry As IPHostEntry = GetHostEntry(GetHostName())
            For Each ip As System.Net.IPAddress In myHostEntry.AddressList
                If ip.ToString.Contains(".") = True Then
                    Call aAdd(ips, ip.ToString)
                End If
            Next
        Catch ex As Exception
        End Try
        Return ips.Length > 0
    End Function
    Public Function _ipFormat(ByVal pS As String) As String
        Dim sRet As String = ""
        Try
            For Each sOct As String In pS.Split(".")
                sRet = sRet & CInt(sOct).ToString("000") & "."
            Next
            ' Drops the trailing ".".
            sRet = Mid(sRet, 1, sRet.Length - 1)
        Catch ex As Exception
            Return "000.000.000.000"
        End Try
        Return sRet
    End Function
    ''' <summary>
    ''' A pLen of zero or less gives "".
    ''' </summary>
    Public Function _fill(ByVal pChar As String, ByVal pLen As Integer) As String
        _fill = ""
        For i = 1 To pLen
            _fill = _fill & pChar
        Next
    End Function
    Public Sub aCopy(ByRef pATo() As String, ByRef pAFrom() As String)
        ReDim pATo(0 To pAFrom.Length - 1)
        For i = 0 To pAFrom.Length - 1
            pATo(i) = pAFrom(i)
        Next
    End Sub
    ''' <summary>
    ''' Sorts aDat by the matching aIdx entries. aDat must be at least as long as aIdx. Keys are
    ''' compared as text, so "10" sorts before "9".
    ''' </summary>
    Public Sub arrayPairSort(ByRef aDat() As String, ByRef aIdx() As String)
        Dim aTemp(-1) As String
        ReDim aTemp(0 To aIdx.Length - 1)
        For i = 0 To aIdx.Length - 1
            aTemp(i) = aIdx(i) & "~" & aDat(i)
        Next
        Array.Sort(aTemp)
        For i = 0 To aIdx.Length - 1
            aIdx(i) = aTemp(i).Split("~")(0)
            aDat(i) = aTemp(i).Split(New Char() {"~"c}, 2)(1)
        Next
    End Sub
    ''' <summary>
    ''' Random text keys from 1 to 999999 shuffle the order. Each key costs at least 1 ms because of
    ''' the sleep in _rand.
    ''' </summary>
    Public Sub arrayRandomize(ByRef pS() As String)
        Dim aIdx(-1) As String
        ReDim aIdx(0 To pS.Length - 1)
        For i = 0 To pS.Length - 1
            aIdx(i) = _rand(1, 999999).ToString
        Next
        Call arrayPairSort(pS, aIdx)
    End Sub
    ''' <summary>
    ''' Nothing is treated as an empty array. Every add copies the whole array.
    ''' </summary>
    Public Sub aAddO(ByRef pOs() As Object, ByVal pO As Object)
        If pOs Is Nothing Then
            ReDim Preserve pOs(-1)
        End If
        ReDim Preserve pOs(pOs.Length)
        pOs(pOs.Length - 1) = pO
    End Sub
    Public Sub aAddI(ByRef pIs() As Integer, ByVal pI As Integer)
        If pIs Is Nothing Then
            ReDim Preserve pIs(-1)
        End If
        ReDim Preserve pIs(pIs.Length)
        pIs(pIs.Length - 1) = pI
    End Sub
    Public Sub aAddDt(ByRef dts() As Date, ByVal dt As Date)
        If dts Is Nothing Then : ReDim Preserve dts(-1) : End If
        ReDim Preserve dts(dts.Length)
        dts(dts.Length - 1) = dt
    End Sub
    Public Sub aAdd(ByRef s() As String, ByVal str As String)
        If s Is Nothing Then
            ReDim Preserve s(-1)
        End If
        ReDim Preserve s(s.Length)
        s(s.Length - 1) = str
    End Sub

    ''' <summary>
    ''' Order-insensitive comparison of contents, with duplicates counted: {1,1,2} differs from
    ''' {1,2,2}. Copies are sorted, so the caller's arrays keep their order.
    ''' </summary>
    Public Function arrayCompare(ByVal A() As Date, ByVal B() As Date) As Boolean
        Try
            If (A Is Nothing) And (B Is Nothing) Then : Return True : End If
            If (A Is Nothing) Then : Return False : End If
            If (B Is Nothing) Then : Return False : End If


            If UBound(A) <> UBound(B) Then : Return False : End If

            Dim aTempA(UBound(A)) As Date
            Array.Copy(A, aTempA, A.Length)

            Dim aTempB(UBound(B)) As Date
            Array.Copy(B, aTempB, B.Length)

            Array.Sort(aTempA)
            Array.Sort(aTempB)

            For i = 0 To UBound(aTempA)
                If aTempA(i) <> aTempB(i) Then : Return False : End If
            Next


        Catch ex As Exception
            Return False
        End Try

        Return True


    End Function
    Public Function arrayCompare(ByVal A() As Integer, ByVal B() As Integer) As Boolean

        Try
            If (A Is Nothing) And (B Is Nothing) Then : Return True : End If
            If (A Is Nothing) Then : Return False : End If
            If (B Is Nothing) Then : Return False : End If

            If UBound(A) <> UBound(B) Then : Return False : End If

            Dim aTempA(UBound(A)) As Integer
            Array.Copy(A, aTempA, A.Length)

            Dim aTempB(UBound(B)) As Integer
            Array.Copy(B, aTempB, B.Length)

            Array.Sort(aTempA)
            Array.Sort(aTempB)

            For i = 0 To UBound(aTempA)
                If aTempA(i) <> aTempB(i) Then : Return False : End If
            Next


        Catch ex As Exception
            Return False
        End Try

        Return True


    End Function
    Public Function arrayCompare(ByVal A() As String, ByVal B() As String) As Boolean

        Try
            If (A Is Nothing) And (B Is Nothing) Then : Return True : End If
            If (A Is Nothing) Then : Return False : End If
            If (B Is Nothing) Then : Return False : End If

            If UBound(A) <> UBound(B) Then : Return False : End If

            Dim aTempA(UBound(A)) As String
            Array.Copy(A, aTempA, A.Length)

            Dim aTempB(UBound(B)) As String
            Array.Copy(B, aTempB, B.Length)

            Array.Sort(aTempA)
            Array.Sort(aTempB)

            For i = 0 To UBound(aTempA)
                If aTempA(i) <> aTempB(i) Then : Return False : End If
            Next


        Catch ex As Exception
            Return False
        End Try

        Return True


    End Function

    ''' <summary>
    ''' Every element is followed by "~", including the last: {"a","b"} gives "a~b~".
    ''' </summary>
    Public Function arrayTostring(ByRef ary() As String) As String
        If ary Is Nothing Then : Return "" : End If
        If ary.Length < 1 Then : Return "" : End If


        Dim sRet As String = ""
        For Each s As String In ary
            sRet = sRet & s & "~"
        Next
        Return sRet

    End Function
  

    ''' <summary>
    ''' A 12-digit yyMMddHHmmss text shown as date and 12-hour time, e.g. "26/12/15 08:22:21 PM".
    ''' </summary>
    Public Function dtsYYMDHHMSAP(ByVal pS As String) As String
        Return dtsToDt(pS).ToString("yy/MM/dd hh:mm:ss tt")
    End Function
    ''' <summary>
    ''' Date and time as 14 digits yyyyMMddHHmmss, e.g. for a file name or mail subject.
    ''' </summary>
    Public Function dtsYMDHHMS(ByVal pDT As Date) As String
        Return ymdhms(pDT)
    End Function
    ''' <summary>
    ''' Shows a help text in a message box with the given title.
    ''' </summary>
    Public Sub _help(ByVal pTitle As String, ByVal pText As String)
        MsgBox(pText, MsgBoxStyle.OkOnly Or MsgBoxStyle.Information, pTitle)
    End Sub
    ''' <summary>
    ''' True when the text is not empty and holds only letters A-Z, a-z and digits 0-9.
    ''' </summary>
    Public Function isAlphaNum(ByVal pS As String) As Boolean
        Return System.Text.RegularExpressions.Regex.IsMatch(pS, "^[A-Za-z0-9]+$")
    End Function
    ''' <summary>
    ''' True when the text parses as one mail address of the form name@domain.
    ''' </summary>
    Public Function _emailIsValid(ByVal pS As String) As Boolean
        Try
            If pS.Trim = "" Or Not pS.Contains("@") Then Return False
            Return New System.Net.Mail.MailAddress(pS.Trim).Address = pS.Trim
        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Unchecks every item of a checked list box.
    ''' </summary>
    Public Sub _clbSelectNone(ByRef pCLB As CheckedListBox)
        For i As Integer = 0 To pCLB.Items.Count - 1
            pCLB.SetItemChecked(i, False)
        Next
    End Sub
    ''' <summary>
    ''' Checks the item at the index of a checked list box.
    ''' </summary>
    Public Sub _clbSelectItem(ByRef pCLB As CheckedListBox, ByVal pIdx As Integer)
        pCLB.SetItemChecked(pIdx, True)
    End Sub
    ''' <summary>
    ''' True for non-blank text of letters, digits, dashes and spaces only.
    ''' </summary>
    Public Function isAlphaNumDS(ByVal pS As String) As Boolean
        If pS.Trim = "" Then Return False
        For Each c As Char In pS
            If Not (Char.IsLetterOrDigit(c) Or c = "-"c Or c = " "c) Then Return False
        Next
        Return True
    End Function
    ''' <summary>
    ''' True for non-blank text without control characters.
    ''' </summary>
    Public Function isTextValid(ByVal pS As String) As Boolean
        If pS.Trim = "" Then Return False
        For Each c As Char In pS
            If Char.IsControl(c) Then Return False
        Next
        Return True
    End Function
    ''' <summary>
    ''' Fixed-width font for grids.
    ''' </summary>
    Public Function _fontFixed() As Font
        Return New Font("Courier New", 8.25!, FontStyle.Regular, GraphicsUnit.Point)
    End Function
    ''' <summary>
    ''' Sans serif font for grids.
    ''' </summary>
    Public Function _fontSanSerif() As Font
        Return New Font("Microsoft Sans Serif", 8.25!, FontStyle.Regular, GraphicsUnit.Point)
    End Function

    Public Function nameRand() As String
        Dim _aName() As String = {"Robert Abbott", "James Acevedo", "John Acosta", "Michael Adams B", "David Adkins", _
        "William Aguilar", "Richard Aguirre", "Mary Albert", "Donald Alexander", "Thomas Alford"}
        ' The upper bound is Length - 1, so every index stays inside the array.
        Return _aName(_rand(0, _aName.Length - 1))


    End Function

End Class
