''' <summary>
''' Shows log lines in a read-only two-column grid, with the newest entry on top. Entries live in
''' the _ds array of _datSource objects, and the grid is bound to it through columns built on Load.
''' AddItem, _clear and _dgRefresh each reassign Grid.DataSource so the grid shows the array's
''' current contents. The copy and report actions read the rows back from the grid rather than from
''' _ds.
''' </summary>
Public Class uc__log
    Private _ds() As _datSource = New _datSource() {}
    ''' <summary>
    ''' Kept empty so that _dgRefresh can bind to a different object before it rebinds _ds.
    ''' </summary>
    Private _dsNull() As _datSource = New _datSource() {}
    Private _lastRowCount As Integer = -1
    Private _rcLast As Long = 0

    Public Class _datSource
        Private _idx As String
        Private _dat As String
        Public Sub New(ByVal pIdx As String, ByVal pDat As String)
            _idx = pIdx
            _dat = pDat
        End Sub

        Public Property Index() As String
            Get
                Return _idx
            End Get
            Set(ByVal value As String)
                _idx = value
            End Set
        End Property

        Public Property Text() As String
            Get
                Return _dat
            End Get
            Set(ByVal value As String)
                _dat = value
            End Set
        End Property
    End Class

    Public Sub SetTitleAndIndexVisibility(ByVal pTitle As String, ByVal pShowindex As Boolean)
        lTitle.Text = " " & pTitle
        Grid.Columns.Item(0).Visible = pShowindex
    End Sub
    Private Sub uc__log_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Columns of its own: each rebinding of _ds drops generated ones, with their width and Fill.
        Grid.AutoGenerateColumns = False
        ' DataPropertyName must match the _datSource property names Index and Text, or the cells
        ' stay blank.
        Grid.Columns.Add(New DataGridViewTextBoxColumn With {.DataPropertyName = "Index"})
        Grid.Columns.Add(New DataGridViewTextBoxColumn With {.DataPropertyName = "Text"})
        _dgRefresh()
        Grid.RowHeadersVisible = False
        Grid.ColumnHeadersVisible = False
        Grid.Font = New Font("Lucida Console", 7, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Grid.RowTemplate.Height = 18 ' Mono draws no cell text in a lower row
        ' Width for the four-digit index text that AddItem produces.
        Grid.Columns(0).Width = 35
        Grid.Columns(1).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        Grid.GridColor = Color.White
        Grid.RowsDefaultCellStyle.Padding = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Grid.AlternatingRowsDefaultCellStyle.BackColor = Color.GhostWhite
        Grid.AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.None
        Grid.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.None
        Grid.ReadOnly = True
        Grid.AllowUserToResizeRows = False
        Grid.AllowUserToResizeColumns = False
    End Sub
    Private Sub btnLogCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLogCopy.Click
        CopyToClipboard()
    End Sub
    Private Sub btnLogClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLogClear.Click
        _clear()
    End Sub
    Private Sub btnReport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReport.Click
        If Grid.Rows.Count < 1 Then
            MsgBox("No data in log, can not copy to the clipboard.", MsgBoxStyle.OkOnly, "No Data in Log")
            Exit Sub
        End If
        Try
            Dim dgr As New uc__ancestor_dg
            dgr._formatGrid("Log Items")
            Me.Cursor = Cursors.WaitCursor
            For Each r As DataGridViewRow In Grid.Rows
                ' The index is passed as a string and the text as the raw cell value.
                dgr._add(New Object() {r.Cells.Item(0).Value.ToString, r.Cells.Item(1).Value})
            Next
            Dim rpt = New _cReport("S-R Log", dgr.dg, False)
            Dim d As New dlg_report
            d._init(rpt)
            Me.Cursor = Cursors.Arrow
            d.ShowDialog(Me)
            d.Dispose()
        Catch ex As Exception
        End Try
        ' Runs after the Try block as well, so the cursor is reset even when building or showing
        ' the report throws.
        Me.Cursor = Cursors.Arrow
    End Sub

    Public Sub AddItem(ByVal pS As String)
        Grid.SuspendLayout()
        ' Reversing, growing by one and reversing again puts the new entry first; for example,
        ' [0002,0001] becomes [0001,0002], then [0001,0002,0003], then [0003,0002,0001].
        Array.Reverse(_ds)
        ReDim Preserve _ds(_ds.Length)
        ' The number is the new length, so numbering restarts at 0001 after _clear.
        _ds(_ds.Length - 1) = New _datSource((_ds.Length).ToString("0000"), pS)
        Array.Reverse(_ds)
        ' ReDim Preserve produced a new array, so this assignment makes the grid bind to the grown
        ' array.
        Grid.DataSource = _ds
        Grid.ClearSelection()
        Grid.ResumeLayout()
    End Sub

    Public Sub _dgRefresh()
        ' Binding the empty array first means the next assignment changes DataSource even when _ds
        ' is the same array, which makes the grid read it again.
        Grid.DataSource = _dsNull
        Grid.DataSource = _ds
        Grid.ClearSelection()
    End Sub

    Public Sub _clear()
        ' Leaves a zero-length array rather than Nothing, so the grid still has a valid source to
        ' bind.
        ReDim _ds(-1)
        Grid.DataSource = _ds
    End Sub

    Public Sub CopyToClipboard()
        If Grid.Rows.Count < 1 Then
            MsgBox("No data to copy", MsgBoxStyle.OkOnly, "Log empty")
            Exit Sub
        End If
        Dim s As String = ""
        Me.Cursor = Cursors.WaitCursor
        For Each r As DataGridViewRow In Grid.Rows
            s += r.Cells(0).Value + vbTab + r.Cells(1).Value + vbNewLine
        Next
        ' Ends the text with two blank lines and the application name, with underscores shown as
        ' spaces, followed by the version.
        s += vbNewLine + vbNewLine + MainForm._appName.Replace("_", " ") & " " & MainForm._appVer
        Clipboard.SetText(s)
        Me.Cursor = Cursors.Arrow
    End Sub

    Private Sub btnMenu_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMenu.MouseEnter
        btnMenu.ToolTipText = lTitle.Text & " Menu..." & vbCrLf & "Copy / Clear / Report"
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
    End Sub
End Class
