''' <summary>
''' Builds a report from a DataGridView as plain text (tab-separated or space-aligned) or as HTML,
''' and sends it to the clipboard or to a file. Each constructor calls an Init overload, which
''' records in _colShow which grid columns to show and stamps the report time. The text and HTML
''' builders then walk the same grid and skip columns by that array's position. An optional second
''' grid, dgH, is rendered in full between the title block and the main body when it has rows.
''' _txtGet and _htmlGet keep their result in _sTxt and _sHtml, and _fileWrite reuses those when
''' they are not empty, so a later write can save an earlier build.
''' </summary>
Public Class _cReport

    ''' <summary>
    ''' Target folder; the _fileWrite overloads pass this field ByRef, so after a successful check
    ''' it holds a trailing backslash.
    ''' </summary>
    Public _dir As String
    ''' <summary>
    ''' Name of the last file written, set by _fileWrite to the report name plus a timestamp and an
    ''' extension.
    ''' </summary>
    Public _file As String
    Public _name As String
    ''' <summary>
    ''' Last HTML built by _htmlGet; _fileWrite only rebuilds it when it is empty, and in VB Nothing
    ''' also compares equal to "".
    ''' </summary>
    Public _sHtml As String
    ''' <summary>
    ''' Last text built by _txtGet, reused by _fileWrite in the same way as _sHtml.
    ''' </summary>
    Public _sTxt As String
    Public _notes As String
    ''' <summary>
    ''' Custom summary line; when it is not empty it takes the place of the record count in both
    ''' outputs.
    ''' </summary>
    Public _foot As String
    ''' <summary>
    ''' When False the text footer shows neither the total nor _foot, while the HTML footer still
    ''' shows _foot.
    ''' </summary>
    Public _showRecCount As Boolean = True
    Public _time As Date
    ''' <summary>
    ''' One flag per dg column, by position, filled by Init; the builders index it with each
    ''' column's position, so the grid's columns must not be added or reordered after construction.
    ''' </summary>
    Public _colShow(-1) As Boolean
    ''' <summary>
    ''' Optional header grid; it stays Nothing unless the constructor that takes pDgH is used.
    ''' </summary>
    Public dgH As DataGridView
    Public dg As DataGridView
    Private cr As String = vbCrLf

    'pRepName="Dashboard" & pDG is source Datagrid
    Sub New(ByVal pRepName As String)
        ' A new empty grid has no columns, so _colShow stays empty and the record count starts at
        ' 0.
        dg = New DataGridView
        Init(pRepName, dg)
    End Sub

    'pRepName="Dashboard" & pDG is source Datagrid
    Sub New(ByVal pRepName As String, ByVal pDg As DataGridView)
        Init(pRepName, pDg)
    End Sub

    'pRepName="Dashboard" & pDG is source Datagrid except pDgH selected header text
    Sub New(ByVal pRepName As String, ByVal pDg As DataGridView, ByVal pDgH As DataGridView)
        Init(pRepName, pDg, pDgH)
    End Sub

    'pRepName="Dashboard" & pDG is source Datagrid
    Sub New(ByVal pRepName As String, ByVal pShowRecCount As Boolean)
        dg = New DataGridView
        Init(pRepName, dg, pShowRecCount)
    End Sub

    'pRepName="Dashboard" & pDG is source Datagrid
    Sub New(ByVal pRepName As String, ByVal pDg As DataGridView, ByVal pShowRecCount As Boolean)
        Init(pRepName, pDg, pShowRecCount)
    End Sub

    ''' <summary>
    ''' All three Init overloads run this same column scan; they differ only in also taking dgH or
    ''' the record-count flag.
    ''' </summary>
    Private Sub Init(ByVal pRepName As String, ByVal pDg As DataGridView)
        dg = pDg
        For a = 0 To dg.Columns.Count - 1
            ' Grows by one slot per column; with no columns, _colShow keeps its empty shape with
            ' upper bound -1.
            ReDim Preserve _colShow(0 To a)
            ' Columns named "cbx" in any case, and hidden columns, are dropped; the Else branch
            ' can only store True because the column is visible there.
            If dg.Columns(a).Name.ToLower() = "cbx" Or dg.Columns(a).Visible = False Then '!!!
                _colShow(a) = False
            Else
                _colShow(a) = dg.Columns(a).Visible
            End If
        Next
        _name = pRepName
        ' The report time is fixed here, at construction, while file names use the time of
        ' writing.
        _time = Now
        _foot = ""
        _dir = ""
        _file = ""
        _notes = ""
    End Sub

    Private Sub Init(ByVal pRepName As String, ByVal pDg As DataGridView, ByVal pDgH As DataGridView)
        dg = pDg
        For a = 0 To dg.Columns.Count - 1
            ReDim Preserve _colShow(0 To a)
            If dg.Columns(a).Name.ToLower() = "cbx" Or dg.Columns(a).Visible = False Then '!!!
                _colShow(a) = False
            Else
                _colShow(a) = dg.Columns(a).Visible
            End If
        Next
        dgH = pDgH
        _name = pRepName
        _time = Now
        _foot = ""
        _dir = ""
        _file = ""
        _notes = ""
    End Sub

    Private Sub Init(ByVal pRepName As String, ByVal pDg As DataGridView, ByVal pShowRecCount As Boolean)
        dg = pDg
        For a = 0 To dg.Columns.Count - 1
            ReDim Preserve _colShow(0 To a)
            If dg.Columns(a).Name.ToLower() = "cbx" Or dg.Columns(a).Visible = False Then '!!!
                _colShow(a) = False
            Else
                _colShow(a) = dg.Columns(a).Visible
            End If
        Next
        _name = pRepName
        _time = Now
        _foot = ""
        _dir = ""
        _file = ""
        _notes = ""
        _showRecCount = pShowRecCount
    End Sub

    ''' <summary>
    ''' Output kinds used by _clipWrite and _fileWrite; xls means tab text on the clipboard but HTML
    ''' markup in a file.
    ''' </summary>
    Public Enum _typ
        html = 1001
        txt = 1002
        xls = 1003
        fixed = 1004
    End Enum

    ''' <summary>
    ''' Only fixed changes the output; any other value, none included, gives tab-separated text.
    ''' </summary>
    Public Enum _delim
        none = 2000
        tab = 2001
        fixed = 2003
    End Enum

