Option Strict Off
Imports System.IO
''' <summary>
''' Builds a report from the shown columns and rows of one DataGridView. _sTxt and _sHtml keep the
''' last built output, and _fileWrite reuses it.
''' </summary>
Public Class _cReport
    ''' <summary>
    ''' xls writes the same tab-separated text as txt, only under an .xls extension.
    ''' </summary>
    Enum _typ As Integer
        html = 1001
        txt = 1002
        xls = 1003
        fixed = 1004
    End Enum
    ''' <summary>
    ''' Only fixed changes _txtBody; every other value gives tab-separated output.
    ''' </summary>
    Enum _delim As Integer
        none = 2000
        tab = 2001
        fixed = 2003
    End Enum
    Public _dir As String
    Public _file As String
    Public _name As String
    Public _sHtml As String
    Public _sTxt As String
    Public _notes As String
    Public _foot As String
    Public _showRecCount As Boolean = True
    Public _time As DateTime
    ''' <summary>
    ''' One flag per grid column position, filled once at construction. Every loop indexes it by
    ''' column position, so columns must not be added to dg afterwards.
    ''' </summary>
    Public _colShow As Boolean() = {}
    Public dg As DataGridView
    Private cr As String = vbCrLf
    '===========================================================================
    Sub New(ByVal pRepName As String)
        ' A grid created here has no columns, so its reports hold only the header and footer
        ' lines.
        dg = New DataGridView
        init(pRepName, dg)
    End Sub
    Sub New(ByVal pRepName As String, ByVal pDg As DataGridView)
        init(pRepName, pDg)
    End Sub
    Sub New(ByVal pRepName As String, ByVal pShowRecCount As Boolean)
        dg = New DataGridView
        init(pRepName, dg, pShowRecCount)
    End Sub
    Sub New(ByVal pRepName As String, ByVal pDg As DataGridView, ByVal pShowRecCount As Boolean)
        init(pRepName, pDg, pShowRecCount)
    End Sub
    Private Sub init(ByVal pRepName As String, ByVal pDg As DataGridView)
        dg = pDg
        Dim x As Integer
        For x = 0 To dg.Columns.Count - 1
            ReDim Preserve _colShow(x)
            ' A column named "cbx" in any case is left out even when visible. Or evaluates both
            ' sides.
            If dg.Columns(x).Name.ToLower = "cbx" Or dg.Columns(x).Visible = False Then
                _colShow(x) = False
            Else
                _colShow(x) = dg.Columns(x).Visible
            End If
        Next
        _name = pRepName
        ' Fixed at construction, so every later output shows this time rather than the time it was
        ' built.
        _time = Now()
        _foot = ""
        _dir = ""
        _file = ""
        _notes = ""
    End Sub
    Private Sub init(ByVal pRepName As String, ByVal pDg As DataGridView, ByVal pShowRecCount As Boolean)
        dg = pDg
        Dim x As Integer
        For x = 0 To dg.Columns.Count - 1
            ReDim Preserve _colShow(x)
            If dg.Columns(x).Name.ToLower = "cbx" Or dg.Columns(x).Visible = False Then
                _colShow(x) = False
            Else
                _colShow(x) = dg.Columns(x).Visible
            End If
        Next
        _name = pRepName
        _time = Now()
        _foot = ""
        _dir = ""
        _file = ""
        _notes = ""
        _showRecCount = pShowRecCount
    End Sub
    '===========================================================================
    Public Function _txtGet(ByVal pDelim As _delim) As String
        _sTxt = _txtHead()
        _sTxt &= _txtBody(pDelim)
        _sTxt &= _txtFoot()
        Return _sTxt
    End Function
    '-----------------------------------------------------------------------------------------------------
    Private Function _txtHead() As String
        Dim v As String = ""
        v &= "REPORT NAME: " & _name & cr
        v &= "REPORT TIME: " & FM.G.dtFormatVerboseWithSeconds(_time) & cr
        ' CR is dropped and LF becomes a space, so a CRLF in the notes turns into one space and
        ' the notes stay on one line.
        If _notes <> "" Then v &= "      NOTES: " & _notes.Replace(vbCr, "").Replace(vbLf, " ") & cr
        Return v
    End Function
    Private Function _txtBody(ByVal pDelim As _delim) As String
        '----------------------------------------------------------------------begin variables
        Dim currentColumn As Integer
        Dim i_cell As Integer
        Dim myArray()() As String
        Dim maxHeaderLines As Integer
        Dim myMaxColNum As Integer
        Dim shownCol As Integer
        Dim headerLine As Integer
        Dim myColLen() As Integer
        Dim myDelim As Boolean
        Dim myLine As String
        Dim v As String = cr
        i_cell = 0
        currentColumn = -1
        myLine = ""
        myDelim = False
        myArray = {}
        Dim tabDelim As String = vbTab
        myColLen = {}
        '----------------------------------------------------------------------end variables
        'FORM BODY
        Dim j As String = ""
        'DETERMINE MAX NUMBER OF COLUMNS
        Try
            ' Any failure while building the header is swallowed; header lines already added stay
            ' and the body still follows.
            Dim col As Integer
            For col = 0 To dg.ColumnCount - 1
                If _colShow(col) Then
                    myMaxColNum += 1
                    ' ReDim takes an upper bound, so with 3 shown columns myColLen gets 4 zeroed
                    ' slots.
                    ReDim myColLen(myMaxColNum)
                End If
            Next
            ' Reset so it counts shown columns from 0 again, as the index into myArray and
            ' myColLen.
            myMaxColNum = -1
            'DETERMINE MAX NUMBER OF ROWS
            headerLine = -1
            Dim dgc As DataGridViewColumn
            For Each dgc In dg.Columns
                currentColumn += 1
                If _colShow(currentColumn) Then
                    myMaxColNum += 1
                    ReDim Preserve myArray(myMaxColNum)
                    i_cell = currentColumn
                    headerLine = -1
                    ' Only CR splits here; the LF of a CRLF break stays at the start of the next
                    ' piece and Trim removes it.
                    For Each myColHead As String In dgc.HeaderText.Split(vbCr)
                        headerLine += 1
                        ReDim Preserve myArray(myMaxColNum)(headerLine)
                        myArray(myMaxColNum)(headerLine) = myColHead.Trim
                        If maxHeaderLines < myArray(myMaxColNum).Length Then maxHeaderLines = myArray(myMaxColNum).Length
                    Next
                End If
            Next
            ' One output line per header line, and a column with fewer lines gets empty cells
            ' below. Headers "Qty" CR "Sold" and "Name" give "Qty<tab>Name<tab>" and then
            ' "Sold<tab><tab>".
            For headerLine = 0 To maxHeaderLines - 1
                For shownCol = 0 To myArray.Length - 1
                    If myArray(shownCol).Length - 1 >= headerLine Then
                        j = myArray(shownCol)(headerLine)
                        ' myColLen keeps the widest header line per shown column, and the body
                        ' widens it further.
                        If j.Length > myColLen(shownCol) Then myColLen(shownCol) = j.Length
                        v &= j & tabDelim
                    Else
                        v &= tabDelim
                    End If
                Next
                v &= cr
            Next
        Catch ex As Exception
        End Try
        '----------------------------------------------------------------------BODY
        currentColumn = -1
        For Each dgr As DataGridViewRow In dg.Rows
            currentColumn = -1
            ' i_cell counts only shown cells, so it indexes myColLen in the same order the header
            ' filled it.
            i_cell = -1
            For Each dgc As DataGridViewCell In dgr.Cells
                currentColumn += 1
                If _colShow(currentColumn) Then
                    i_cell += 1
                    ' A cell whose formatting throws is written as empty instead of ending the
                    ' report.
                    Try
                        j = dgc.FormattedValue.ToString.Trim
                    Catch ex As Exception
                        j = ""
                    End Try
                    If j.Length > myColLen(i_cell) Then myColLen(i_cell) = j.Length
                    v &= j & tabDelim
                End If
            Next
            v &= cr
        Next
        '----------------------------------------------------------------------fixed/delim
        If pDelim = _delim.fixed Then
            ' String.Split takes chars, so with Option Strict Off the CrLf string becomes its
            ' first char and this splits on CR only. Every piece after the first keeps a leading
            ' LF, which the Trim below strips from the first cell.
            Dim vallrow() As String = v.Split(cr)
            Dim vallcol() As String = {}
            Dim valline As String = ""
            Dim i_l, i_c As Integer
            For i_l = 0 To vallrow.Length - 1
                vallcol = vallrow(i_l).Split(tabDelim)
                ' Piece 0 is the empty text before v's leading line break, and pieces 1 to
                ' maxHeaderLines are header lines, so the dash rule lands before the first data row.
                ' With 2 header lines it goes before piece 3.
                If i_l = maxHeaderLines + 1 Then
                    For i_c = 0 To myColLen.Length - 1
                        valline &= "".PadRight(myColLen(i_c), "-"c) & "  "
                    Next
                    valline &= cr
                End If
                ' Every line ends in a tab, so the last split piece is the empty remainder and is
                ' skipped.
                For i_c = 0 To vallcol.Length - 2
                    vallcol(i_c) = vallcol(i_c).Trim
                    ' Each cell is padded to its column width plus two spaces. Width 5 and "abc"
                    ' give "abc" and four spaces, and a full-width value gets just the two.
                    If myColLen(i_c) - vallcol(i_c).Length > 0 Then
                        valline &= vallcol(i_c) & "".PadRight(myColLen(i_c) - vallcol(i_c).Length + 2, " "c)
                    Else
                        valline &= vallcol(i_c) & "  "
                    End If
                Next
                ' CrLf goes between lines only; the last piece is the empty text after the final
                ' break.
                If i_l < vallrow.Length - 1 Then valline &= cr
            Next
            ' Closing rule after the last data row, with the same widths as the rule under the
            ' header.
            For i_c = 0 To myColLen.Length - 1
                valline &= "".PadRight(myColLen(i_c), "-"c) & "  "
            Next
            valline &= cr
            v = valline
        End If
        Return v
    End Function
    Private Function _txtFoot() As String
        Dim myFoot As String = cr
        ' A custom _foot replaces the record count here only while _showRecCount is True; the HTML
        ' footer shows _foot regardless.
        If _showRecCount Then
            If _foot <> "" Then
                myFoot &= _foot & cr
            Else
                myFoot &= "RECORD COUNT: " & dg.Rows.Count.ToString & cr
            End If
        End If
        Return myFoot & FM._appName & ": " & FM._appVer & cr
    End Function
    '-----------------------------------------------------------------------------------------------------
    Public Function _clipWrite(ByVal pTyp As _typ) As Boolean
        ' Returns False only when building the text or setting the clipboard throws; Clipboard
        ' also throws when not called from an STA thread.
        Select Case pTyp
            Case _cReport._typ.html
                Try
                    System.Windows.Forms.Clipboard.SetText(_htmlGet)
                Catch ex As Exception
                    Return False
                End Try
            Case _cReport._typ.txt, _cReport._typ.xls
                Try
                    System.Windows.Forms.Clipboard.SetText(_txtGet(_delim.tab))
                Catch ex As Exception
                    Return False
                End Try
            Case _cReport._typ.fixed
                Try
                    System.Windows.Forms.Clipboard.SetText(_txtGet(_delim.fixed))
                Catch ex As Exception
                    Return False
                End Try
        End Select
        Return True
    End Function
    '-----------------------------------------------------------------------------------------------------
    Public Function _fileWrite(ByVal pTyp As _typ) As Boolean
        ' The fields are passed ByRef, so the backslash added to the folder and the generated file
        ' name are stored back into _dir and _file.
        Return _fileWrite(_dir, _file, pTyp)
    End Function
    Public Function _fileWrite(ByVal pDir As String, ByVal pTyp As _typ) As Boolean
        _dir = pDir
        Return _fileWrite(_dir, _file, pTyp)
    End Function
    Public Function _fileWrite(ByRef pDir As String, ByRef pFile As String, ByVal pTyp As _typ) As Boolean
        ' An empty or missing folder gives False with nothing written.
        If Directory.Exists(pDir) = False Then Return False
        If Right(pDir, 1) <> "\" Then pDir &= "\"
        ' Any incoming name is replaced. "Daily Sales" at 14:05:09 becomes Daily_Sales_ plus the
        ' yyMMdd date and _140509. File.WriteAllText replaces a file of the same name, so two
        ' writes in one second keep only the last.
        pFile = _name.Replace(" ", "_") & "_" & Now.ToString("yyMMdd_HHmmss")
        Select Case pTyp
            Case _cReport._typ.html
                ' Output built earlier is written as is, so grid changes since then need a new
                ' _htmlGet call first.
                If _sHtml = "" Then _htmlGet()
                If _sHtml = "" Then Return False
                pFile &= ".html"
                Try
                    File.WriteAllText(pDir & pFile, _sHtml)
                Catch ex As Exception
                    Return False
                End Try
            Case _cReport._typ.txt
                ' _sTxt holds whichever text _txtGet built last, so an earlier fixed-width build
                ' is written here unchanged.
                If _sTxt = "" Then _txtGet(_delim.tab)
                If _sTxt = "" Then Return False
                pFile &= ".txt"
                Try
                    File.WriteAllText(pDir & pFile, _sTxt)
                Catch ex As Exception
                    Return False
                End Try
            Case _cReport._typ.xls
                If _sTxt = "" Then _txtGet(_delim.tab)
                If _sTxt = "" Then Return False
                pFile &= ".xls"
                Try
                    File.WriteAllText(pDir & pFile, _sTxt)
                Catch ex As Exception
                    Return False
                End Try
        End Select
        Return True
    End Function
    '-----------------------------------------------------------------------------------------------------
    Public Function _htmlGet() As String
        _sHtml = _htmlHead()
        _sHtml &= _htmlBody()
        _sHtml &= _htmlFoot()
        Return _sHtml
    End Function
    '-----------------------------------------------------------------------------------------------------
    Private Function _htmlHead() As String
        '----------------------------------------------------------------------begin variables
        Dim v As String = cr
        '----------------------------------------------------------------------end variables
        v = "<html><head><" & "title>" & _name & "</title" & ">" & "<body><" & "style><" & "!--"
        v &= ".lg { font-family: Lucida Console; font-size:8pt; color: #006600; white-space:nowrap;  }"
        v &= ".lr { font-family: Lucida Console; font-size:8pt; color: #FF0000; white-space:nowrap;  }"
        v &= ".lp { font-family: Lucida Console; font-size:8pt; color: #800080; white-space:nowrap;  }"
        v &= ".ll { font-family: Lucida Console; font-size:8pt; color: #000080; white-space:nowrap;  }"
        v &= ".lb { font-family: Lucida Console; font-size:8pt; color: #000000; white-space:nowrap;  }"
        v &= ".lhb { font-family: Lucida Console; font-size:8pt; color: #000000; background: #F1F1F1; white-space:nowrap;  }"
        v &= ".lhl { font-family: Lucida Console; font-size:8pt; color: #000080; background: #F1F1F1; white-space:nowrap;  }"
        v &= "--></style>" & cr
        v &= "<table width=100% border=0 cellspacing=0 cellpadding=0 bgcolor=#FFFFFF><tr><td>"
        v &= "<table width=100% border=1 cellspacing=0 cellpadding=0 bgcolor=#FFFFFF><tr><td>" & cr
        v &= "<table width=100% border=0 cellspacing=0 cellpadding=1>" & cr
        v &= " <tr><td align=right class=lhl>&nbsp;REPORT NAME:&nbsp;</td><td width=100% class=lhb>" & _name & "</td></tr>" & cr
        v &= " <tr><td align=right class=lhl>&nbsp;REPORT TIME:&nbsp;</td><td width=100% class=lhb>" & FM.G.dtFormatVerboseWithSeconds(_time) & "</td></tr>" & cr
        If _notes <> "" Then _
        v &= " <tr><td align=right class=lhl>&nbsp;Notes:&nbsp;</td><td width=100% class=lhb>" & System.Net.WebUtility.HtmlEncode(_notes) & "</td></tr>" & cr
        Return v & "</table></td></tr></table>"
    End Function
    '-----------------------------------------------------------------------------------------------------
    Private Function _htmlFoot() As String
        '----------------------------------------------------------------------begin variables
        Dim v As String = cr
        '----------------------------------------------------------------------end variables
        v &= "<table width=100% border=1 cellspacing=0 cellpadding=0><tr><td>" & cr
        v &= "<table width=100% border=0 cellspacing=0 cellpadding=1>" & cr
        If _foot <> "" Then
            v &= " <tr><td align=right class=lhl>&nbsp;SUMMARY:&nbsp;</td><td class=lhb>" & _foot & "</td></tr>" & cr
        Else
            If _showRecCount Then
                v &= " <tr><td align=right class=lhl>&nbsp;RECORD COUNT:&nbsp;</td><td class=lhb>" & dg.Rows.Count.ToString & "</td></tr>" & cr
            End If
        End If
        v &= " <tr><td align=right class=lhl>&nbsp;" & FM._appName & ":&nbsp;</td><td width=100% class=lhb>" & FM._appVer & "</td></tr>" & cr
        v &= "</table></td></tr></table></td></tr></table>"
        Return v & "</body></html>"
    End Function
    Private Function _htmlBody() As String
        '----------------------------------------------------------------------begin variables
        Dim currentColumn As Integer
        Dim rightSideCol As Integer
        Dim columnMaxLen() As Integer
        Dim anyMultiLineHeader As Boolean
        Dim myColumn As String
        Dim v As String = cr
        '----------------------------------------------------------------------end variables
        'TABLE
        rightSideCol = 0
        currentColumn = -1
        'HEADER
        v &= "<table width=100% border=1 cellspacing=0 cellpadding=2 bgcolor=#FFFFFF><tr><td>" & cr
        v &= "<table width=100% border=0 cellspacing=0 cellpadding=2>" & cr
        v &= " <tr>"
        myColumn = ""
        anyMultiLineHeader = False
        For Each dc As DataGridViewColumn In dg.Columns
            currentColumn += 1
            If _colShow(currentColumn) Then
                ' The last shown column gets width 100% below, so it takes the spare table width
                ' and the others shrink to their content.
                rightSideCol = currentColumn
                If dc.HeaderText.Contains(vbCr) Then anyMultiLineHeader = True
            End If
        Next
        currentColumn = -1
        For Each dc As DataGridViewColumn In dg.Columns
            currentColumn += 1
            If _colShow(currentColumn) Then
                ' When any shown header has a line break, single-line headers get a blank first
                ' line so they end on the same row as two-line headers.
                If anyMultiLineHeader Then
                    If dc.HeaderText.Contains(vbCr) Then
                        myColumn = Replace(System.Net.WebUtility.HtmlEncode(dc.HeaderText), vbCr, "<br>")
                    Else
                        myColumn = "&nbsp;<br>" & System.Net.WebUtility.HtmlEncode(dc.HeaderText)
                    End If
                Else
                    myColumn = System.Net.WebUtility.HtmlEncode(dc.HeaderText) & "&nbsp;"
                End If
                ' Columns enumerate in Index order, so Index matches the position counted into
                ' rightSideCol.
                If dc.Index <> rightSideCol Then
                    v &= "<td class=ll>" & myColumn & "<hr></td>"
                Else
                    v &= "<td class=ll width=100%>" & myColumn & "<hr></td>"
                End If
            End If
        Next
        v &= "</tr>" & cr
        'BODY ROWS/CELLS
        Dim j As String
        Dim cellValue As String = ""
        ReDim columnMaxLen(-1)
        ' One slot per column index plus one; each holds the longest trimmed value seen in that
        ' column.
        ReDim columnMaxLen(dg.Columns.Count)
        For Each dgr As DataGridViewRow In dg.Rows
            v &= " <tr>"
            currentColumn = -1
            For Each dgc As DataGridViewCell In dgr.Cells
                currentColumn += 1
                If _colShow(currentColumn) Then
                    Try
                        cellValue = dgc.FormattedValue.ToString.Trim
                    Catch ex As Exception
                        cellValue = ""
                    End Try
                    If columnMaxLen(dgc.ColumnIndex) < cellValue.Length Then columnMaxLen(dgc.ColumnIndex) = cellValue.Length
                    v &= "<td class=lb>" & System.Net.WebUtility.HtmlEncode(cellValue) & "</td>"
                End If
            Next
            v &= "</tr>" & cr
        Next
        'rule bottom
        v &= " <tr>"
        j = ""
        currentColumn = -1
        Dim x, z As Integer
        ' Stops at Columns.Count - 1, so x runs over every column and always equals currentColumn.
        For x = 0 To columnMaxLen.Length - 2
            currentColumn += 1
            If _colShow(currentColumn) Then
                j = ""
                ' Runs from 0 to the width inclusive, so a longest value of 4 characters gives 5
                ' non-breaking spaces. This spacer row keeps each nowrap monospaced column at
                ' least that wide.
                For z = 0 To columnMaxLen(x)
                    j &= "&nbsp;"
                Next
                v &= "<td class=lb>" & j & "</td>"
            End If
        Next x
        Return v & " </tr>" & cr & "</table></td></tr></table>"
    End Function
    ''' <summary>
    ''' Builds an 8-column, 7-row sample where row l holds c times 10^(l-1) in columns c &gt;= l and
    ''' blanks elsewhere, giving a staircase of widths. Row 3, column 5 holds 500.
    ''' </summary>
    Private Sub _testHTML(ByVal pDir As String, ByVal pFileName As String)
        Dim myDg As New DataGridView
        myDg.ColumnCount = 8
        Dim c, l As Integer
        For c = 0 To myDg.Columns.Count - 1
            myDg.Columns(c).HeaderText = c.ToString
        Next
        For l = 1 To 7
            myDg.Rows.Add()
            For c = 0 To myDg.Columns.Count - 1
                If c >= l Then
                    ' "1" padded with zeros to length l gives 1, 10, 100 and so on.
                    myDg(c, l - 1).Value = (c * CInt("1".PadRight(l, "0"c))).ToString
                Else
                    myDg(c, l - 1).Value = ""
                End If
            Next
        Next
        Dim rpt As New _cReport("HTML Test Report", myDg)
        rpt._foot = "Footer Text"
        _sHtml = rpt._htmlGet
        Dim f As New _cFile(pDir, pFileName)
        f.fileWrite(_sHtml, False)
    End Sub
End Class
