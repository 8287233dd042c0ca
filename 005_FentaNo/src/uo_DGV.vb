Public Class uo_DGV
    ''' <summary>
    ''' When True, dg_SelectionChanged leaves the selection untouched.
    ''' </summary>
    Public _multiSelect As Boolean = False
    '******************************************************************************
    'PUBLIC VARS
    '******************************************************************************
    Public WithEvents _table As DataTable 'hold datatable data
    '******************************************************************************
    'START CORE FUNCTIONS
    '******************************************************************************
    'initialize data and format
    Public Sub _init(ByRef pDataObject() As Object)

        'vars
        Dim mItem As System.Reflection.PropertyInfo
        Dim mObj As Object
        'create datatable object
        Try
            ' Each call makes a new table, so any sort or filter on the old DefaultView is gone.
            _table = New DataTable
        Catch ex As Exception

        End Try
        'add properties to table
        Try
            ' Column names and types come only from the first element. An empty array throws here,
            ' and any failure stops the remaining columns because the whole loop shares one Try.
            For Each mItem In pDataObject(0).GetType.GetProperties
                _table.Columns.Add(mItem.Name, If(Nullable.GetUnderlyingType(mItem.PropertyType), mItem.PropertyType))
            Next
        Catch ex As Exception

        End Try
        'add all data rows
        Try
            ' One failing row stops all rows after it.
            For Each mObj In pDataObject
                _table.Rows.Add(ConvertToRow(mObj))
            Next
        Catch ex As Exception

        End Try

        'bind columns and rows to grid
        Try
            ' The grid shows _table through its DefaultView, which is why _sort and _filter change
            ' what is displayed.
            dg.DataSource = _table
        Catch ex As Exception

        End Try
        'format grid
        Try
            _dgFormat()
        Catch ex As Exception

        End Try
    End Sub
    'to show or hide columns
    Public Sub _colsShowHide(ByVal pParms As String)

        ' A Nothing string also equals "" in VB, so it exits here too.
        If pParms = "" Then Exit Sub

        Try
            Dim i As String
            Dim s() As String
            ' The format is "name:Y|name:N". Only an exact "Y" shows a column, and anything else
            ' hides it. An entry without ":" fails alone and the rest are still applied.
            For Each i In pParms.Split("|")
                Try
                    s = i.Split(":")
                    Me._colVisible(s(0), s(1) = "Y")
                Catch ex As Exception

                End Try
            Next
        Catch ex As Exception

        End Try

    End Sub

    Public Sub _setVal(ByVal pCol As Object, ByVal pRow As Integer, ByVal pVal As Object)
        Try
            dg.Item(pCol, pRow).value = pVal
        Catch ex As Exception

        End Try
    End Sub

    Public Sub _colWidth(ByVal pCol As Object, ByVal pWidth As Integer)
        Try
            dg.Columns.Item(pCol).Width = pWidth
        Catch ex As Exception

        End Try
    End Sub
    'return column name based on column headtext
    Public Function _colNameFromHeadText(ByVal pHeadText As String) As String
        For Each mCol As DataGridViewColumn In dg.Columns
            ' The match ignores case. It returns "" when no header matches.
            If mCol.HeaderText.ToLower = pHeadText.ToLower Then
                Return mCol.Name
            End If
        Next
        Return ""
    End Function
    '
    'select appropriate row when applicable
    Public Sub _selectRow(ByVal pRow As Integer)
        dg.ClearSelection()

        ' Unless the grid uses FullRowSelect or _multiSelect is True, dg_SelectionChanged clears
        ' this selection as soon as it is made. An out-of-range pRow throws to the caller, since
        ' there is no Try here.
        dg.Rows(pRow).Selected = True
    End Sub
    'clear out row selection
    Public Sub _clearSelection()
        dg.ClearSelection()
    End Sub

    Public Function _getVal(ByVal pCol As Object, ByVal pRow As Object) As Object

        Try
            ' A bad column or row gives Nothing instead of an error.
            Return dg.Item(pCol, pRow).value
        Catch ex As Exception
            Return Nothing
        End Try


    End Function

    'modify grid column title, rarely implemented
    Public Sub _colTitle(ByVal pCol As String, ByVal pTitle As String)
        Try
            dg.Columns.Item(pCol).HeaderText = pTitle
        Catch ex As Exception

        End Try
    End Sub
    'modify visibility of each column
    Public Sub _colVisible(ByVal pCol As String, ByVal pVisible As Boolean)
        Try

            dg.Columns.Item(pCol).Visible = pVisible

        Catch ex As Exception

        End Try
    End Sub
    'make last visible column stretch, rarely implemented
    Public Sub _colLastFill()
        'for last visible column show "fill" so it takes up all remaining space
        For mCol As Integer = dg.ColumnCount - 1 To 0 Step -1
            If dg.Columns(mCol).Visible = True Then
                dg.Columns(mCol).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
                Exit For
            End If
        Next
        'however always maintain more than one column visible
        Dim mCnt As Integer
        mCnt = 0
        ' Counting from the right, every visible column after the first one found goes back to
        ' DisplayedCells, so only the last visible column keeps Fill. With A, B visible and C
        ' hidden, B fills and A sizes to its cells.
        For mCol As Integer = dg.ColumnCount - 1 To 0 Step -1
            If dg.Columns(mCol).Visible = True Then
                mCnt = mCnt + 1
                If mCnt > 1 Then
                    dg.Columns(mCol).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
                End If
            End If
        Next
    End Sub
    Public Function RowCount() As Integer
        Return dg.RowCount
    End Function
    Public Function Rows() As DataGridViewRowCollection
        Return dg.Rows
    End Function
    'END CORE FUNCTIONS
    '******************************************************************************

    '******************************************************************************
    'COLUMN MANIPULATION
    '******************************************************************************
    'converts object to datarow which can fit into datatable
    Private Function ConvertToRow(ByVal Obj As Object) As DataRow

        'vars
        Dim mProp() As System.Reflection.PropertyInfo
        Dim mItem As System.Reflection.PropertyInfo

        ' NewRow takes the schema of the current _table, so _table must already hold its columns.
        ConvertToRow = _table.NewRow

        Try
            mProp = Obj.GetType.GetProperties
            For Each mItem In mProp
                Try
                    ' Each property has its own Try, so a property without a matching column, or
                    ' one whose value the column rejects, leaves that cell DBNull and the rest
                    ' still fill.
                    ConvertToRow.Item(mItem.Name) = mItem.GetValue(Obj, Nothing)
                Catch ex As Exception

                End Try
            Next
        Catch ex As Exception

        End Try

    End Function
    '******************************************************************************
    'DATA MANIPULATION
    '******************************************************************************
    Public Sub _sort(ByVal pSort As String)
        ' An empty string keeps the current sort rather than clearing it.
        If pSort = "" Then Exit Sub
        Try
            _table.DefaultView.Sort = pSort
        Catch ex As Exception

        End Try
    End Sub
    'filter grid based on simple string expression
    Public Sub _filter(ByVal pFilter As String)
        ' An empty filter leaves the current filter in place. Use _filterClear to remove it.
        If pFilter = "" Then Exit Sub

        Try
            ' A row still in edit from values written into its cells would be filtered on its old
            ' values, so the edit is ended first. An invalid expression is swallowed and the
            ' previous filter stays.
            dg.BindingContext(_table).EndCurrentEdit()
            _table.DefaultView.RowFilter = pFilter
        Catch ex As Exception

        End Try
    End Sub
    Public Sub _filterClear(ByVal pName As String)
        'write filter state
        F.R.write("filter_" & pName & "_vals", "")
        F.R.write("filter_" & pName & "_parms", "")

        'clear filter
        _table.DefaultView.RowFilter = ""
    End Sub
    '******************************************************************************
    'EVENT HANDLING
    '******************************************************************************
    Private Sub dg_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dg.SelectionChanged
        If _multiSelect = True Then Exit Sub
        If dg.SelectionMode <> DataGridViewSelectionMode.FullRowSelect Then
            dg.ClearSelection()
        End If

    End Sub
    '******************************************************************************
    'control data grid cell click
    Private Sub dg_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg.CellClick
        ' .NET also raises CellClick for header cells (RowIndex -1), Mono does not; a column header
        ' click reaches _dgCellClick once, with row -1, from dg_ColumnHeaderMouseClick, so
        ' handlers must check the row before using it as an index.
        If e.RowIndex < 0 Then Exit Sub
        RaiseEvent _dgCellClick(e.ColumnIndex, e.RowIndex)
    End Sub
    Private Sub dg_ColumnHeaderMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dg.ColumnHeaderMouseClick
        RaiseEvent _dgColHeadClick(e.ColumnIndex)
        RaiseEvent _dgCellClick(e.ColumnIndex, -1)
    End Sub

    Public Event _dgCellClick(ByVal pCol As Integer, ByVal pRow As Integer)
    Public Event _dgColHeadClick(ByVal pCol As Integer)
    '******************************************************************************
    'FORMATTING
    '******************************************************************************
    'format data grid, this control's own when none is given
    Private Sub _dgFormat(Optional ByVal dg As DataGridView = Nothing)
        If dg Is Nothing Then dg = Me.dg
        ' With no columns, the last-column Fill step throws and is caught, and every style before
        ' it has already been applied.
        Try
            'style formats
            Dim mCellStyle As DataGridViewCellStyle
            Dim mColStyle As DataGridViewCellStyle

            'basics
            dg.BorderStyle = BorderStyle.None
            dg.AllowUserToAddRows = False
            dg.AllowUserToDeleteRows = False
            dg.AllowUserToOrderColumns = False
            dg.AllowUserToResizeRows = False
            dg.AllowUserToResizeColumns = True

            dg.BackColor = Color.WhiteSmoke
            dg.GridColor = Color.FromArgb(212, 202, 202)
            dg.BackgroundColor = Color.WhiteSmoke

            'header style
            mColStyle = New DataGridViewCellStyle
            mColStyle.BackColor = Color.FromArgb(206, 210, 218)
            mColStyle.ForeColor = Color.Navy
            mColStyle.Font = New Font("Arial", 8, FontStyle.Regular, GraphicsUnit.Point, 0)
            mColStyle.WrapMode = DataGridViewTriState.True
            dg.ColumnHeadersDefaultCellStyle = mColStyle
            dg.ColumnHeadersBorderStyle = DataGridViewHeaderBorderStyle.None

            dg.ColumnHeadersHeight = 20

            dg.ColumnHeadersDefaultCellStyle.ForeColor = Color.Navy

            dg.RowHeadersVisible = False
            'row style
            mCellStyle = New DataGridViewCellStyle
            mCellStyle.BackColor = Color.White
            mCellStyle.ForeColor = Color.Black
            ' On alternating rows this back color overrides the White from RowsDefaultCellStyle.
            dg.AlternatingRowsDefaultCellStyle.BackColor = Color.GhostWhite
            mCellStyle.Font = New Font("Microsoft Sans Serif", 8, FontStyle.Regular, GraphicsUnit.Point, 0)
            dg.RowsDefaultCellStyle = mCellStyle

            'all style
            For Each mCol As DataGridViewColumn In dg.Columns
                mCol.DefaultCellStyle.Alignment = DataGridViewContentAlignment.TopLeft
                ' Read-only is set per column, so columns added after this call stay editable.
                mCol.ReadOnly = True
                mCol.AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
                mCol.DefaultCellStyle.Padding = New Padding(2)
            Next


            dg.BackgroundColor = Color.FromArgb(206, 210, 218)

            dg.ScrollBars = ScrollBars.Both

            dg.BorderStyle = BorderStyle.None
            dg.BackgroundColor = Color.GhostWhite

            'make last column auto fill by default
            dg.Columns(dg.ColumnCount - 1).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill

        Catch ex As Exception

        End Try
    End Sub
    'format summary data grid
    Public Sub _dgFormatSummary(ByRef pDG As DataGridView, ByVal pCnt() As String, ByVal pTyp() As String)
        'basics
        pDG.RowHeadersVisible = False
        pDG.ColumnCount = pCnt.Length
        Me._dgFormat(pDG)
        'set style 
        pDG.AlternatingRowsDefaultCellStyle.BackColor = Nothing
        pDG.ColumnHeadersVisible = False
        pDG.ReadOnly = True

        'insert data
        pDG.Rows.Clear()
        pDG.Rows.Add()
        Dim mCol As Integer
        ' pTyp must be no longer than pCnt, because ColumnCount comes from pCnt and there is no
        ' Try.
        For mCol = 0 To pTyp.Length - 1
            pDG.Item(mCol, 0).Value = pTyp(mCol)
            pDG.Item(mCol, 0).Style.Padding = New Padding(0, 0, 0, 0) ' Mono draws no text in a row that it doesn't fit
            pDG.Item(mCol, 0).Style.BackColor = Color.WhiteSmoke
            pDG.Item(mCol, 0).Style.ForeColor = Color.Navy
        Next
        pDG.Rows.Add()
        For mCol = 0 To pCnt.Length - 1
            pDG.Item(mCol, 1).Value = pCnt(mCol)
        Next
        pDG.ClearSelection()
        'make last column fill 
        pDG.Columns(pDG.ColumnCount - 1).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill

        pDG.AutoResizeRows()
        pDG.AutoResizeColumns()
        ' Row heights are set after AutoResizeRows so the resize does not replace them.
        pDG.Rows.Item(0).Height = 20
        pDG.Rows.Item(1).Height = 20
        pDG.ScrollBars = ScrollBars.None
    End Sub
    '******************************************************************************
    'EVENT HANDLING
    '******************************************************************************
    'flag to signal a sort occurred
    Private Sub dg_Sorted(ByVal sender As Object, ByVal e As System.EventArgs) Handles dg.Sorted
        RaiseEvent _sorted()
    End Sub
    'this is a form level event, do not comment
    Public Event _sorted()
End Class