#Region "txt"

    Public Function _txtGet(ByVal pDelim As _cReport._delim) As String
        ' Title lines, the optional header grid, the body and the footer are joined in this order
        ' and kept in _sTxt.
        _sTxt = _txtHead()

        ' When dgH is Nothing, reading RowCount throws and the empty catch skips the section; a
        ' dgH with no rows is skipped by the If.
        Try
            If dgH.RowCount > 0 Then _sTxt &= vbCrLf & _txtHead2(pDelim) & vbCrLf
        Catch ex As Exception
        End Try

        _sTxt &= _txtBody(pDelim)
        _sTxt &= _txtFoot()

        Return _sTxt

    End Function

    Private Function _txtHead() As String
        Dim s As String = ""
        s &= F.fl("REPORT NAME") & ": " & _name & cr
        s &= F.fl("REPORT TIME") & ": " & F.G.dtsDMYHMSA(_time) & cr
        ' Notes are flattened to one line: CRs are dropped and LFs become spaces, so "a" & vbCrLf
        ' & "b" becomes "a b".
        If _notes <> "" Then s &= "      " & F.fl("NOTE") & ": " & _notes.Replace(vbCr, "").Replace(vbLf, " ") & cr
        Return s
    End Function

    ''' <summary>
    ''' Renders every column of dgH, unlike _txtBody, which filters by _colShow: header lines, then
    ''' rows, each cell followed by a tab, optionally realigned into fixed width.
    ''' </summary>
    Private Function _txtHead2(ByVal pDelim As _cReport._delim) As String
        Dim lr As String = vbCrLf 'line return
        Dim cc As Integer = 0 'column count
        Dim rc As Integer = -1 'column
        Dim c As Integer 'first max row count for handling header columns with returns
        Dim ac, ar As Integer
        Dim ci As Integer 'cell index
        Dim value As String = ""
        Dim hdr()() As String = {}  'header columns no returns
        Dim sp As String = vbTab 'tab separator
        Dim colLen(-1) As Integer 'maximum col length
        Try
            'get max length per column
            ReDim colLen(0 To dgH.ColumnCount - 1)
            Dim bWtHdr As Boolean = False
            ' A header block is emitted only if at least one header text is not empty.
            For x As Integer = 0 To dgH.ColumnCount - 1
                If dgH.Columns(x).HeaderText <> "" Then
                    bWtHdr = True
                    Exit For
                End If
            Next

            If bWtHdr = True Then
                'get header columns
                Dim data As String
                ac = -1
                ar = -1
                For Each c1 As DataGridViewColumn In dgH.Columns
                    rc += 1
                    ac += 1
                    ReDim Preserve hdr(0 To ac)
                    cc = rc
                    ar = -1
                    ' Split receives vbCrLf as a Char, its first character, so headers break at CR
                    ' and the Trim removes the LF left at the start of each later piece; c ends as
                    ' the largest number of lines in any header.
                    For Each data In c1.HeaderText.Split(vbCrLf)
                        ar += 1
                        ReDim Preserve hdr(ac)(0 To ar)
                        hdr(ac)(ar) = data.Trim()
                        If c < hdr(ac).Length Then c = hdr(ac).Length
                    Next
                Next

                For ar = 0 To c - 1
                    For ac = 0 To hdr.Length - 1
                        ' Columns with fewer header lines get an empty cell, so later columns stay
                        ' in place; colLen also grows to fit the header text.
                        If hdr(ac).Length - 1 >= ar Then
                            value = hdr(ac)(ar)
                            If value.Length > colLen(ac) Then colLen(ac) = value.Length
                            lr &= value & sp
                        Else
                            lr &= sp
                        End If
                    Next
                    lr &= vbCrLf
                Next
            End If
        Catch ex As Exception
        End Try

        rc = -1
        For Each r As DataGridViewRow In dgH.Rows
            rc = -1
            ci = -1
            For Each c1 As DataGridViewCell In r.Cells
                rc += 1
                ci += 1
                ' A value that cannot be read becomes empty instead of stopping the report.
                Try
                    value = c1.FormattedValue.ToString.Trim
                Catch ex As Exception
                    value = ""
                End Try
                If value.Length > colLen(ci) Then colLen(ci) = value.Length
                lr &= value & sp
            Next
            lr &= vbCrLf
        Next

        ' Fixed layout: split the tab text back into lines and cells, then pad each cell to its
        ' column width plus two spaces.
        If pDelim = _delim.fixed Then
            'fix delimiters
            Dim line() As String = lr.Split(vbCrLf)
            Dim data() As String = {}
            Dim row As String = ""
            For ar = 0 To line.Length - 1
                data = line(ar).Split(sp)
                If ar = c + 1 Then 'add lines + 1 for line return
                    For ac = 0 To colLen.Length - 1
                        row &= "".PadRight(colLen(ac), "-") & "  "
                    Next
                    row &= vbCrLf
                End If
                ' Each line ends with a tab, so the last split piece is empty and skipped: "a" &
                ' vbTab & "b" & vbTab splits into three pieces and only two are written.
                For ac = 0 To data.Length - 2
                    ' Trim also drops the LF left over from splitting on CR alone.
                    data(ac) = data(ac).Trim
                    If (colLen(ac) - data(ac).Length) > 0 Then
                        ' Example: colLen 5 and "abc" add 5 - 3 + 2 = 4 spaces, so every cell in
                        ' that column is 7 wide; a value at full width gets only the two-space
                        ' gap.
                        row &= data(ac) & "".PadRight(colLen(ac) - data(ac).Length + 2, " ")
                    Else
                        row &= data(ac) & "  "
                    End If
                Next
                If ar < line.Length - 1 Then row &= vbCrLf
            Next
            ' A closing dash rule follows the last line.
            For ac = 0 To colLen.Length - 1
                row &= "".PadRight(colLen(ac), "-") & "  "
            Next
            row &= vbCrLf
            lr = row
        End If

        Return lr

    End Function

    ''' <summary>
    ''' Same layout as _txtHead2, but over dg and only for columns flagged in _colShow; hdr and
    ''' colLen are indexed by shown-column position (ac, ci), not by grid index.
    ''' </summary>
    Private Function _txtBody(ByVal pDelim As _cReport._delim) As String
        Dim lr As String = vbCrLf 'line return
        Dim cc As Integer = 0 'column count
        Dim rc As Integer = -1 'column
        Dim c As Integer 'first max row count for handling header columns with returns
        Dim ac, ar As Integer
        Dim ci As Integer 'cell index
        Dim value As String = ""
        Dim hdr()() As String = {}  'header columns no returns
        Dim sp As String = vbTab 'tab separator
        Dim colLen() As Integer = {} 'maximum col length
        Try
            ' Counts the shown columns to size colLen.
            For x As Integer = 0 To dg.ColumnCount - 1
                If _colShow(x) = True Then
                    ac += 1
                    ReDim colLen(0 To ac)
                End If
            Next

            'get header columns
            Dim data As String
            ac = -1
            ar = -1
            For Each c1 As DataGridViewColumn In dg.Columns
                rc += 1
                If _colShow(rc) = True Then
                    ac += 1
                    ReDim Preserve hdr(0 To ac)
                    cc = rc
                    ar = -1
                    For Each data In c1.HeaderText.Split(vbCrLf)
                        ar += 1
                        ReDim Preserve hdr(ac)(0 To ar)
                        hdr(ac)(ar) = data.Trim()
                        If c < hdr(ac).Length Then c = hdr(ac).Length
                    Next
                End If
            Next

            For ar = 0 To c - 1
                For ac = 0 To hdr.Length - 1
                    If hdr(ac).Length - 1 >= ar Then
                        value = hdr(ac)(ar)
                        If value.Length > colLen(ac) Then colLen(ac) = value.Length
                        lr &= value & sp
                    Else
                        lr &= sp
                    End If
                Next
                lr &= vbCrLf
            Next
        Catch ex As Exception
        End Try

        rc = -1
        For Each r As DataGridViewRow In dg.Rows
            rc = -1
            ci = -1
            For Each c1 As DataGridViewCell In r.Cells
                rc += 1
                ' rc follows the grid column and ci the output column, so a hidden column in the
                ' middle shifts later values one place left, matching the header.
                If _colShow(rc) = True Then
                    ci += 1
                    Try
                        value = c1.FormattedValue.ToString.Trim
                    Catch ex As Exception
                        value = ""
                    End Try
                    If value.Length > colLen(ci) Then colLen(ci) = value.Length
                    lr &= value & sp
                End If
            Next
            lr &= vbCrLf
        Next

        If pDelim = _delim.fixed Then
            'fix delimiters
            Dim line() As String = lr.Split(vbCrLf)
            Dim data() As String = {}
            Dim row As String = ""
            For ar = 0 To line.Length - 1
                data = line(ar).Split(sp)
                If ar = c + 1 Then 'add lines + 1 for line return
                    For ac = 0 To colLen.Length - 1
                        row &= "".PadRight(colLen(ac), "-") & "  "
                    Next
                    row &= vbCrLf
                End If
                For ac = 0 To data.Length - 2
                    data(ac) = data(ac).Trim
                    If (colLen(ac) - data(ac).Length) > 0 Then
                        row &= data(ac) & "".PadRight(colLen(ac) - data(ac).Length + 2, " ")
                    Else
                        row &= data(ac) & "  "
                    End If
                Next
                If ar < line.Length - 1 Then row &= vbCrLf
            Next
            For ac = 0 To colLen.Length - 1
                row &= "".PadRight(colLen(ac), "-") & "  "
            Next
            row &= vbCrLf
            lr = row
        End If

        Return lr

    End Function

    ''' <summary>
    ''' The footer starts with a blank line; _foot, when set, is printed instead of the total.
    ''' </summary>
    Private Function _txtFoot() As String
        Dim s As String = cr
        If _showRecCount = True Then
            If _foot <> "" Then
                s &= _foot & cr
            Else
                s &= F.fl("Total") & ": " & dg.Rows.Count.ToString & cr
            End If
        End If
        ' Always ends with the application name, with underscores shown as spaces, and its
        ' version.
        s &= F._appName.Replace("_", " ") & ": " & F._appVer & cr
        Return s
    End Function

#End Region

#Region "copy"

    ''' <summary>
    ''' Returns False only when building the text or setting the clipboard throws; txt and xls both
    ''' copy tab-separated text, fixed copies the aligned layout, and any other value falls through
    ''' to True.
    ''' </summary>
    Public Function _clipWrite(ByVal pTyp As _typ) As Boolean
        Select Case pTyp
            Case _typ.html
                Try
                    Clipboard.SetText(_htmlGet)
                Catch ex As Exception
                    Return False
                End Try

            Case _typ.txt, _typ.xls
                Try
                    Clipboard.SetText(_txtGet(_delim.tab))
                Catch ex As Exception
                    Return False
                End Try

            Case _typ.fixed
                Try
                    Clipboard.SetText(_txtGet(_delim.fixed))
                Catch ex As Exception
                    Return False
                End Try
        End Select
        Return True
    End Function

