<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlg_sort
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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
        Me.cb1 = New System.Windows.Forms.ComboBox
        Me.cb4 = New System.Windows.Forms.ComboBox
        Me.cb3 = New System.Windows.Forms.ComboBox
        Me.cb2 = New System.Windows.Forms.ComboBox
        Me.l1 = New System.Windows.Forms.Label
        Me.l2 = New System.Windows.Forms.Label
        Me.l3 = New System.Windows.Forms.Label
        Me.l4 = New System.Windows.Forms.Label
        Me.rbDesc = New System.Windows.Forms.RadioButton
        Me.rbAsc = New System.Windows.Forms.RadioButton
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip
        Me.btnSort = New System.Windows.Forms.ToolStripButton
        Me.cbxDefault = New System.Windows.Forms.CheckBox
        Me.Panel1.SuspendLayout()
        Me.ToolStrip2.SuspendLayout()
        Me.SuspendLayout()
        '
        'cb1
        '
        Me.cb1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cb1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cb1.FormattingEnabled = True
        Me.cb1.Location = New System.Drawing.Point(9, 22)
        Me.cb1.Name = "cb1"
        Me.cb1.Size = New System.Drawing.Size(228, 21)
        Me.cb1.TabIndex = 1
        Me.cb1.TabStop = False
        '
        'cb4
        '
        Me.cb4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cb4.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cb4.FormattingEnabled = True
        Me.cb4.Location = New System.Drawing.Point(9, 157)
        Me.cb4.Name = "cb4"
        Me.cb4.Size = New System.Drawing.Size(228, 21)
        Me.cb4.TabIndex = 1
        Me.cb4.TabStop = False
        '
        'cb3
        '
        Me.cb3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cb3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cb3.FormattingEnabled = True
        Me.cb3.Location = New System.Drawing.Point(9, 112)
        Me.cb3.Name = "cb3"
        Me.cb3.Size = New System.Drawing.Size(228, 21)
        Me.cb3.TabIndex = 1
        Me.cb3.TabStop = False
        '
        'cb2
        '
        Me.cb2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cb2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cb2.FormattingEnabled = True
        Me.cb2.Location = New System.Drawing.Point(9, 67)
        Me.cb2.Name = "cb2"
        Me.cb2.Size = New System.Drawing.Size(228, 21)
        Me.cb2.TabIndex = 1
        Me.cb2.TabStop = False
        '
        'l1
        '
        Me.l1.AutoSize = True
        Me.l1.ForeColor = System.Drawing.Color.Navy
        Me.l1.Location = New System.Drawing.Point(9, 8)
        Me.l1.Name = "l1"
        Me.l1.Size = New System.Drawing.Size(40, 13)
        Me.l1.TabIndex = 4
        Me.l1.Text = "Sort by"
        '
        'l2
        '
        Me.l2.AutoSize = True
        Me.l2.ForeColor = System.Drawing.Color.Navy
        Me.l2.Location = New System.Drawing.Point(9, 52)
        Me.l2.Name = "l2"
        Me.l2.Size = New System.Drawing.Size(42, 13)
        Me.l2.TabIndex = 5
        Me.l2.Text = "then by"
        '
        'l3
        '
        Me.l3.AutoSize = True
        Me.l3.ForeColor = System.Drawing.Color.Navy
        Me.l3.Location = New System.Drawing.Point(9, 97)
        Me.l3.Name = "l3"
        Me.l3.Size = New System.Drawing.Size(42, 13)
        Me.l3.TabIndex = 6
        Me.l3.Text = "then by"
        '
        'l4
        '
        Me.l4.AutoSize = True
        Me.l4.ForeColor = System.Drawing.Color.Navy
        Me.l4.Location = New System.Drawing.Point(9, 142)
        Me.l4.Name = "l4"
        Me.l4.Size = New System.Drawing.Size(42, 13)
        Me.l4.TabIndex = 7
        Me.l4.Text = "then by"
        '
        'rbDesc
        '
        Me.rbDesc.AutoSize = True
        Me.rbDesc.Checked = True
        Me.rbDesc.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.rbDesc.Location = New System.Drawing.Point(26, 208)
        Me.rbDesc.Name = "rbDesc"
        Me.rbDesc.Size = New System.Drawing.Size(88, 18)
        Me.rbDesc.TabIndex = 3
        Me.rbDesc.TabStop = True
        Me.rbDesc.Text = "Descending"
        Me.rbDesc.UseVisualStyleBackColor = True
        '
        'rbAsc
        '
        Me.rbAsc.AutoSize = True
        Me.rbAsc.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.rbAsc.Location = New System.Drawing.Point(26, 184)
        Me.rbAsc.Name = "rbAsc"
        Me.rbAsc.Size = New System.Drawing.Size(81, 18)
        Me.rbAsc.TabIndex = 2
        Me.rbAsc.Text = "Ascending"
        Me.rbAsc.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel1.Controls.Add(Me.ToolStrip2)
        Me.Panel1.Controls.Add(Me.cbxDefault)
        Me.Panel1.Controls.Add(Me.l1)
        Me.Panel1.Controls.Add(Me.rbAsc)
        Me.Panel1.Controls.Add(Me.rbDesc)
        Me.Panel1.Controls.Add(Me.cb1)
        Me.Panel1.Controls.Add(Me.cb2)
        Me.Panel1.Controls.Add(Me.cb3)
        Me.Panel1.Controls.Add(Me.l2)
        Me.Panel1.Controls.Add(Me.cb4)
        Me.Panel1.Controls.Add(Me.l3)
        Me.Panel1.Controls.Add(Me.l4)
        Me.Panel1.Location = New System.Drawing.Point(12, 12)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(246, 298)
        Me.Panel1.TabIndex = 4
        '
        'ToolStrip2
        '
        Me.ToolStrip2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ToolStrip2.GripMargin = New System.Windows.Forms.Padding(0)
        Me.ToolStrip2.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnSort})
        Me.ToolStrip2.Location = New System.Drawing.Point(0, 266)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.Size = New System.Drawing.Size(246, 32)
        Me.ToolStrip2.TabIndex = 8
        Me.ToolStrip2.Text = "ToolStrip2"
        '
        'btnSort
        '
        Me.btnSort.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btnSort.ForeColor = System.Drawing.Color.Navy
        Me.btnSort.Image = My.Resources.Resources.it5_sort
        Me.btnSort.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnSort.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnSort.Margin = New System.Windows.Forms.Padding(0, 1, 10, 2)
        Me.btnSort.Name = "btnSort"
        Me.btnSort.Size = New System.Drawing.Size(53, 29)
        Me.btnSort.Text = "Sort"
        '
        'cbxDefault
        '
        Me.cbxDefault.AutoSize = True
        Me.cbxDefault.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cbxDefault.ForeColor = System.Drawing.Color.Navy
        Me.cbxDefault.Location = New System.Drawing.Point(26, 235)
        Me.cbxDefault.Name = "cbxDefault"
        Me.cbxDefault.Size = New System.Drawing.Size(109, 18)
        Me.cbxDefault.TabIndex = 3
        Me.cbxDefault.Text = "Save As Default"
        Me.cbxDefault.UseVisualStyleBackColor = True
        '
        'dlg_sort
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ClientSize = New System.Drawing.Size(270, 322)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "dlg_sort"
        Me.Text = "Sort"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cb1 As System.Windows.Forms.ComboBox
    Friend WithEvents cb2 As System.Windows.Forms.ComboBox
    Friend WithEvents rbAsc As System.Windows.Forms.RadioButton
    Friend WithEvents rbDesc As System.Windows.Forms.RadioButton
    Friend WithEvents cb4 As System.Windows.Forms.ComboBox
    Friend WithEvents cb3 As System.Windows.Forms.ComboBox
    Friend WithEvents l1 As System.Windows.Forms.Label
    Friend WithEvents l2 As System.Windows.Forms.Label
    Friend WithEvents l3 As System.Windows.Forms.Label
    Friend WithEvents l4 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents cbxDefault As System.Windows.Forms.CheckBox
    Friend WithEvents ToolStrip2 As System.Windows.Forms.ToolStrip
    Friend WithEvents btnSort As System.Windows.Forms.ToolStripButton
End Class
