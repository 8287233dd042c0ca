<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucAttend
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.split = New System.Windows.Forms.SplitContainer
        Me.ts = New System.Windows.Forms.ToolStrip
        Me.btnReport = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator
        Me.btnPref = New System.Windows.Forms.ToolStripDropDownButton
        Me.btnFilter = New System.Windows.Forms.ToolStripMenuItem
        Me.btnFilterClear = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator
        Me.btnSort = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.btnShowHide = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator
        Me.btnRefresh = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator
        Me.btnSearch = New System.Windows.Forms.ToolStripButton
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel
        Me.lMonthYear = New System.Windows.Forms.ToolStripLabel
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.btnChooseMonth = New System.Windows.Forms.ToolStripButton
        Me.lNoRecords = New System.Windows.Forms.Label
        Me.pnlSummary = New System.Windows.Forms.TableLayoutPanel
        Me.lSum = New System.Windows.Forms.Label
        Me.dgS = New System.Windows.Forms.DataGridView
        Me.dg = New FentaNo.uo_DGV
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.btnShowTestCount = New System.Windows.Forms.ToolStripMenuItem
        Me.split.Panel1.SuspendLayout()
        Me.split.Panel2.SuspendLayout()
        Me.split.SuspendLayout()
        Me.ts.SuspendLayout()
        Me.pnlSummary.SuspendLayout()
        CType(Me.dgS, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'split
        '
        Me.split.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.split.BackColor = System.Drawing.Color.DarkSlateGray
        Me.split.FixedPanel = System.Windows.Forms.FixedPanel.Panel2
        Me.split.IsSplitterFixed = True
        Me.split.Location = New System.Drawing.Point(0, 0)
        Me.split.Margin = New System.Windows.Forms.Padding(0)
        Me.split.Name = "split"
        Me.split.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'split.Panel1
        '
        Me.split.Panel1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.split.Panel1.Controls.Add(Me.ts)
        Me.split.Panel1.Controls.Add(Me.lNoRecords)
        Me.split.Panel1.Controls.Add(Me.dg)
        '
        'split.Panel2
        '
        Me.split.Panel2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.split.Panel2.Controls.Add(Me.pnlSummary)
        Me.split.Size = New System.Drawing.Size(800, 200)
        Me.split.SplitterDistance = 174
        Me.split.SplitterWidth = 1
        Me.split.TabIndex = 32
        '
        'ts
        '
        Me.ts.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ts.AutoSize = False
        Me.ts.BackColor = System.Drawing.Color.Gainsboro
        Me.ts.Dock = System.Windows.Forms.DockStyle.None
        Me.ts.GripMargin = New System.Windows.Forms.Padding(0)
        Me.ts.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ts.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnReport, Me.ToolStripSeparator5, Me.btnPref, Me.ToolStripSeparator6, Me.btnRefresh, Me.ToolStripSeparator7, Me.btnSearch, Me.ToolStripLabel1, Me.lMonthYear, Me.ToolStripSeparator4, Me.btnChooseMonth})
        Me.ts.Location = New System.Drawing.Point(0, 0)
        Me.ts.Name = "ts"
        Me.ts.Padding = New System.Windows.Forms.Padding(0)
        Me.ts.ShowItemToolTips = False
        Me.ts.Size = New System.Drawing.Size(800, 25)
        Me.ts.TabIndex = 20
        Me.ts.Text = "ToolStrip1"
        '
        'btnReport
        '
        Me.btnReport.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btnReport.ForeColor = System.Drawing.Color.Navy
        Me.btnReport.Image = My.Resources.Resources.it5_btn_report
        Me.btnReport.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnReport.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnReport.Margin = New System.Windows.Forms.Padding(0, 1, 10, 2)
        Me.btnReport.Name = "btnReport"
        Me.btnReport.Size = New System.Drawing.Size(92, 22)
        Me.btnReport.Text = "Report"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 25)
        '
        'btnPref
        '
        Me.btnPref.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btnPref.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnFilter, Me.btnFilterClear, Me.ToolStripSeparator8, Me.btnSort, Me.ToolStripSeparator2, Me.btnShowHide, Me.ToolStripSeparator1, Me.btnShowTestCount})
        Me.btnPref.ForeColor = System.Drawing.Color.Navy
        Me.btnPref.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnPref.Name = "btnPref"
        Me.btnPref.Size = New System.Drawing.Size(81, 22)
        Me.btnPref.Text = "Preferences"
        Me.btnPref.ToolTipText = "Filter, Search, Sort," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Show/Hide Data"
        '
        'btnFilter
        '
        Me.btnFilter.ForeColor = System.Drawing.Color.Navy
        Me.btnFilter.Image = My.Resources.Resources.it5_filter
        Me.btnFilter.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnFilter.Name = "btnFilter"
        Me.btnFilter.Size = New System.Drawing.Size(225, 32)
        Me.btnFilter.Text = "Filter ( Add / Change Filter )"
        '
        'btnFilterClear
        '
        Me.btnFilterClear.ForeColor = System.Drawing.Color.Navy
        Me.btnFilterClear.Image = My.Resources.Resources.it5_filter
        Me.btnFilterClear.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnFilterClear.Name = "btnFilterClear"
        Me.btnFilterClear.Size = New System.Drawing.Size(225, 32)
        Me.btnFilterClear.Text = "Filter ( Clear All Filters )"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(222, 6)
        '
        'btnSort
        '
        Me.btnSort.ForeColor = System.Drawing.Color.Navy
        Me.btnSort.Image = My.Resources.Resources.it5_sort
        Me.btnSort.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnSort.Name = "btnSort"
        Me.btnSort.Size = New System.Drawing.Size(225, 32)
        Me.btnSort.Text = "Sort"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(222, 6)
        '
        'btnShowHide
        '
        Me.btnShowHide.ForeColor = System.Drawing.Color.Navy
        Me.btnShowHide.Image = My.Resources.Resources.it5_list
        Me.btnShowHide.Name = "btnShowHide"
        Me.btnShowHide.Size = New System.Drawing.Size(225, 32)
        Me.btnShowHide.Text = "Show / Hide Data"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 25)
        '
        'btnRefresh
        '
        Me.btnRefresh.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btnRefresh.ForeColor = System.Drawing.Color.Navy
        Me.btnRefresh.Image = My.Resources.Resources.it5_process_blue
        Me.btnRefresh.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnRefresh.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnRefresh.Name = "btnRefresh"
        Me.btnRefresh.Size = New System.Drawing.Size(65, 22)
        Me.btnRefresh.Text = "Refresh"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(6, 25)
        '
        'btnSearch
        '
        Me.btnSearch.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btnSearch.ForeColor = System.Drawing.Color.Navy
        Me.btnSearch.Image = My.Resources.Resources.it5_btn_search
        Me.btnSearch.ImageTransparentColor = System.Drawing.Color.White
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.Size = New System.Drawing.Size(62, 22)
        Me.btnSearch.Text = "Search"
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.ForeColor = System.Drawing.Color.Navy
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(92, 22)
        Me.ToolStripLabel1.Text = "Current Month: "
        '
        'lMonthYear
        '
        Me.lMonthYear.Name = "lMonthYear"
        Me.lMonthYear.Size = New System.Drawing.Size(71, 22)
        Me.lMonthYear.Text = "Month/Year"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 25)
        '
        'btnChooseMonth
        '
        Me.btnChooseMonth.ForeColor = System.Drawing.Color.Navy
        Me.btnChooseMonth.Image = My.Resources.Resources.i_t5_calendar
        Me.btnChooseMonth.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnChooseMonth.Name = "btnChooseMonth"
        Me.btnChooseMonth.Size = New System.Drawing.Size(107, 22)
        Me.btnChooseMonth.Text = "Change Month"
        '
        'lNoRecords
        '
        Me.lNoRecords.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lNoRecords.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lNoRecords.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lNoRecords.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lNoRecords.ForeColor = System.Drawing.Color.Navy
        Me.lNoRecords.Location = New System.Drawing.Point(315, 78)
        Me.lNoRecords.Name = "lNoRecords"
        Me.lNoRecords.Size = New System.Drawing.Size(170, 38)
        Me.lNoRecords.TabIndex = 28
        Me.lNoRecords.Text = "No Records"
        Me.lNoRecords.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lNoRecords.Visible = False
        '
        'pnlSummary
        '
        Me.pnlSummary.ColumnCount = 2
        Me.pnlSummary.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 100.0!))
        Me.pnlSummary.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.pnlSummary.Controls.Add(Me.lSum, 0, 0)
        Me.pnlSummary.Controls.Add(Me.dgS, 1, 0)
        Me.pnlSummary.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlSummary.Location = New System.Drawing.Point(0, 0)
        Me.pnlSummary.Margin = New System.Windows.Forms.Padding(0)
        Me.pnlSummary.Name = "pnlSummary"
        Me.pnlSummary.RowCount = 1
        Me.pnlSummary.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.pnlSummary.Size = New System.Drawing.Size(800, 25)
        Me.pnlSummary.TabIndex = 8
        '
        'lSum
        '
        Me.lSum.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lSum.ForeColor = System.Drawing.Color.Navy
        Me.lSum.Location = New System.Drawing.Point(3, 0)
        Me.lSum.Name = "lSum"
        Me.lSum.Size = New System.Drawing.Size(94, 25)
        Me.lSum.TabIndex = 7
        Me.lSum.Text = "Summary"
        Me.lSum.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'dgS
        '
        Me.dgS.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.dgS.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgS.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgS.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgS.Location = New System.Drawing.Point(100, 0)
        Me.dgS.Margin = New System.Windows.Forms.Padding(0)
        Me.dgS.Name = "dgS"
        Me.dgS.Size = New System.Drawing.Size(700, 25)
        Me.dgS.TabIndex = 6
        '
        'dg
        '
        Me.dg._table = Nothing
        Me.dg.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dg.Location = New System.Drawing.Point(0, 25)
        Me.dg.Margin = New System.Windows.Forms.Padding(0)
        Me.dg.Name = "dg"
        Me.dg.Size = New System.Drawing.Size(354, 161)
        Me.dg.TabIndex = 29
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(222, 6)
        '
        'btnShowTestCount
        '
        Me.btnShowTestCount.CheckOnClick = True
        Me.btnShowTestCount.ForeColor = System.Drawing.Color.Navy
        Me.btnShowTestCount.Name = "btnShowTestCount"
        Me.btnShowTestCount.Size = New System.Drawing.Size(225, 32)
        Me.btnShowTestCount.Text = "ShowTest Count"
        '
        'ucAttend
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Controls.Add(Me.split)
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "ucAttend"
        Me.Size = New System.Drawing.Size(800, 200)
        Me.split.Panel1.ResumeLayout(False)
        Me.split.Panel2.ResumeLayout(False)
        Me.split.ResumeLayout(False)
        Me.ts.ResumeLayout(False)
        Me.ts.PerformLayout()
        Me.pnlSummary.ResumeLayout(False)
        CType(Me.dgS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents split As System.Windows.Forms.SplitContainer
    Friend WithEvents lNoRecords As System.Windows.Forms.Label
    Friend WithEvents ts As System.Windows.Forms.ToolStrip
    Friend WithEvents btnReport As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnPref As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents btnFilter As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnFilterClear As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnSort As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnShowHide As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnRefresh As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnSearch As System.Windows.Forms.ToolStripButton
    Friend WithEvents pnlSummary As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lSum As System.Windows.Forms.Label
    Friend WithEvents dgS As System.Windows.Forms.DataGridView
    Friend WithEvents dg As FentaNo.uo_DGV
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnChooseMonth As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents lMonthYear As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnShowTestCount As System.Windows.Forms.ToolStripMenuItem

End Class
