' Styles WinForms DataGridView controls from caret-separated column-name and title strings, and
' sorts their rows by up to four cell indexes. formatGrid and formatCheckBox take a default font
' from the _cGLOBAL instance and pass it to their WithFont variants. The checkbox variant first
' runs the full grid formatting, which clears and rebuilds every column, and then inserts a
' selection column in front. sort hands a RowComparer to the grid, so the indexes it receives
' count that inserted column when it is present. _cDG_cbx is a separate holder that pairs a column
' name and value with a selection flag.
Imports System.Windows.Forms

Public Class _cDG
    ''' <summary>
    ''' Supplies the default fonts that formatGrid and formatCheckBox pass on.
    ''' </summary>
    Private g As New _cGLOBAL
    Public colorBack As Color = Color.GhostWhite
    Public colorCbx As Color = Color.FromArgb(242, 240, 243)

    ''' <summary>
    ''' pCols lists cell indexes separated by comma, colon or tab, as RowComparer parses them. Any
    ''' exception raised during sorting is caught here, so the caller gets no error back.
    ''' </summary>
    Sub sort(ByRef pDg As DataGridView, pCols As String, ByVal pOrder As System.ComponentModel.ListSortDirection)
        Try
            pDg.Sort(New RowComparer(pCols, pOrder))
        Catch e As Exception
            Dim dt As DataTable = TryCast(pDg.DataSource, DataTable)
            Dim eMsg As String = e.Message
        End Try

    End Sub


    Sub formatGrid(ByRef dg As DataGridView, colNames As String, colTitles As String)
        formatGridWithFont(dg, colNames, colTitles, g._fontFixed)
    End Sub

    Sub formatGridWithFont(ByRef dg As DataGridView, colNames As String, colTitles As String, pFont As Font)
        Dim colTitleParts() As String
        Dim columnStyle As DataGridViewCellStyle
        Dim colHeaderStyle As DataGridViewCellStyle
        Dim colNameParts() As String
        Dim maxHeight As Integer
        Dim colParts() As String
        Dim j As Integer
        Dim colTitle As String
        Try
            dg.BorderStyle = BorderStyle.None
            dg.AllowUserToAddRows = False
            dg.AllowUserToDeleteRows = False
            dg.AllowUserToOrderColumns = False
            dg.AllowUserToResizeRows = False
            dg.AllowUserToResizeColumns = True
            dg.BackColor = Color.WhiteSmoke
            dg.GridColor = Color.FromArgb(212, 202, 202)
            ' avoid white background
            dg.BackgroundColor = Color.WhiteSmoke

            ' format header
            colHeaderStyle = New DataGridViewCellStyle
            colHeaderStyle.BackColor = Color.FromArgb(206, 210, 218)
            colHeaderStyle.ForeColor = Color.Navy
            colHeaderStyle.Font = New Font("Arial", 8, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
            colHeaderStyle.WrapMode = DataGridViewTriState.True
            dg.ColumnHeadersDefaultCellStyle = colHeaderStyle
            dg.ColumnHeadersBorderStyle = DataGridViewHeaderBorderStyle.None

            dg.RowHeadersVisible = False

            ' format data rows
            columnStyle = New DataGridViewCellStyle
            columnStyle.BackColor = Color.White
            columnStyle.ForeColor = Color.Black
            dg.AlternatingRowsDefaultCellStyle.BackColor = Color.GhostWhite
            columnStyle.Font = pFont
            dg.RowsDefaultCellStyle = columnStyle

            dg.RowTemplate.Height = 17

            ' Columns are rebuilt from scratch, so earlier columns, including a checkbox column,
            ' are removed. ColumnCount then creates one text column for each caret-separated name.
            dg.Columns.Clear()
            colNameParts = colNames.Split("^")
            colTitleParts = colTitles.Split("^")
            colParts = Nothing
            maxHeight = 0
            dg.ColumnCount = colNameParts.Length
            For Each co As DataGridViewColumn In dg.Columns
                colTitle = ""
                co.Visible = True
                co.AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
                co.ReadOnly = True
                co.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                ' When the counts differ, the header shows the raw name and the column Name is
                ' left unassigned. Otherwise the title's pipe-separated parts become separate
                ' header lines.
                If colTitleParts.Length <> colNameParts.Length Then
                    F.mb("Col titles / names mismatch", MsgBoxStyle.OkOnly, "Error")
                    co.HeaderText = colNameParts(co.Index)
                Else
                    ' For example, the title "Unit|Price" gives the header "Unit" CrLf "Price" and
                    ' counts two lines toward maxHeight.
                    colParts = colTitleParts(co.Index).Split("|")
                    co.Name = colNameParts(co.Index).ToLower
                    For j = 0 To colParts.Length - 1
                        If j < colParts.Length - 1 Then
                            colTitle = colTitle & colParts(j) & vbCrLf
                        Else
                            colTitle = colTitle & colParts(j)
                        End If
                    Next
                    co.HeaderText = colTitle
                    If maxHeight < colParts.Length Then maxHeight = colParts.Length
                End If
            Next
            ' The header is 17 pixels high for each line of the tallest title, matching the row
            ' height. With titles "A|B^C" that is 2 * 17 = 34.
            dg.ColumnHeadersHeight = maxHeight * 17

            ' Only the last column stretches to fill the remaining width; the others size to their
            ' content.
            dg.Columns(colNameParts.Length - 1).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill

            ' avoid white background
            dg.BackgroundColor = Color.FromArgb(206, 210, 218)

            dg.ScrollBars = ScrollBars.Both
            dg.BorderStyle = BorderStyle.None
        Catch e As Exception
            If F._appDebug Then
                Dim emsg As String = e.Message
            End If
        End Try
    End Sub

    Sub formatCheckBox(ByRef dg As DataGridView, colNames As String, colTitles As String)
        formatCheckBoxwithFont(dg, colNames, colTitles, g._fontSanSerif)
    End Sub

    Sub formatCheckBoxwithFont(ByRef dg As DataGridView, colNames As String, colTitles As String, pFont As Font)
        formatGridWithFont(dg, colNames, colTitles, pFont)

        Dim checkBoxColumn As New DataGridViewCheckBoxColumn()
        Dim padding As New Padding(2, 0, 0, 0)

        With checkBoxColumn
            .CellTemplate = New DataGridViewCheckBoxCell
            .HeaderText = " "
            .Name = "CBX"
            .AutoSizeMode = DataGridViewAutoSizeColumnMode.None
            .DefaultCellStyle.BackColor = colorCbx
            .DefaultCellStyle.ForeColor = Color.Navy
            .DefaultCellStyle.SelectionBackColor = Color.Gainsboro
            .DefaultCellStyle.SelectionForeColor = Color.Navy
            .SortMode = DataGridViewColumnSortMode.Automatic
            ' The width is fixed because AutoSizeMode is None for this column.
            .Width = 33
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DefaultCellStyle.Padding = padding
            .TrueValue = True
            .FalseValue = False
            .FlatStyle = FlatStyle.Standard
            .ReadOnly = True
        End With

        ' Inserting at index 0 shifts every text column one place to the right, so cell indexes
        ' used for sorting or for reading values must add one.
        dg.Columns.Insert(0, checkBoxColumn)

    End Sub

End Class

''' <summary>
''' Compares two DataGridViewRow objects by the string values of up to four cells. Each later cell
''' is consulted only when the earlier ones tie.
''' </summary>
Public Class RowComparer : Implements IComparer
    Dim sortOrderModifier As Integer = 1
    ''' <summary>
    ''' Cell indexes to compare, in priority order; -1 marks an unused slot.
    ''' </summary>
    Dim cc() As Integer = {-1, -1, -1, -1}

    Sub New(pCols As String, ByVal pOrder As System.ComponentModel.ListSortDirection)
        Dim colParts() As String = Nothing
        If pCols.Contains(",") Then
            colParts = pCols.Split(",")
        ElseIf pCols.Contains(":") Then
            colParts = pCols.Split(":")
        ElseIf pCols.Contains(vbTab) Then
            colParts = pCols.Split(vbTab)
        Else
            ReDim colParts(0)
            colParts(0) = pCols
        End If

        ' Each part is converted to an Integer in turn. The first missing or non-numeric part
        ' throws, the exception is swallowed, and that slot and all later ones stay -1. For
        ' example, "2:0" gives {2, 0, -1, -1} and "3" gives {3, -1, -1, -1}.
        Try
            cc(0) = CInt(colParts(0))
            cc(1) = colParts(1)
            cc(2) = colParts(2)
            cc(3) = colParts(3)
        Catch ex As Exception

        End Try

        ' Multiplying the result by -1 reverses the order for a descending sort.
        If pOrder = System.ComponentModel.ListSortDirection.Descending Then
            sortOrderModifier = -1
        End If
    End Sub

    ' pCols are columns to sort in format: col,col or col:col or col<tab>col
    Public Function Compare(ByVal px As Object, ByVal py As Object) As Integer Implements System.Collections.IComparer.Compare
        Dim rx As DataGridViewRow = CType(px, DataGridViewRow)
        Dim ry As DataGridViewRow = CType(py, DataGridViewRow)

        ' Slots beyond the first row's cell count are cleared. Because cc is a field, a cleared
        ' slot stays -1 for every later comparison made with this comparer.
        If rx.Cells.Count < 2 Then cc(1) = -1
        If rx.Cells.Count < 3 Then cc(2) = -1
        If rx.Cells.Count < 4 Then cc(3) = -1
        Dim nResult As Integer = 0
        ' Values are ordered as strings with String.Compare, so numbers compare as text: "10"
        ' sorts before "9".
        nResult = String.Compare(rx.Cells(cc(0)).Value.ToString, ry.Cells(cc(0)).Value.ToString)
        If nResult = 0 And cc(1) > -1 Then
            nResult = String.Compare(rx.Cells(cc(1)).Value.ToString, ry.Cells(cc(1)).Value.ToString)
        End If
        If nResult = 0 And cc(2) > -1 Then nResult = String.Compare(rx.Cells(cc(2)).Value.ToString, ry.Cells(cc(2)).Value.ToString)
        If nResult = 0 And cc(3) > -1 Then nResult = String.Compare(rx.Cells(cc(3)).Value.ToString, ry.Cells(cc(3)).Value.ToString)
        Compare = nResult * sortOrderModifier
    End Function

End Class

''' <summary>
''' Holds one column name and value pair plus a selection flag that starts False. The properties
''' expose the String fields as Object.
''' </summary>
Public Class _cDG_cbx
    Private _sel As Boolean
    Private _col As String
    Private _val As String
    Sub New(pCol As String, pVal As String)
        _col = pCol
        _val = pVal
        _sel = False
    End Sub
    Property sel() As Boolean
        Get
            Return _sel
        End Get
        Set(ByVal value As Boolean)
            _sel = value
        End Set
    End Property
    Property col() As Object
        Get
            Return _col
        End Get
        Set(ByVal value As Object)
            _col = value
        End Set
    End Property
    Property val() As Object
        Get
            Return _val
        End Get
        Set(ByVal value As Object)
            _val = value
        End Set
    End Property

End Class
