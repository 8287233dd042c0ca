<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlg_filter
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.cbxAll = New System.Windows.Forms.CheckBox()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.btnFilter = New System.Windows.Forms.ToolStripButton()
        Me.btnClearAll = New System.Windows.Forms.ToolStripButton()
        Me.dgV = New System.Windows.Forms.DataGridView()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.rbExc = New System.Windows.Forms.RadioButton()
        Me.rbInc = New System.Windows.Forms.RadioButton()
        Me.lbCols = New System.Windows.Forms.ListBox()
        Me.Panel1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.dgV, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Panel1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel1.Controls.Add(Me.cbxAll)
        Me.Panel1.Controls.Add(Me.ToolStrip1)
        Me.Panel1.Controls.Add(Me.dgV)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.rbExc)
        Me.Panel1.Controls.Add(Me.rbInc)
        Me.Panel1.Controls.Add(Me.lbCols)
        Me.Panel1.Location = New System.Drawing.Point(12, 12)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(410, 338)
        Me.Panel1.TabIndex = 0
        '
        'cbxAll
        '
        Me.cbxAll.AutoSize = True
        Me.cbxAll.ForeColor = System.Drawing.Color.Navy
        Me.cbxAll.Location = New System.Drawing.Point(213, 13)
        Me.cbxAll.Name = "cbxAll"
        Me.cbxAll.Size = New System.Drawing.Size(107, 17)
        Me.cbxAll.TabIndex = 6
        Me.cbxAll.Text = "Select All / None"
        Me.cbxAll.UseVisualStyleBackColor = True
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackColor = System.Drawing.Color.White
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ToolStrip1.GripMargin = New System.Windows.Forms.Padding(0)
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnFilter, Me.btnClearAll})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 306)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(410, 32)
        Me.ToolStrip1.TabIndex = 5
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'btnFilter
        '
        Me.btnFilter.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btnFilter.ForeColor = System.Drawing.Color.Navy
        Me.btnFilter.Image = My.Resources.Resources.it5_filter
        Me.btnFilter.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnFilter.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnFilter.Margin = New System.Windows.Forms.Padding(0, 1, 10, 2)
        Me.btnFilter.Name = "btnFilter"
        Me.btnFilter.Size = New System.Drawing.Size(58, 29)
        Me.btnFilter.Text = "Filter"
        '
        'btnClearAll
        '
        Me.btnClearAll.ForeColor = System.Drawing.Color.Navy
        Me.btnClearAll.Image = My.Resources.Resources.it5_process_blue
        Me.btnClearAll.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnClearAll.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnClearAll.Margin = New System.Windows.Forms.Padding(10, 1, 0, 2)
        Me.btnClearAll.Name = "btnClearAll"
        Me.btnClearAll.Size = New System.Drawing.Size(104, 29)
        Me.btnClearAll.Text = "Clear All Filters"
        '
        'dgV
        '
        Me.dgV.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.dgV.BackgroundColor = System.Drawing.Color.White
        Me.dgV.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.dgV.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgV.Location = New System.Drawing.Point(204, 34)
        Me.dgV.Name = "dgV"
        Me.dgV.Size = New System.Drawing.Size(190, 256)
        Me.dgV.TabIndex = 4
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.Navy
        Me.Label2.Location = New System.Drawing.Point(18, 231)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(68, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Filter Method"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.Navy
        Me.Label1.Location = New System.Drawing.Point(18, 14)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(163, 13)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Select Column and Value to Filter"
        '
        'rbExc
        '
        Me.rbExc.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.rbExc.AutoSize = True
        Me.rbExc.ForeColor = System.Drawing.Color.Navy
        Me.rbExc.Location = New System.Drawing.Point(21, 270)
        Me.rbExc.Name = "rbExc"
        Me.rbExc.Size = New System.Drawing.Size(177, 17)
        Me.rbExc.TabIndex = 1
        Me.rbExc.Text = "Show all except selected values"
        Me.rbExc.UseVisualStyleBackColor = True
        '
        'rbInc
        '
        Me.rbInc.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.rbInc.AutoSize = True
        Me.rbInc.Checked = True
        Me.rbInc.ForeColor = System.Drawing.Color.Navy
        Me.rbInc.Location = New System.Drawing.Point(21, 247)
        Me.rbInc.Name = "rbInc"
        Me.rbInc.Size = New System.Drawing.Size(151, 17)
        Me.rbInc.TabIndex = 1
        Me.rbInc.TabStop = True
        Me.rbInc.Text = "Show only selected values"
        Me.rbInc.UseVisualStyleBackColor = True
        '
        'lbCols
        '
        Me.lbCols.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lbCols.BackColor = System.Drawing.Color.White
        Me.lbCols.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbCols.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbCols.ForeColor = System.Drawing.Color.Black
        Me.lbCols.FormattingEnabled = True
        Me.lbCols.ItemHeight = 15
        Me.lbCols.Location = New System.Drawing.Point(21, 34)
        Me.lbCols.Name = "lbCols"
        Me.lbCols.Size = New System.Drawing.Size(173, 182)
        Me.lbCols.TabIndex = 0
        '
        'dlg_filter_dg
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ClientSize = New System.Drawing.Size(434, 362)
        Me.Controls.Add(Me.Panel1)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(450, 400)
        Me.Name = "dlg_filter_dg"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Filter Data"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.dgV, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents rbExc As System.Windows.Forms.RadioButton
    Friend WithEvents rbInc As System.Windows.Forms.RadioButton
    Friend WithEvents lbCols As System.Windows.Forms.ListBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents btnFilter As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnClearAll As System.Windows.Forms.ToolStripButton
    Friend WithEvents cbxAll As System.Windows.Forms.CheckBox
    Friend WithEvents dgV As System.Windows.Forms.DataGridView
End Class
