<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class uc__ancestor_dg
    Inherits LorbeVan.uc__ancestor

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.dg = New System.Windows.Forms.DataGridView()
        Me.lFoot = New System.Windows.Forms.Label()
        Me.split = New System.Windows.Forms.SplitContainer()
        Me.tl = New System.Windows.Forms.TableLayoutPanel()
        Me.tlR = New System.Windows.Forms.TableLayoutPanel()
        Me.dgR = New System.Windows.Forms.DataGridView()
        Me.lFootR = New System.Windows.Forms.Label()
        CType(Me.dg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.split.Panel1.SuspendLayout()
        Me.split.Panel2.SuspendLayout()
        Me.split.SuspendLayout()
        Me.tl.SuspendLayout()
        Me.tlR.SuspendLayout()
        CType(Me.dgR, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dg
        '
        Me.dg.AllowUserToAddRows = False
        Me.dg.AllowUserToDeleteRows = False
        Me.dg.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.dg.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dg.CausesValidation = False
        Me.dg.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.Disable
        Me.dg.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dg.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dg.Location = New System.Drawing.Point(0, 0)
        Me.dg.Margin = New System.Windows.Forms.Padding(0)
        Me.dg.MultiSelect = False
        Me.dg.Name = "dg"
        Me.dg.ReadOnly = True
        Me.dg.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dg.ShowCellToolTips = False
        Me.dg.Size = New System.Drawing.Size(194, 120)
        Me.dg.TabIndex = 0
        Me.dg.TabStop = False
        '
        'lFoot
        '
        Me.lFoot.BackColor = System.Drawing.Color.Gainsboro
        Me.lFoot.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lFoot.Font = New System.Drawing.Font("Lucida Console", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lFoot.ForeColor = System.Drawing.Color.Navy
        Me.lFoot.Location = New System.Drawing.Point(0, 120)
        Me.lFoot.Margin = New System.Windows.Forms.Padding(0)
        Me.lFoot.Name = "lFoot"
        Me.lFoot.Padding = New System.Windows.Forms.Padding(3, 0, 0, 1)
        Me.lFoot.Size = New System.Drawing.Size(194, 16)
        Me.lFoot.TabIndex = 0
        Me.lFoot.Text = "Footer"
        Me.lFoot.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'split
        '
        Me.split.BackColor = System.Drawing.Color.SteelBlue
        Me.split.Dock = System.Windows.Forms.DockStyle.Fill
        Me.split.Location = New System.Drawing.Point(0, 0)
        Me.split.Margin = New System.Windows.Forms.Padding(0)
        Me.split.Name = "split"
        '
        'split.Panel1
        '
        Me.split.Panel1.Controls.Add(Me.tl)
        '
        'split.Panel2
        '
        Me.split.Panel2.BackColor = System.Drawing.Color.Transparent
        Me.split.Panel2.Controls.Add(Me.tlR)
        Me.split.Size = New System.Drawing.Size(223, 136)
        Me.split.SplitterDistance = 194
        Me.split.TabIndex = 2
        '
        'tl
        '
        Me.tl.ColumnCount = 1
        Me.tl.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tl.Controls.Add(Me.dg, 0, 0)
        Me.tl.Controls.Add(Me.lFoot, 0, 1)
        Me.tl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tl.Location = New System.Drawing.Point(0, 0)
        Me.tl.Margin = New System.Windows.Forms.Padding(0)
        Me.tl.Name = "tl"
        Me.tl.RowCount = 2
        Me.tl.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tl.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 16.0!))
        Me.tl.Size = New System.Drawing.Size(194, 136)
        Me.tl.TabIndex = 1
        '
        'tlR
        '
        Me.tlR.ColumnCount = 1
        Me.tlR.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlR.Controls.Add(Me.dgR, 0, 0)
        Me.tlR.Controls.Add(Me.lFootR, 0, 1)
        Me.tlR.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlR.Location = New System.Drawing.Point(0, 0)
        Me.tlR.Margin = New System.Windows.Forms.Padding(0)
        Me.tlR.Name = "tlR"
        Me.tlR.RowCount = 2
        Me.tlR.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlR.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 16.0!))
        Me.tlR.Size = New System.Drawing.Size(25, 136)
        Me.tlR.TabIndex = 2
        '
        'dgR
        '
        Me.dgR.AllowUserToAddRows = False
        Me.dgR.AllowUserToDeleteRows = False
        Me.dgR.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.dgR.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgR.CausesValidation = False
        Me.dgR.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.Disable
        Me.dgR.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgR.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgR.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgR.Location = New System.Drawing.Point(0, 0)
        Me.dgR.Margin = New System.Windows.Forms.Padding(0)
        Me.dgR.MultiSelect = False
        Me.dgR.Name = "dgR"
        Me.dgR.ReadOnly = True
        Me.dgR.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dgR.ShowCellToolTips = False
        Me.dgR.Size = New System.Drawing.Size(25, 120)
        Me.dgR.TabIndex = 0
        Me.dgR.TabStop = False
        '
        'lFootR
        '
        Me.lFootR.BackColor = System.Drawing.Color.Gainsboro
        Me.lFootR.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lFootR.Font = New System.Drawing.Font("Lucida Console", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lFootR.ForeColor = System.Drawing.Color.Navy
        Me.lFootR.Location = New System.Drawing.Point(0, 120)
        Me.lFootR.Margin = New System.Windows.Forms.Padding(0)
        Me.lFootR.Name = "lFootR"
        Me.lFootR.Padding = New System.Windows.Forms.Padding(3, 0, 0, 1)
        Me.lFootR.Size = New System.Drawing.Size(25, 16)
        Me.lFootR.TabIndex = 0
        Me.lFootR.Text = "Footer"
        Me.lFootR.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'uc__ancestor_dg
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.BackColor = System.Drawing.Color.Thistle
        Me.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Controls.Add(Me.split)
        Me.Name = "uc__ancestor_dg"
        Me.Size = New System.Drawing.Size(223, 136)
        Me.Controls.SetChildIndex(Me.split, 0)
        CType(Me.dg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.split.Panel1.ResumeLayout(False)
        Me.split.Panel2.ResumeLayout(False)
        Me.split.ResumeLayout(False)
        Me.tl.ResumeLayout(False)
        Me.tlR.ResumeLayout(False)
        CType(Me.dgR, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents dg As System.Windows.Forms.DataGridView
    Friend WithEvents lFoot As System.Windows.Forms.Label
    Friend WithEvents split As System.Windows.Forms.SplitContainer
    Friend WithEvents tl As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents tlR As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents dgR As System.Windows.Forms.DataGridView
    Friend WithEvents lFootR As System.Windows.Forms.Label

End Class
