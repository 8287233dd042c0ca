''' <summary>
''' Keeps two grids, dg and dgR, side by side in a split panel and offers one API over them. Most
''' calls that add rows, set values, style cells or columns, resize or delete apply the same change
''' to both grids, so row and column indexes must stay aligned between them. Column names are
''' matched to indexes without regard to case, and each name-based overload forwards to its
''' index-based twin. The index-based versions swallow errors, so an unknown name (index -1) does
''' nothing. An optional leading "cbx" checkbox column drives the "n of m Selected" footer, and
''' public fields hold the sort, filter and cursor state so it can be read back or reapplied later.
''' </summary>
Public Class uc__ancestor_dg

    Private g As New _cGLOBAL
    Public D As New _cDG
    ''' <summary>
    ''' When False, _footSet(String) collapses the footer rows instead of writing text. fg sets it
    ''' back to True each time a grid is formatted.
    ''' </summary>
    Public _foot As Boolean = True
    Public _multiSelect As Boolean = True
    ''' <summary>
    ''' When True, _footSet() returns at once and leaves the footer text unchanged.
    ''' </summary>
    Public _noSelect As Boolean = False
    ''' <summary>
    ''' Cursor per column of dg, indexed by column. Nothing means entering a data cell leaves the
    ''' cursor alone. Filled by _setCursorsHand or _setColumnCursors.
    ''' </summary>
    Public _colCursors() As Cursor = Nothing
    Public _sortable As Boolean = True
    ''' <summary>
    ''' Last sort spec handed to D.sort. When _sort is given names, they are stored here already
    ''' converted to colon-joined indexes such as "2:5".
    ''' </summary>
    Public _sortCols As String = ""
    Public _sortOrder As System.ComponentModel.ListSortDirection = ComponentModel.ListSortDirection.Ascending
    Public _sortCur As System.ComponentModel.ListSortDirection = ComponentModel.ListSortDirection.Ascending
    Public _sortAsc As System.ComponentModel.ListSortDirection = ComponentModel.ListSortDirection.Ascending
    Public _sortDsc As System.ComponentModel.ListSortDirection = ComponentModel.ListSortDirection.Descending
    ''' <summary>
    ''' Parallel to _fltrVals: entry i is the column and entry i of _fltrVals holds its
    ''' "^"-separated values. Length 0 means no filter, which is what _filterOn tests.
    ''' </summary>
    Public _fltrCols(-1) As Integer
    Public _fltrVals(-1) As String
    Public _lastCol As Integer = -1
    Public _lastRow As Integer = -1
    Public _enabled As Boolean = True
    ''' <summary>
    ''' Updated on every mouse-enter of a cell, including header cells, where the row is -1.
    ''' </summary>
    Public _clickRow As Integer = -1
    Public _clickCol As Integer = -1
    Public _toolTip As String = ""
    ''' <summary>
    ''' Wanted visibility of the second split panel. fg applies it only when formatting dg.
    ''' </summary>
    Public _spliter As Boolean = False
    Public _resizing As Boolean = False
    ''' <summary>
    ''' Chooses in dg_Resize between auto-sizing all columns and rows, or stretching the last column
    ''' through _resize.
    ''' </summary>
    Public _colAutoResize As Boolean = False

    ''' <summary>
    ''' Raised when the mouse enters a header cell or a spot past the last row. pTip carries the
    ''' column's tooltip only for the header row and is "" otherwise.
    ''' </summary>
    Public Event _dgHeadEnter(ByVal pCol As Integer, ByVal pRow As Integer, ByVal pTip As String)
    Public Event _headClick(ByVal pCol As Integer)
    Public Event _cellClickBefore(ByRef pBool As Boolean, ByVal pCol As Integer, ByVal pRow As Integer)
    Public Event _cellClickAfter(ByVal pCol As Integer, ByVal pRow As Integer, ByVal pVal As Object)
    Public Event _cellDoubleClickAfter(ByVal pCol As Integer, ByVal pRow As Integer, ByVal pVal As Object)
    ''' <summary>
    ''' pFiltered is True after _filter when the column list is non-empty, and False after
    ''' _filterClear.
    ''' </summary>
    Public Event _filterEnd(ByVal pFiltered As Boolean)

    ''' <summary>
    ''' Replaces column 0 of dg only with a read-only checkbox column named "CBX", which the
    ''' case-insensitive "cbx" checks elsewhere recognise. Any error, such as a grid with no
    ''' columns, is swallowed and stops the remaining steps.
    ''' </summary>
    Public Sub _cbxInsert(ByVal pMultiSelect As Boolean)
        ' Assigned before the Try, so the flag is kept even if building the column fails.
        _multiSelect = pMultiSelect
        Try
            Dim cbCB As New DataGridViewCheckBoxColumn()

            With cbCB
                .CellTemplate = New DataGridViewCheckBoxCell
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .HeaderText = " "
                .Name = "CBX"
                .AutoSizeMode = DataGridViewAutoSizeColumnMode.None
                .DefaultCellStyle.BackColor = Color.FromArgb(242, 240, 243)
                .DefaultCellStyle.ForeColor = Color.Navy
                .DefaultCellStyle.SelectionBackColor = Color.Gainsboro
                .DefaultCellStyle.SelectionForeColor = Color.Navy
                .SortMode = DataGridViewColumnSortMode.Automatic
                .Width = 33
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.Padding = New Padding(2, 0, 0, 0)
                .TrueValue = True
                .FalseValue = False
                .FlatStyle = FlatStyle.Standard
                ' Read-only, so the user cannot toggle a box by editing it. Checked state changes
                ' through code such as _setVal.
                .ReadOnly = True
                .IndeterminateValue = False
            End With
            ' RemoveAt(0) throws on a grid with no columns. The Catch then skips the insert, so no
            ' checkbox column is added.
            dg.Columns.RemoveAt(0)
            dg.Columns.Insert(0, cbCB)
            ' Cells of the new column start empty, so every existing row is set to False
            ' explicitly to give the footer count a defined value.
            For i = 0 To dg.RowCount - 1
                dg.Item(0, i).Value = False
            Next i
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Reorders the rows of a data-bound dg by rewriting the values of its bound items rather than
    ''' moving rows. The bound items must expose _getValues, _setValues and _getColumnNames, which
    ''' are called late-bound. Each item's sort key is built from up to four column names, the row
    ''' indexes are pair-sorted against the keys, and the saved values are written back in the new
    ''' order.
    ''' </summary>
    Public Sub _sortDbDg(ByVal pColumnNames() As String, ByVal pSortOrder As String)
        Try
            Dim arrCol() As String = {}
            Dim objDG As Object
            Dim arrColValues(-1) As Object
            ReDim arrColValues(dg.RowCount - 1)
            Dim arrRowValues(-1) As Object
            ReDim arrRowValues(dg.RowCount - 1)
            Dim intRow As Integer = -1
            ' Takes a snapshot of every row's values first, because the write-back loop overwrites
            ' items in place, and reading them afterwards would return rows that were already
            ' moved.
            For Each row As DataGridViewRow In dg.Rows
                intRow += 1
                arrRowValues(intRow) = row.DataBoundItem._getValues
            Next
            objDG = dg.DataSource
            Dim arrColVal() As String = {}
            ReDim arrColVal(dg.RowCount - 1)
            ReDim arrCol(dg.RowCount - 1)
            intRow = -1
            ' The key is each matching value appended in pColumnNames order. Only the first four
            ' names count, and a name the item lacks adds nothing. For example, with
            ' "Last","First" and values "Smith","Ann" the key is "SmithAnn".
            For Each item In objDG
                Dim arrColNames() As String = item._getColumnNames
                intRow += 1
                ' Each entry starts as the row's original index in text form. After the pair sort
                ' it is read back with CInt to pick which snapshot goes to each position.
                arrCol(intRow) = intRow.ToString
                arrColValues = item._getValues
                For i = 0 To arrColNames.Length - 1
                    If pColumnNames(0) = arrColNames(i) Then arrColVal(intRow) += arrColValues(i) : Exit For
                Next i
                If pColumnNames.Length > 1 Then
                    For i = 0 To arrColNames.Length - 1
                        If pColumnNames(1) = arrColNames(i) Then arrColVal(intRow) += arrColValues(i) : Exit For
                    Next i
                End If
                If pColumnNames.Length > 2 Then
                    For i = 0 To arrColNames.Length - 1
                        If pColumnNames(2) = arrColNames(i) Then arrColVal(intRow) += arrColValues(i) : Exit For
                    Next i
                End If
                If pColumnNames.Length > 3 Then
                    For i = 0 To arrColNames.Length - 1
                        If pColumnNames(3) = arrColNames(i) Then arrColVal(intRow) += arrColValues(i) : Exit For
                    Next i
                End If
            Next
            g.arrayPairSort(arrCol, arrColVal)
            ' "A" writes the sorted order as is. Any other string writes it reversed.
            If pSortOrder = "A" Then
                For i = 0 To dg.RowCount - 1
                    dg.Rows(i).DataBoundItem._setValues(arrRowValues(CInt(arrCol(i))))
                Next i
            Else
                ' intJ counts down from RowCount, so position i reads from the opposite end. With
                ' 3 rows, i=0 reads arrCol(2) and i=2 reads arrCol(0).
                Dim intJ As Integer = dg.RowCount
                For i = 0 To dg.RowCount - 1
                    intJ -= 1
                    dg.Rows(i).DataBoundItem._setValues(arrRowValues(CInt(arrCol(intJ))))
                Next
            End If
            ' The values changed inside the bound objects and not through the grid, so the grid is
            ' repainted explicitly.
            dg.Refresh()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Compares names without regard to case and returns -1 when nothing matches. The index
    ''' overloads that receive -1 then fail inside their own Try and do nothing.
    ''' </summary>
    Private Function _colNum(ByVal pColName As String) As Integer
        Try
            For i = 0 To dg.Columns.Count - 1
                If dg.Columns(i).Name.ToLower = pColName.ToLower Then Return i
            Next
        Catch ex As Exception
        End Try
        Return -1
    End Function

    Public Function _colCount() As Integer
        Return dg.ColumnCount
    End Function

    Public Function _colMax() As Integer
        Return dg.ColumnCount - 1
    End Function

    Public Function _rowCount() As Integer
        Return dg.RowCount
    End Function

    Public Function _rowMax() As Integer
        Return dg.RowCount - 1
    End Function

    Public Function _rowCountS() As String
        Return dg.Rows.Count.ToString
    End Function

    Public Sub _colTipSet(ByVal pColName As String, ByVal pTip As String)
        _colTipSet(_colNum(pColName), pTip)
    End Sub

    Public Sub _colTipSet(ByVal pCol As Integer, ByVal pTip As String)
        Try : dg.Columns(pCol).ToolTipText = pTip : Catch ex As Exception : End Try
    End Sub

    ''' <summary>
    ''' Flips Panel2 between shown and collapsed. Unlike _splitVis, it leaves _spliter unchanged.
    ''' </summary>
    Public Sub _splitToggle()
        split.Panel2Collapsed = Not split.Panel2Collapsed
    End Sub

    Public Sub _splitVis(ByVal pVis As Boolean)
        _spliter = pVis
        split.Panel2Collapsed = Not pVis
    End Sub

    ''' <summary>
    ''' Stored under "split_" plus the parent's name, as "0" when Panel2 is collapsed so
    ''' _splitRestore leaves it hidden. Needs a parent control.
    ''' </summary>
    Public Sub _splitSave()
        F.R.write("split_" & Me.Parent.Name, IIf(split.Panel2Collapsed, "0", split.SplitterDistance.ToString))
    End Sub

    Public Sub _splitRestore()
        Dim intSplitDist As Integer
        ' A missing or non-numeric stored value becomes 0. Only a positive value opens Panel2 and
        ' applies it, so "250" shows the panel with the splitter at 250.
        Try : intSplitDist = CInt(F.R.read("split_" & Me.Parent.Name)) : Catch ex As Exception : intSplitDist = 0 : End Try
        If intSplitDist > 0 Then
            _splitVis(True)
            split.SplitterDistance = intSplitDist
        End If
    End Sub

    ''' <summary>
    ''' Builds a new grid that is not placed on any form. It has the same column count, header text,
    ''' visibility, column and header styles, and each cell's value and style. Column widths and
    ''' names are not assigned here.
    ''' </summary>
    Public Function _dgCopy() As DataGridView
        Dim dgY As New DataGridView
        dgY.ColumnCount = dg.ColumnCount
        For Each col As DataGridViewColumn In dg.Columns
            dgY.Columns(col.Index).DefaultCellStyle = col.DefaultCellStyle
            dgY.Columns(col.Index).HeaderCell.Style = col.HeaderCell.Style
            dgY.Columns(col.Index).HeaderText = col.HeaderText
            dgY.Columns(col.Index).Visible = col.Visible
        Next
        ' RowCount is set before the loop so that Rows(row.Index) already exists for every source
        ' row.
        dgY.RowCount = dg.RowCount
        For Each row As DataGridViewRow In dg.Rows
            For Each cell As DataGridViewCell In row.Cells
                dgY.Rows(row.Index).Cells(cell.ColumnIndex).Style = cell.Style
                dgY.Rows(row.Index).Cells(cell.ColumnIndex).Value = cell.Value
            Next
        Next
        Return dgY
    End Function

    ''' <summary>
    ''' Gives a grid the common look after D has formatted it: wrapped rows, auto-sized columns with
    ''' the last one filling the rest, a centred checkbox column, and flat WhiteSmoke headers.
    ''' </summary>
    Private Sub fg(ByVal pFont As Font, ByRef pDG As DataGridView)

        pDG.RowsDefaultCellStyle.SelectionBackColor = Color.White
        pDG.RowsDefaultCellStyle.SelectionForeColor = Color.Black
        pDG.AlternatingRowsDefaultCellStyle.SelectionBackColor = Color.GhostWhite
        pDG.AlternatingRowsDefaultCellStyle.SelectionForeColor = Color.Black
        pDG.ScrollBars = ScrollBars.Vertical
        ' Only columns below Count-2 get AllCells. The second-to-last keeps its mode and the last
        ' gets Fill. With 5 columns, 0 to 2 auto-size, 3 is untouched and 4 fills.
        For i = 0 To pDG.Columns.Count - 1
            If i < pDG.Columns.Count - 2 Then
                pDG.Columns(i).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            End If
            pDG.Columns(i).DefaultCellStyle.Padding = New Padding(2, 1, 2, 1)
            ' The checkbox column is matched by name without regard to case and aligned
            ' top-centre. Every other column is aligned top-left.
            pDG.Columns(i).DefaultCellStyle.Alignment = IIf(pDG.Columns(i).Name.ToLower = "cbx", DataGridViewContentAlignment.TopCenter, DataGridViewContentAlignment.TopLeft)
        Next i
        ' Wrapped in Try because a grid with no columns would index -1 here.
        Try : pDG.Columns(pDG.Columns.Count - 1).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill : Catch ex As Exception : End Try
        pDG.RowsDefaultCellStyle.WrapMode = DataGridViewTriState.True
        ' Applies to this control itself, not to the grid passed in.
        Me.BorderStyle = System.Windows.Forms.BorderStyle.None
        pDG.AllowUserToResizeColumns = False
        pDG.BackgroundColor = Color.White
        ' Reformatting turns the footer back on, undoing an earlier _footSet(False).
        _foot = True
        pDG.ScrollBars = ScrollBars.Both

        pDG.EnableHeadersVisualStyles = False
        pDG.ColumnHeadersDefaultCellStyle.BackColor = Color.WhiteSmoke
        pDG.ColumnHeadersBorderStyle = DataGridViewHeaderBorderStyle.Single

        ' The grids are compared by Name, so only the pass over dg applies _spliter to Panel2.
        If pDG.Name = dg.Name Then split.Panel2Collapsed = Not _spliter

    End Sub

    ''' <summary>
    ''' Uses the titles also as column names.
    ''' </summary>
    Public Sub _formatGrid(ByVal pColTitles As String)
        _formatGrid(pColTitles, pColTitles)
    End Sub

    ''' <summary>
    ''' Runs the same D call and fg on dg and then on dgR, so both grids end up with matching
    ''' columns. The other _formatGrid variants follow the same pattern.
    ''' </summary>
    Public Sub _formatGrid(ByVal pColNames As String, ByVal pColTitles As String)
        D.formatGrid(dg, pColNames, pColTitles)
        fg(g._fontSanSerif, dg)
        D.formatGrid(dgR, pColNames, pColTitles)
        fg(g._fontSanSerif, dgR)
    End Sub

    Public Sub _formatGridWithFont(ByVal pColNames As String, ByVal pFont As Font)
        _formatGridWithFont(pColNames, pColNames, pFont)
    End Sub

    Public Sub _formatGridWithFont(ByVal pColNames As String, ByVal pColTitles As String, ByVal pFont As Font)
        D.formatGridWithFont(dg, pColNames, pColTitles, pFont)
        fg(pFont, dg)
        D.formatGridWithFont(dgR, pColNames, pColTitles, pFont)
        fg(pFont, dgR)
    End Sub

    Public Sub _formatGridCbx(ByVal pColTitles As String)
        _formatGridCbx(pColTitles, pColTitles)
    End Sub

    Public Sub _formatGridCbx(ByVal pColNames As String, ByVal pColTitles As String)
        D.formatCheckBox(dg, pColNames, pColTitles)
        fg(g._fontSanSerif, dg)
        D.formatCheckBox(dgR, pColNames, pColTitles)
        fg(g._fontSanSerif, dgR)
    End Sub

    Public Sub _formatGridCbxWithFont(ByVal pColTitles As String, ByVal pFont As Font)
        _formatGridCbxWithFont(pColTitles, pColTitles, pFont)
    End Sub

    Public Sub _formatGridCbxWithFont(ByVal pColNames As String, ByVal pColTitles As String, ByVal pFont As Font)
        D.formatCheckBoxwithFont(dg, pColNames, pColTitles, pFont)
        fg(pFont, dg)
        D.formatCheckBoxwithFont(dgR, pColNames, pColTitles, pFont)
        fg(pFont, dgR)
    End Sub

    ''' <summary>
    ''' Greys the grid out or restores it: every cell's text goes Silver or Black in both grids, and
    ''' headers and footer go White or Navy. A "cbx" first column is hidden while disabled. Its
    ''' width is then added as left padding on the first visible column after it, and re-enabling
    ''' sets that padding back to 0.
    ''' </summary>
    Public Sub _enable(ByVal pEnable As Boolean)
        Dim intRow, intCol, intPadd As Integer
        Try
            For intCol = 0 To dg.ColumnCount - 1
                For intRow = 0 To dg.RowCount - 1
                    ' Goes through _cellForeColor so dgR is recoloured with the same indexes. The
                    ' loop bounds come from dg.
                    _cellForeColor(intCol, intRow, IIf(pEnable, Color.Black, Color.Silver))
                Next
                dg.Columns(intCol).HeaderCell.Style.ForeColor = IIf(pEnable, Color.Navy, Color.White)
            Next
            lFoot.ForeColor = IIf(pEnable, Color.Navy, Color.White)
            If Not pEnable Then F._cursorArrow()
            dg.Enabled = pEnable
            _enabled = pEnable
            If dg.Columns(0).Name.ToLower = "cbx" Then
                dg.Columns(0).Visible = pEnable
                For i = 1 To dg.Columns.Count - 1
                    If dg.Columns(i).Visible Then
                        intPadd = IIf(pEnable, 0, dg.Columns(0).Width)
                        dg.Columns(i).DefaultCellStyle.Padding = New Padding(intPadd, 0, 0, 0)
                        Exit For
                    End If
                Next
            End If
            ' Clears the selection on both grids.
            _clearSelection()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' pColumns is either indexes already in the form D.sort takes, or names separated by "^".
    ''' Names are detected when the first token is not numeric, and each found name becomes its
    ''' index, joined by ":". For example, "Name^Date" with Name at 2 and Date at 5 becomes "2:5".
    ''' Unknown names are skipped, and if none match, the original string is passed on.
    ''' </summary>
    Public Sub _sort(ByVal pColumns As String, ByVal pSortDirection As System.ComponentModel.ListSortDirection)
        Try
            If Not IsNumeric(pColumns.Split("^"c)(0)) Then
                Dim strC As String = "", arrC() As String = pColumns.Split("^"c)
                For Each strCol As String In arrC
                    For i = 0 To _colMax()
                        If dg.Columns(i).Name.ToLower = strCol.ToLower Then strC &= i.ToString & ":" : Exit For
                    Next
                Next
                ' Drops the trailing ":" left by the loop.
                If strC <> "" Then pColumns = Strings.Left(strC, strC.Length - 1)
            End If
            ' _sortCols and _sortOrder are stored only if D.sort returns without throwing.
            D.sort(dg, pColumns, pSortDirection)
            _sortCols = pColumns
            _sortOrder = pSortDirection
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Reads the saved value under "sort_" plus Tag, expected as "A|cols" or another letter for
    ''' descending. For example, "D|3:1" sorts descending on "3:1". A missing key or a value without
    ''' "|" falls back to pCols and pOrder, and either way the result is applied through _sort.
    ''' </summary>
    Public Sub _sortDefaultGet(ByVal pCols As String, ByVal pOrder As System.ComponentModel.ListSortDirection)
        Try
            Dim arr() As String = F.R.read("sort_" + Me.Tag).Split("|"c)
            If arr(0) = "A" Then
                _sortOrder = ComponentModel.ListSortDirection.Ascending
            Else
                _sortOrder = ComponentModel.ListSortDirection.Descending
            End If
            _sortCols = arr(1)
        Catch ex As Exception
            _sortCols = pCols
            _sortOrder = pOrder
        End Try
        _sort(_sortCols, _sortOrder)
    End Sub

    ''' <summary>
    ''' Switches every column of dg between Automatic and NotSortable. dgR is not changed.
    ''' </summary>
    Public Sub _colsSortable(ByVal pSortable)
        Try
            For i = 0 To _colMax()
                dg.Columns(i).SortMode = IIf(pSortable, DataGridViewColumnSortMode.Automatic, DataGridViewColumnSortMode.NotSortable)
            Next
        Catch ex As Exception

        End Try
    End Sub

    Public Sub _colAlign(ByVal pColName As String, ByVal pAlign As DataGridViewContentAlignment)
        _colAlign(_colNum(pColName), pAlign)
    End Sub

    Public Sub _colAlign(ByVal pCol As Integer, ByVal pAlign As DataGridViewContentAlignment)
        Try : dg.Columns(pCol).DefaultCellStyle.Alignment = pAlign : Catch ex As Exception : End Try
    End Sub

    Public Sub _colFormat(ByVal pColName As String, ByVal pFormat As String)
        Try
            _colFormat(_colNum(pColName), pFormat)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Sets Format on the column's CellTemplate style, in dg only.
    ''' </summary>
    Public Sub _colFormat(ByVal pCol As Integer, ByVal pFormat As String)
        Try : dg.Columns(pCol).CellTemplate.Style.Format = pFormat : Catch ex As Exception : End Try
    End Sub

    ''' <summary>
    ''' An unknown name gives index -1, which throws and is ignored.
    ''' </summary>
    Public Sub _colHide(ByVal pColName As String)
        Try : dg.Columns(_colNum(pColName)).Visible = False : Catch ex As Exception : End Try
    End Sub

    Public Sub _colShow(ByVal pColName As String)
        _colVis(pColName, True)
    End Sub

    Public Sub _colVis(ByVal pColName As String, ByVal pVis As Boolean)
        Try : dg.Columns(_colNum(pColName)).Visible = pVis : Catch ex As Exception : End Try
    End Sub

    Public Function _colHeadGet(ByVal pColName As String) As String
        Return _colHeadGet(_colNum(pColName))
    End Function

    ''' <summary>
    ''' Returns "" for a missing column.
    ''' </summary>
    Public Function _colHeadGet(ByVal pCol As Integer) As String
        Try
            Return dg.Columns(pCol).HeaderText
        Catch ex As Exception : End Try
        Return ""
    End Function

    Public Sub _colHeadSet(ByVal pColName As String, ByVal pTitle As String)
        _colHeadSet(_colNum(pColName), pTitle)
    End Sub

    ''' <summary>
    ''' Each grid is set in its own Try, so a failure in one does not stop the other.
    ''' </summary>
    Public Sub _colHeadSet(ByVal pCol As Integer, ByVal pTitle As String)
        Try : dg.Columns(pCol).HeaderText = pTitle : Catch ex As Exception : End Try
        Try : dgR.Columns(pCol).HeaderText = pTitle : Catch ex As Exception : End Try
    End Sub

    ''' <summary>
    ''' Stretches the last visible column to the right edge of dg. The widths of the visible columns
    ''' before it are summed, and every column from it onward gets the remaining width minus 18 when
    ''' some rows are not fully shown, or minus 5 otherwise. For example, Width 500 with visible
    ''' columns of 100 and 150 before it and all rows shown gives 245. If no column is visible,
    ''' lastCol stays -1 and every column gets the full width minus the margin.
    ''' </summary>
    Public Sub _colRightFill()
        Dim tColWidth As Integer = 0
        Dim lastCol As Integer = -1
        For i As Integer = dg.ColumnCount - 1 To 0 Step -1
            If dg.Columns(i).Visible Then
                lastCol = i
                Exit For
            End If
        Next
        For i As Integer = 0 To dg.Columns.Count - 1
            If i < lastCol Then
                If dg.Columns(i).Visible Then tColWidth += dg.Columns(i).Width
            Else
                dg.Columns(i).Width = dg.Width - tColWidth - IIf(dg.RowCount - dg.DisplayedRowCount(False) > 0, 18, 5)
            End If
        Next
    End Sub

    Public Sub _colResize(ByVal pColName As String, ByVal pWidth As Integer)
        _colResize(_colNum(pColName), pWidth)
    End Sub

    ''' <summary>
    ''' Auto sizing is switched off before the width is set, so the set width is kept instead of
    ''' being recomputed. Each grid has its own Try.
    ''' </summary>
    Public Sub _colResize(ByVal pCol As Integer, ByVal pWidth As Integer)
        Try
            dg.Columns(pCol).AutoSizeMode = DataGridViewAutoSizeColumnMode.None
            dg.Columns(pCol).Width = pWidth
        Catch ex As Exception : End Try
        Try
            dgR.Columns(pCol).AutoSizeMode = DataGridViewAutoSizeColumnMode.None
            dgR.Columns(pCol).Width = pWidth
        Catch ex As Exception : End Try
    End Sub

    Public Sub _colResizeAuto(ByVal pColName As String)
        _colResizeAuto(_colNum(pColName))
    End Sub

    Public Sub _colResizeAuto(ByVal pCol As Integer)
        Try : dg.Columns(pCol).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells : Catch ex As Exception : End Try
        Try : dgR.Columns(pCol).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells : Catch ex As Exception : End Try
    End Sub

    Public Sub _cellBackColor(ByVal pColName As String, ByVal pRow As Integer, ByVal pColor As Color)
        _cellBackColor(_colNum(pColName), pRow, pColor)
    End Sub

    ''' <summary>
    ''' dg and dgR are set separately, so a row that exists in only one grid still gets coloured.
    ''' The same holds for the fore colour and font overloads below.
    ''' </summary>
    Public Sub _cellBackColor(ByVal pCol As Integer, ByVal pRow As Integer, ByVal pColor As Color)
        Try : dg(pCol, pRow).Style.BackColor = pColor : Catch ex As Exception : End Try
        Try : dgR(pCol, pRow).Style.BackColor = pColor : Catch ex As Exception : End Try
    End Sub

    Public Sub _cellForeColor(ByVal pColName As String, ByVal pRow As Integer, ByVal pColor As Color)
        _cellForeColor(_colNum(pColName), pRow, pColor)
    End Sub

    Public Sub _cellForeColor(ByVal pCol As Integer, ByVal pRow As Integer, ByVal pColor As Color)
        Try : dg(pCol, pRow).Style.ForeColor = pColor : Catch ex As Exception : End Try
        Try : dgR(pCol, pRow).Style.ForeColor = pColor : Catch ex As Exception : End Try
    End Sub

    Public Sub _cellFont(ByVal pColName As String, ByVal pRow As Integer, ByVal pFont As Font)
        _cellFont(_colNum(pColName), pRow, pFont)
    End Sub

    Public Sub _cellFont(ByVal pCol As Integer, ByVal pRow As Integer, ByVal pFont As Font)
        Try : dg(pCol, pRow).Style.Font = pFont : Catch ex As Exception : End Try
        Try : dgR(pCol, pRow).Style.Font = pFont : Catch ex As Exception : End Try
    End Sub

    Public Sub _colHeadVis(ByVal pVisible As Boolean)
        Try : dg.ColumnHeadersVisible = pVisible : Catch ex As Exception : End Try
        Try : dgR.ColumnHeadersVisible = pVisible : Catch ex As Exception : End Try
    End Sub

    Public Sub _colHeadBackColor(ByVal pColor As Color)
        Try : dg.ColumnHeadersDefaultCellStyle.BackColor = pColor : Catch ex As Exception : End Try
        Try : dgR.ColumnHeadersDefaultCellStyle.BackColor = pColor : Catch ex As Exception : End Try
    End Sub

    Public Sub _colHeadForeColor(ByVal pColor As Color)
        Try : dg.ColumnHeadersDefaultCellStyle.ForeColor = pColor : Catch ex As Exception : End Try
        Try : dgR.ColumnHeadersDefaultCellStyle.ForeColor = pColor : Catch ex As Exception : End Try
    End Sub

    Public Sub _padCol(ByVal pColName As String, ByVal pLeft As Integer, ByVal pTop As Integer, ByVal pRight As Integer, ByVal pBottom As Integer)
        _padCol(_colNum(pColName), pLeft, pTop, pRight, pBottom)
    End Sub

    Public Sub _padCol(ByVal pCol As Integer, ByVal pLeft As Integer, ByVal pTop As Integer, ByVal pRight As Integer, ByVal pBottom As Integer)
        Try : dg.Columns(pCol).DefaultCellStyle.Padding = New Padding(pLeft, pTop, pRight, pBottom) : Catch ex As Exception : End Try
        Try : dgR.Columns(pCol).DefaultCellStyle.Padding = New Padding(pLeft, pTop, pRight, pBottom) : Catch ex As Exception : End Try
    End Sub

    ''' <summary>
    ''' Sets the padding on every cell of the row in each grid, overriding the column default for
    ''' that row only.
    ''' </summary>
    Public Sub _padRow(ByVal pRow As Integer, ByVal pLeft As Integer, ByVal pTop As Integer, ByVal pRight As Integer, ByVal pBottom As Integer)
        Try
            For Each cell As DataGridViewCell In dg.Rows(pRow).Cells
                cell.Style.Padding = New Padding(pLeft, pTop, pRight, pBottom)
            Next
        Catch ex As Exception : End Try
        Try
            For Each cell As DataGridViewCell In dgR.Rows(pRow).Cells
                cell.Style.Padding = New Padding(pLeft, pTop, pRight, pBottom)
            Next
        Catch ex As Exception : End Try
    End Sub

    ''' <summary>
    ''' Passing False collapses the footers through the String overload. Passing True only records
    ''' the flag and does not restore the row heights.
    ''' </summary>
    Public Sub _footSet(ByVal pFoot As Boolean)
        _foot = pFoot
        If Not _foot Then _footSet("")
    End Sub

    ''' <summary>
    ''' Hides the footer by setting row 1 of the layouts tl and tlR to height 0. Otherwise it writes
    ''' the same text under both grids and clears their selections.
    ''' </summary>
    Public Sub _footSet(ByVal pFoot As String)
        If Not _foot Then

            tl.RowStyles(1).Height = 0
            tlR.RowStyles(1).Height = 0
        Else
            lFoot.Text = pFoot : dg.ClearSelection()
            lFootR.Text = pFoot : dgR.ClearSelection()
        End If
    End Sub

    ''' <summary>
    ''' Counts the rows whose column 0 equals True. For example, 3 checked of 10 rows shows "3 of 10
    ''' Selected".
    ''' </summary>
    Public Sub _footSet()
        If _noSelect Then Exit Sub
        _footSet(_countVal(0, True).ToString & " of " & dg.Rows.Count.ToString & " Selected")
    End Sub

    ''' <summary>
    ''' Accepts either the values of one row or a single String()() holding several rows. In the
    ''' second case the array itself arrives as pData, which the type-name test detects. Missing
    ''' columns are added first, then the rows go into both grids, rows are resized and the footer
    ''' is refreshed.
    ''' </summary>
    Public Function _add(ByVal ParamArray pData() As Object) As Integer
        Dim intColCount As Integer = dg.ColumnCount
        Dim intNeed As Integer = pData.Length
        ' The widest row decides how many columns are needed. Rows that are Nothing are skipped.
        If pData.GetType.ToString = "System.String[][]" Then
            intNeed = 0
            For Each arrRow As String() In pData
                If arrRow IsNot Nothing AndAlso arrRow.Length > intNeed Then intNeed = arrRow.Length
            Next
        End If
        ' Missing columns are added to both grids, each named and titled with its index. For
        ' example, rows of 4 values on a 2-column grid add columns "2" and "3".
        If intColCount < intNeed Then
            For i = intColCount To intNeed - 1
                dg.Columns.Add(i.ToString, i.ToString)
                dgR.Columns.Add(i.ToString, i.ToString)
            Next
        End If
        Select Case pData.GetType.ToString
            Case "System.String[][]"
                For i = 0 To pData.Length - 1
                    Dim arrStr() As String = pData(i)
                    dg.Rows.Add(arrStr)
                    dgR.Rows.Add(arrStr)
                Next
                dg.AutoResizeRows()
                dgR.AutoResizeRows()
                _footSet()
                ' For a batch, returns the total row count of dg rather than an index.
                Return dg.Rows.Count
            Case Else
                Dim intR As Integer
                intR = dg.Rows.Add(pData)
                intR = dgR.Rows.Add(pData)
                dg.AutoResizeRows()
                dgR.AutoResizeRows()
                _footSet()
                ' Returns the new row's index in dgR. It matches dg's index as long as both grids
                ' hold the same rows.
                Return intR
        End Select
    End Function
    ''' <summary>
    ''' Adds one row to both grids like _add, without resizing the rows or updating the footer, for
    ''' loading many rows at once. Returns the new row's index.
    ''' </summary>
    Public Function _addNoRefresh(ByVal ParamArray pData() As Object) As Integer
        dg.Rows.Add(pData)
        Return dgR.Rows.Add(pData)
    End Function

    Public Sub _clearData()
        dg.Rows.Clear()
        dgR.Rows.Clear()
    End Sub

    Public Sub _clearSelection()
        dg.ClearSelection()
        dgR.ClearSelection()
    End Sub

    ''' <summary>
    ''' Clears the selection on both grids and, when a grid's first column is named "cbx", unchecks
    ''' each row through _setVal. _setVal writes to both grids.
    ''' </summary>
    Public Sub _clearCBX()
        dg.ClearSelection()
        dgR.ClearSelection()
        If dg.Columns(0).Name.ToLower = "cbx" Then
            For i = 0 To dg.RowCount - 1
                _setVal("cbx", i, False)
            Next
        End If
        If dgR.Columns(0).Name.ToLower = "cbx" Then
            For i = 0 To dgR.RowCount - 1
                _setVal("cbx", i, False)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Returns "" for a bad index, while the name overload below returns Nothing for an unknown
    ''' name.
    ''' </summary>
    Public Function _getValue(ByVal pColumn As Integer, ByVal pRow As Integer) As Object
        Try : Return dg(pColumn, pRow).Value : Catch ex As Exception : Return "" : End Try
    End Function

    Public Function _getValue(ByVal pColumnName As String, ByVal pRow As Integer) As Object
        For i = 0 To dg.Columns.Count - 1
            If dg.Columns(i).Name.ToLower = pColumnName.ToLower Then
                Return _getValue(i, pRow)
            End If
        Next
        Return Nothing
    End Function

    Public Function _getColNum(ByVal pColName As String) As Integer
        For i = 0 To dg.Columns.Count - 1
            If dg.Columns(i).Name.ToLower = pColName.ToLower Then Return i
        Next
        Return -1
    End Function

    ''' <summary>
    ''' Matches on header text rather than column name, without regard to case.
    ''' </summary>
    Public Function _getColNumByHeadText(ByVal pHeadText As String) As Integer
        For i As Integer = 0 To dg.Columns.Count - 1
            If dg.Columns(i).HeaderText.ToLower = pHeadText.ToLower Then Return i
        Next ' i
        Return -1
    End Function

    Public Function _find(ByVal pCol As String, ByVal pVal As Object) As Integer
        For i = 0 To dg.Columns.Count - 1
            If dg.Columns(i).Name.ToLower = pCol.ToLower Then Return _find(i, pVal)
        Next
        Return -1
    End Function

    ''' <summary>
    ''' Returns the first row at or after pRowStart whose cell text equals pval's text, ignoring
    ''' case. For example, True matches a checked box, whose text is "True". A cell whose Value is
    ''' Nothing throws in ToString, so the inner Try skips that row.
    ''' </summary>
    Public Function _find(ByVal pCol As Integer, ByVal pval As Object, Optional ByVal pRowStart As Integer = 0) As Integer
        Try
            For Each row As DataGridViewRow In dg.Rows
                If row.Index < pRowStart Then Continue For
                Try
                    If row.Cells(pCol).Value.ToString.ToLower = pval.ToString.ToLower Then Return CInt(row.Index)
                Catch ex As Exception

                End Try
            Next row
        Catch ex As Exception

        End Try
        Return -1
    End Function

    Public Function _findPartial(ByVal pCol As Integer, ByVal pVal As String) As Integer
        Return _findPartial(pCol, pVal, 0)
    End Function

    ''' <summary>
    ''' Finds a substring match, ignoring case. Convert.ToString turns an empty cell into "", and an
    ''' empty pval matches the first row at pRowStart.
    ''' </summary>
    Public Function _findPartial(ByVal pCol As Integer, ByVal pval As String, ByVal pRowStart As Integer) As Integer
        pval = pval.ToLower
        Try
            For i = pRowStart To dg.Rows.Count - 1
                If Convert.ToString(dg(pCol, i).Value).ToLower.Contains(pval) Then Return i
            Next
        Catch ex As Exception
        End Try
        Return -1
    End Function

    ''' <summary>
    ''' Writes to dg and then dgR, resizing rows after each write. Returns False if either write
    ''' throws, in which case dg may already hold the new value.
    ''' </summary>
    Public Function _setVal(ByVal pColumn As String, ByVal pRow As Integer, ByVal pValue As Object) As Boolean
        Try
            dg(pColumn, pRow).Value = pValue : dg.AutoResizeRows()
            dgR(pColumn, pRow).Value = pValue : dgR.AutoResizeRows()
        Catch ex As Exception : Return False : End Try
        Return True
    End Function

    Public Function _setVal(ByVal pColumn As Integer, ByVal pRow As Integer, ByVal pValue As Object) As Boolean
        Try
            dg(pColumn, pRow).Value = pValue : dg.AutoResizeRows()
            dgR(pColumn, pRow).Value = pValue : dgR.AutoResizeRows()
        Catch ex As Exception : Return False : End Try
        Return True
    End Function

    ''' <summary>
    ''' Puts the first checked row in pRow, or -1 when no row is checked. Checked rows are found by
    ''' _find comparing the text "True".
    ''' </summary>
    Public Function _cbxGetRow(ByRef pRow As Integer) As Boolean
        pRow = _find("cbx", True)
        Return pRow > -1
    End Function

    ''' <summary>
    ''' Unchecks column 0 of every row of dg, and through _setVal of dgR too.
    ''' </summary>
    Public Sub _cbxClearAll()
        For i = 0 To dg.Rows.Count - 1
            _setVal(0, i, False)
        Next
    End Sub

    ''' <summary>
    ''' Places _cbxAll inside dg over the header of column 0, at offset (5,1) and 6 by 2 pixels
    ''' smaller than the header cell. Requires dg to have at least one column.
    ''' </summary>
    Public Sub _cbxAllAdd()
        _cbxAll.FlatStyle = FlatStyle.Flat
        _cbxAll.AutoSize = False
        _cbxAll.BackColor = Color.White
        dg.Controls.Add(_cbxAll)
        _cbxAll.Location = New Point(5, 1)
        _cbxAll.Size = New Size(dg.Columns(0).HeaderCell.Size.Width - 6, dg.Columns(0).HeaderCell.Size.Height - 2)
        _cbxAll.BringToFront()
    End Sub

    ''' <summary>
    ''' Sets every row's column 0 to match the header box, then refreshes the footer count.
    ''' </summary>
    Private Sub uc__ancestor_dg__cbxAllCheckChange(ByVal pChecked As Boolean) Handles MyBase._cbxAllCheckChange
        For i = 0 To dg.Rows.Count - 1
            _setVal(0, i, _cbxAll.Checked)
        Next
        _footSet()
    End Sub

    Public Function _countVal(ByVal pColName As String, ByVal pVal As Object) As Integer
        Return _countVal(_getColNum(pColName), pVal)
    End Function

    ''' <summary>
    ''' Compares with VB's loose = on Object values. Any exception stops the loop and returns the
    ''' count reached so far. A bad column makes _getValue return "".
    ''' </summary>
    Public Function _countVal(ByVal pCol As Integer, ByVal pVal As Object) As Integer
        Dim intC As Integer
        Try
            For i = 0 To dg.Rows.Count - 1
                If _getValue(pCol, i) = pVal Then intC += 1
            Next i
        Catch ex As Exception

        End Try
        Return intC
    End Function

    Private Sub dg_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg.CellClick
        ' Header cells report -1 for their row or column, so clicks on them raise nothing.
        If e.RowIndex < 0 Or e.ColumnIndex < 0 Then Exit Sub
        RaiseEvent _cellClickAfter(e.ColumnIndex, e.RowIndex, dg(e.ColumnIndex, e.RowIndex).Value)
    End Sub

    Private Sub dg_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles dg.DoubleClick
        If dg.CurrentCell Is Nothing Then Exit Sub
        ' Reports the current cell rather than the cell under the mouse, read late-bound from
        ' sender.
        RaiseEvent _cellDoubleClickAfter(sender.currentcell.columnindex, sender.currentcell.rowindex, dg.Item(sender.currentcell.columnindex, sender.currentcell.rowindex).Value)
    End Sub

    ''' <summary>
    ''' Handles resizing of both grids.
    ''' </summary>
    Private Sub dg_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles dg.Resize, dgR.Resize
        If _colAutoResize Then
            dg.AutoResizeColumns()
            dgR.AutoResizeColumns()
            dg.AutoResizeRows()
            dgR.AutoResizeRows()
        Else
            _resize()
        End If
    End Sub

    ''' <summary>
    ''' For each panel that is not collapsed, widens the column at index _colMax() (taken from dg,
    ''' also for dgR) to the grid width minus the widths of the visible columns before it. It
    ''' subtracts 18 more when a vertical scrollbar is judged visible, and 2 otherwise. For example,
    ''' Width 600 with 400 used and no scrollbar gives 198. The width is only set while the used
    ''' width is below the grid width plus 100 (plus 80 for dgR).
    ''' </summary>
    Public Sub _resize()
        Try
            Dim intWidthUsed As Integer = 0
            If Not split.Panel1Collapsed Then
                For Each col As DataGridViewColumn In dg.Columns
                    If col.Index = _colMax() Then
                        If intWidthUsed < dg.Width + 100 Then col.Width = dg.Width - intWidthUsed - IIf(_VscrollIsVisible(dg), 18, 2)
                    Else
                        intWidthUsed += IIf(col.Visible, col.Width, 0)
                    End If
                Next
            End If
            If Not split.Panel2Collapsed Then
                intWidthUsed = 0
                For Each col As DataGridViewColumn In dgR.Columns
                    If col.Index = _colMax() Then
                        If intWidthUsed < dgR.Width + 80 Then col.Width = dgR.Width - intWidthUsed - IIf(_VscrollIsVisible(dgR), 18, 2)
                    Else
                        intWidthUsed += IIf(col.Visible, col.Width, 0)
                    End If
                Next
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Treated as visible when the row count including partly shown rows differs from the count of
    ''' fully shown rows. For example, 9 full rows plus 1 partial row gives True.
    ''' </summary>
    Public Function _VscrollIsVisible(ByVal pDG As DataGridView) As Boolean
        Return Not (pDG.DisplayedRowCount(True) = pDG.DisplayedRowCount(False))
    End Function

    ''' <summary>
    ''' Reapplies the stored filter, for example after rows have been reloaded.
    ''' </summary>
    Public Sub _filterRestore()
        _filter(_fltrCols, _fltrVals)
    End Sub

    Public Function _filterOn() As Boolean
        Return _fltrCols.Length > 0
    End Function

    ''' <summary>
    ''' Hides rows whose cell in column pCols(i) equals any "^"-separated value in pVals(i). For
    ''' example, pCols {2} with pVals {"X^Y"} hides the rows whose column 2 holds "X" or "Y". Each
    ''' row of dgR at the same index gets the same visibility.
    ''' </summary>
    Public Sub _filter(ByVal pCols() As Integer, ByVal pVals() As String)
        _fltrCols = pCols : _fltrVals = pVals
        Dim arr() As String = {}
        Dim blnHit As Boolean = True
        Dim intCol As Integer = -1
        For Each row As DataGridViewRow In dg.Rows
            blnHit = True
            For i = 0 To pCols.Length - 1
                intCol = pCols(i)
                arr = pVals(i).Split("^"c)
                For ii = 0 To arr.Length - 1
                    If row.Cells(intCol).Value = arr(ii) Then blnHit = False : Exit For
                Next ii
                row.Visible = blnHit
                dgR.Rows(row.Index).Visible = blnHit
            Next i
        Next row
        RaiseEvent _filterEnd(_fltrCols.Length > 0)
    End Sub

    ''' <summary>
    ''' Shows every row of both grids and empties the stored filter, so _filterOn then returns
    ''' False.
    ''' </summary>
    Public Sub _filterClear()
        For i = 0 To dg.Rows.Count - 1
            dg.Rows(i).Visible = True
            dgR.Rows(i).Visible = True
        Next i
        ReDim _fltrCols(-1)
        ReDim _fltrVals(-1)
        RaiseEvent _filterEnd(False)
    End Sub

    ''' <summary>
    ''' The table is sized to dg's columns, all set to Arrow, and Hand is set for each listed index.
    ''' Indexes outside the grid are ignored.
    ''' </summary>
    Public Sub _setCursorsHand(ByVal pCols() As Integer)
        ReDim _colCursors(dg.ColumnCount - 1)
        For i = 0 To _colCursors.Length - 1
            _colCursors(i) = System.Windows.Forms.Cursors.Arrow
        Next
        For i = 0 To dg.Columns.Count - 1
            If Array.IndexOf(pCols, i) > -1 Then _colCursors(i) = Cursors.Hand
        Next
    End Sub

    ''' <summary>
    ''' pCursor runs parallel to pCols. Indexes past the last column are skipped.
    ''' </summary>
    Public Sub _setColumnCursors(ByVal pCols() As Integer, ByVal pCursor() As System.Windows.Forms.Cursor)
        ReDim _colCursors(dg.Columns.Count - 1)
        For i As Integer = 0 To _colCursors.Length - 1
            _colCursors(i) = System.Windows.Forms.Cursors.Arrow
        Next
        For i As Integer = 0 To pCols.Length - 1
            If pCols(i) <= dg.Columns.Count - 1 Then _colCursors(pCols(i)) = pCursor(i)
        Next
    End Sub

    Private Sub dg_CellMouseEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg.CellMouseEnter
        _cellMouseEnter(dg, e)
    End Sub

    Private Sub dgR_CellMouseEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgR.CellMouseEnter
        _cellMouseEnter(dgR, e)
    End Sub

    ''' <summary>
    ''' Records the hovered cell. For the header row or past the last row, it calls F._cursorArrow
    ''' and raises _dgHeadEnter. Otherwise it acts only when a cursor table exists: if the grid is
    ''' disabled it calls F._cursorArrow, and for a column inside the table it calls F._cursorHand
    ''' when the entry is Hand and F._cursorArrow for any other entry.
    ''' </summary>
    Private Sub _cellMouseEnter(ByRef pDG As DataGridView, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)
        Try
            _clickCol = e.ColumnIndex : _clickRow = e.RowIndex
            _toolTip = ""
            If e.RowIndex < 0 Then _toolTip = pDG.Columns(e.ColumnIndex).ToolTipText
            If e.RowIndex < 0 Or e.RowIndex >= pDG.RowCount Then
                F._cursorArrow()
                RaiseEvent _dgHeadEnter(_clickCol, _clickRow, _toolTip)
            Else
                If _colCursors Is Nothing Then Exit Sub
                If Not _enabled Then F._cursorArrow() : Exit Sub
                If e.ColumnIndex < _colCursors.Length Then
                    If _colCursors(e.ColumnIndex) = System.Windows.Forms.Cursors.Hand Then
                        F._cursorHand()
                    Else
                        F._cursorArrow()
                    End If
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub dg_CellLeave(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg.CellMouseLeave
        F._cursorArrow()
    End Sub

    Private Sub dgR_CellLeave(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgR.CellMouseLeave
        F._cursorArrow()
    End Sub

    ''' <summary>
    ''' Removes the row from each grid in its own Try, so a missing row in one grid does not stop
    ''' the other removal.
    ''' </summary>
    Public Sub _deleteRow(ByVal pRow As Integer)
        Try : dg.Rows.RemoveAt(pRow) : Catch ex As Exception : End Try
        Try : dgR.Rows.RemoveAt(pRow) : Catch ex As Exception : End Try
    End Sub

End Class