#End Region

#Region "file"

    ''' <summary>
    ''' Writes to _dir; because the three-argument overload takes its folder and file ByRef, it
    ''' updates _dir and _file directly.
    ''' </summary>
    Public Function _fileWrite(ByVal pTyp As _typ) As Boolean
        Return _fileWrite(_dir, _file, pTyp)
    End Function

    ''' <summary>
    ''' Stores pDir first, so the folder is remembered for later calls.
    ''' </summary>
    Public Function _fileWrite(ByVal pDir As String, ByVal pTyp As _typ) As Boolean
        _dir = pDir
        Return _fileWrite(_dir, _file, pTyp)
    End Function

    ''' <summary>
    ''' Returns False if the folder is missing, if there is no content, or if the write throws; pDir
    ''' and pFile are ByRef, so callers see the normalised folder and the generated name.
    ''' </summary>
    Public Function _fileWrite(ByRef pDir As String, ByRef pFile As String, ByVal pTyp As _typ) As Boolean
        If System.IO.Directory.Exists(pDir) = False Then
            Return False
        Else
            ' A trailing backslash lets pDir & pFile form a full path.
            If Right(pDir, 1) <> "\" Then pDir &= "\"
        End If

        ' Example: _name "Daily Sales" gives "Daily_Sales_" followed by a yyMMdd_HHmmss stamp;
        ' that format has no colons, so the next line only affects colons in _name.
        pFile = _name.Replace(" ", "_") & "_" & Now.ToString("yyMMdd_HHmmss")
        pFile = pFile.Replace(":", "-")

        Select Case pTyp
            Case _typ.html
                ' Reuses a cached _sHtml and only builds one when none exists.
                If _sHtml = "" Then _htmlGet()
                If _sHtml = "" Then Return False
                pFile &= ".html"
                _dir = pDir
                _file = pFile
                Try
                    System.IO.File.WriteAllText(pDir & pFile, _sHtml)
                Catch ex As Exception
                    Return False
                End Try

            Case _typ.txt, _typ.fixed
                ' fixed always rebuilds; txt reuses any cached _sTxt, even one built in fixed
                ' layout.
                If pTyp = _typ.fixed Then _txtGet(_delim.fixed)
                If _sTxt = "" Then _txtGet(_delim.tab)
                If _sTxt = "" Then Return False
                ' Inside this case pTyp is txt or fixed, so the extension is always .txt.
                pFile += IIf(pTyp = _typ.xls, ".xls", ".txt")
                _dir = pDir
                _file = pFile
                Try
                    System.IO.File.WriteAllText(pDir & pFile, _sTxt)
                Catch ex As Exception
                    Return False
                End Try

            ' xls files hold the HTML markup under an .xls extension.
            Case _typ.xls
                If _sHtml = "" Then _htmlGet()
                If _sHtml = "" Then Return False
                pFile &= ".xls"
                _dir = pDir
                _file = pFile
                Try
                    System.IO.File.WriteAllText(pDir & pFile, _sHtml)
                Catch ex As Exception
                    Return False
                End Try

        End Select
        Return True
    End Function

#End Region

#Region "html"

    ''' <summary>
    ''' The title block, the optional dgH table, the body and the footer are joined in this order
    ''' and stored in _sHtml.
    ''' </summary>
    Public Function _htmlGet() As String

        'return script
        _sHtml = _htmlHead()

        Try
            ' Nothing and empty dgH are handled as in _txtGet.
            If dgH.RowCount > 0 Then _sHtml &= _htmlHead2(dgH)
        Catch ex As Exception
        End Try

        _sHtml &= _htmlBody(dg)
        _sHtml &= _htmlFoot()

        Return _sHtml
    End Function

    ''' <summary>
    ''' Starts the document with its title and style classes: the l classes are monospace 8pt text
    ''' in different colours, and lhl and lhb add a grey background for label and value cells.
    ''' </summary>
    Private Function _htmlHead() As String
        Dim lr As String = vbCrLf 'line return
        lr = "<html><head><title>" & _name & "</title><body>" & _
        "<style><!--"
        lr &= ".lg { font-family: Lucida Console; font-size:8pt; color: #006600; white-space:nowrap;  }"
        lr &= ".lr { font-family: Lucida Console; font-size:8pt; color: #FF0000; white-space:nowrap;  }"
        lr &= ".lp { font-family: Lucida Console; font-size:8pt; color: #800080; white-space:nowrap;  }"
        lr &= ".ll { font-family: Lucida Console; font-size:8pt; color: #000080; white-space:nowrap;  }"
        lr &= ".lb { font-family: Lucida Console; font-size:8pt; color: #000000; white-space:nowrap;  }"
        lr &= ".lhb { font-family: Lucida Console; font-size:8pt; color: #000000; background: #F1F1F1; white-space:nowrap;  }"
        lr &= ".lhl { font-family: Lucida Console; font-size:8pt; color: #000080; background: #F1F1F1; white-space:nowrap;  }"
        lr &= "--></style>" & vbCrLf

        ' This outer table stays open until _htmlFoot closes it; the bordered table and the inner
        ' table opened next are closed at the end of this method.
        lr &= "<table width=100% border=0 cellspacing=0 cellpadding=0 bgcolor=#FFFFFF><tr><td>"
        lr &= "<table width=100% border=1 cellspacing=0 cellpadding=0 bgcolor=#FFFFFF><tr><td>" & vbCrLf
        lr &= "<table width=100% border=0 cellspacing=0 cellpadding=1>" & vbCrLf

        lr &= " <tr><td align=right class=lhl>&nbsp;" & F.fl("REPORT NAME") & ":&nbsp;</td><td width=100% class=lhb>" & _name & "</td></tr>" & vbCrLf
        lr &= " <tr><td align=right class=lhl>&nbsp;" & F.fl("REPORT TIME") & ":&nbsp;</td><td width=100% class=lhb>" & F.G.dtsDMYHMSA(_time) & "</td></tr>" & vbCrLf

        If _notes <> "" Then
            ' Notes keep their line breaks, unlike the text header, which flattens them.
            lr &= " <tr><td align=right class=lhl>&nbsp;Notes:&nbsp;</td><td width=100% class=lhb>" & System.Net.WebUtility.HtmlEncode(_notes) & "</td></tr>" & vbCrLf
        End If

        lr &= "</table></td></tr></table>"
        Return lr

    End Function

    Private Function _htmlFoot() As String
        Dim lr As String = vbCrLf
        lr &= "<table width=100% border=1 cellspacing=0 cellpadding=0><tr><td>" & vbCrLf
        lr &= "<table width=100% border=0 cellspacing=0 cellpadding=1>" & vbCrLf

        ' _foot takes priority over the record count, and unlike the text footer it is shown even
        ' when _showRecCount is False.
        If _foot <> "" Then
            lr &= " <tr><td align=right class=lhl>&nbsp;SUMMARY:&nbsp;</td><td class=lhb>" & _foot & "</td></tr>" & vbCrLf
        ElseIf _showRecCount = True Then
            lr &= " <tr><td align=right class=lhl>&nbsp;" & F.fl("RECORD COUNT") & ":&nbsp;</td><td class=lhb>" & dg.Rows.Count.ToString & "</td></tr>" & vbCrLf
        End If
        lr &= " <tr><td align=right class=lhl>&nbsp;" & F._appName.Replace("_", " ") & ":&nbsp;</td><td width=100% class=lhb>" & F._appVer & "</td></tr>" & vbCrLf

        ' The last </td></tr></table> closes the outer table opened in _htmlHead.
        lr &= "</table></td></tr></table></td></tr></table>"
        lr &= "</body></html>"
        Return lr
    End Function

    ''' <summary>
    ''' Renders every column and row of pDg (dgH) as an HTML table: header texts over a rule, then
    ''' the data, then a padding row.
    ''' </summary>
    Private Function _htmlHead2(ByVal pDg As DataGridView) As String

        Dim lr As String = vbCrLf
        Dim rc As Integer = 0 'total row count
        Dim cc As Integer = -1 'column count
        Dim bHdr As Boolean = False
        Dim value As String
        Dim len() As Integer

        lr &= "<table width=100% border=1 cellspacing=0 cellpadding=2 bgcolor=#FFFFFF><tr><td>" & vbCrLf
        lr &= "<table width=100% border=0 cellspacing=0 cellpadding=2>" & vbCrLf
        lr &= " <tr>"

        value = ""
        bHdr = False
        ' bHdr records whether any header spans more than one line.
        For Each c As DataGridViewColumn In pDg.Columns
            cc += 1
            rc = cc
            If c.HeaderText.Contains(vbCr) Then bHdr = True
        Next

        Dim bWtHdr As Boolean = False
        Dim jj As Integer
        For jj = 0 To pDg.ColumnCount - 1
            If pDg.Columns(jj).HeaderText <> "" Then
                bWtHdr = True
                Exit For
            End If
        Next

        If bWtHdr = True Then
            Dim s As String
            cc = -1
            For Each c As DataGridViewColumn In pDg.Columns
                cc += 1
                ' When some header has a line break, single-line headers get a leading blank line
                ' so all header text ends on the same line; HtmlEncode runs before the Replace, so
                ' the inserted <br> tags are not escaped.
                If bHdr = True Then
                    If c.HeaderText.Contains(vbCr) Then
                        s = Replace(System.Net.WebUtility.HtmlEncode(c.HeaderText), vbCr, "<br>")
                    Else
                        s = "&nbsp;<br>" & System.Net.WebUtility.HtmlEncode(c.HeaderText)
                    End If
                Else
                    s = System.Net.WebUtility.HtmlEncode(c.HeaderText) & "&nbsp;"
                End If
                ' Every column but the last is 1% wide, so the last one takes the remaining width.
                If c.Index <> pDg.ColumnCount - 1 Then
                    lr &= "<td class=ll width=1%>" & s & "<hr></td>"
                Else
                    lr &= "<td class=ll width=100%>" & s & "<hr></td>"
                End If
            Next
            lr &= "</tr>" & vbCrLf
        End If

        value = ""
        ReDim len(0 To -1)

        ' One slot per grid column plus one spare; the padding loop stops at Length - 2, so the
        ' spare slot is never read.
        ReDim len(0 To pDg.Columns.Count)

        For Each r As DataGridViewRow In pDg.Rows
            lr &= " <tr>"
            cc = -1
            For Each c1 As DataGridViewCell In r.Cells
                cc += 1

                'cells
                Try
                    value = c1.FormattedValue.ToString.Trim
                Catch ex As Exception
                    value = ""
                End Try

                ' Tracks the longest value per column for the padding row.
                If len(c1.ColumnIndex) < value.Length Then
                    len(c1.ColumnIndex) = value.Length
                End If

                If cc <> pDg.ColumnCount - 1 Then
                    lr &= "<td class=lb>" & System.Net.WebUtility.HtmlEncode(value) & "</td>"
                Else
                    lr &= "<td class=lb width=100%>" & System.Net.WebUtility.HtmlEncode(value) & "</td>"
                End If

            Next

            lr &= "</tr>" & vbCrLf

        Next

        'add one padding row
        lr &= " <tr>"
        ' The padding row of non-breaking spaces keeps each column at least as wide as its longest
        ' value.
        Dim h As String = ""
        cc = -1
        For i1 As Integer = 0 To len.Length - 2
            cc += 1

            'pad spaces instead of alter column width
            h = ""
            ' Emits len+1 spaces. For example, a longest value of 6 characters gives 7 &nbsp;.
            For i2 As Integer = 0 To len(i1)
                h &= "&nbsp;"
            Next
            lr &= "<td class=lb>" & h & "</td>"
        Next
        lr &= " </tr>" & vbCrLf

        lr &= "</table></td></tr></table>"

        Return lr
    End Function

    ''' <summary>
    ''' Like _htmlHead2, but limited to columns flagged in _colShow, and width=100% goes to the last
    ''' shown column.
    ''' </summary>
    Private Function _htmlBody(ByVal pDg As DataGridView) As String
        Dim lr As String = vbCrLf
        Dim cc As Integer = -1 'column count
        Dim bHdr As Boolean = False
        Dim value As String
        Dim len() As Integer
        Dim lastVisCol As Integer = 0
        lr &= "<table width=100% border=1 cellspacing=0 cellpadding=2 bgcolor=#FFFFFF><tr><td>" & vbCrLf
        lr &= "<table width=100% border=0 cellspacing=0 cellpadding=2>" & vbCrLf
        lr &= " <tr>"

        value = ""
        bHdr = False
        cc = -1
        For Each c As DataGridViewColumn In pDg.Columns
            cc += 1
            ' lastVisCol ends as the index of the last shown column; with four columns and the
            ' last one hidden it is 2.
            If _colShow(cc) = True Then
                lastVisCol = cc
                If c.HeaderText.Contains(vbCr) Then bHdr = True
            End If
        Next

        Dim s As String
        cc = -1
        For Each c As DataGridViewColumn In pDg.Columns
            cc += 1
            If _colShow(cc) = True Then
                If bHdr = True Then
                    If c.HeaderText.Contains(vbCr) Then
                        s = Replace(System.Net.WebUtility.HtmlEncode(c.HeaderText), vbCr, "<br>")
                    Else
                        s = "&nbsp;<br>" & System.Net.WebUtility.HtmlEncode(c.HeaderText)
                    End If
                Else
                    s = System.Net.WebUtility.HtmlEncode(c.HeaderText) & "&nbsp;"
                End If
                ' c.Index equals cc here because both follow the grid order.
                If c.Index <> lastVisCol Then
                    lr &= "<td class=ll>" & s & "<hr></td>"
                Else
                    lr &= "<td class=ll width=100%>" & s & "<hr></td>"
                End If
            End If
        Next
        lr &= "</tr>" & vbCrLf

        value = ""
        ReDim len(0 To -1)

        ReDim len(0 To pDg.Columns.Count)

        For Each r As DataGridViewRow In pDg.Rows
            lr &= " <tr>"
            cc = -1
            For Each c1 As DataGridViewCell In r.Cells
                cc += 1

                ' Hidden cells are skipped, but len stays indexed by grid column, so it lines up
                ' with _colShow in the padding loop.
                If _colShow(cc) = True Then

                    'cells
                    Try
                        value = c1.FormattedValue.ToString.Trim
                    Catch ex As Exception
                        value = ""
                    End Try

                    If len(c1.ColumnIndex) < value.Length Then
                        len(c1.ColumnIndex) = value.Length
                    End If

                    lr &= "<td class=lb>" & System.Net.WebUtility.HtmlEncode(value) & "</td>"

                End If

            Next

            lr &= "</tr>" & vbCrLf

        Next

        'add one padding row
        lr &= " <tr>"
        Dim h As String = ""
        cc = -1
        ' i1 and cc move together, so _colShow(cc) filters the same column whose width is in
        ' len(i1); a longest value of 6 characters gives 7 spaces.
        For i1 As Integer = 0 To len.Length - 2
            cc += 1
            If _colShow(cc) = True Then

                'pad spaces instead of alter column width
                h = ""
                For i2 As Integer = 0 To len(i1)
                    h &= "&nbsp;"
                Next
                lr &= "<td class=lb>" & h & "</td>"

            End If
        Next
        lr &= " </tr>" & vbCrLf

        lr &= "</table></td></tr></table>"

        Return lr
    End Function

    ''' <summary>
    ''' Builds a sample grid and renders its HTML through a second report; the result is stored in
    ''' this instance's _sHtml, which a later _fileWrite would reuse.
    ''' </summary>
    Private Sub _testHTML(ByVal pDir As String, ByVal pFileName As String)
        Dim dgTest As DataGridView

        'add test values to datagrid
        dgTest = New DataGridView
        dgTest.ColumnCount = 8
        For a As Integer = 0 To dgTest.Columns.Count - 1
            dgTest.Columns(a).HeaderText = a.ToString()
        Next
        ' Seven rows, where the cell at column c of row r holds c times 10^(r-1) when c >= r and
        ' is empty otherwise; for row 3, column 5, "1".PadRight(3, "0") gives "100", so the cell
        ' holds 500.
        For r As Integer = 1 To 7
            dgTest.Rows.Add()
            For c As Integer = 0 To dgTest.Columns.Count - 1

                If c >= r Then
                    dgTest.Item(c, r - 1).Value = (c * CInt("1".PadRight(r, "0"))).ToString()
                Else
                    dgTest.Item(c, r - 1).Value = ""
                End If
            Next
        Next

        'save html
        Dim r1 As _cReport
        ' A separate report over the test grid; its footer text takes the place of the record
        ' count.
        r1 = New _cReport("HTML Test Report", dgTest)
        r1._foot = "Footer Text"
        _sHtml = r1._htmlGet

        Dim f1 As _cFile = New _cFile(pDir, pFileName)
        f1.fileWrite(_sHtml, False)

    End Sub

#End Region

End Class
