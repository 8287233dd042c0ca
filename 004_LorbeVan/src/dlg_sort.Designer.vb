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
        Me.btnSort = New System.Windows.Forms.Label
        Me.cbxDefault = New System.Windows.Forms.CheckBox
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'cb1
        '
        Me.cb1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cb1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cb1.FormattingEnabled = True
        Me.cb1.Location = New System.Drawing.Point(22, 30)
        Me.cb1.Name = "cb1"
        Me.cb1.Size = New System.Drawing.Size(186, 21)
        Me.cb1.TabIndex = 1
        Me.cb1.TabStop = False
        '
        'cb4
        '
        Me.cb4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cb4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cb4.FormattingEnabled = True
        Me.cb4.Location = New System.Drawing.Point(22, 160)
        Me.cb4.Name = "cb4"
        Me.cb4.Size = New System.Drawing.Size(186, 21)
        Me.cb4.TabIndex = 1
        Me.cb4.TabStop = False
        '
        'cb3
        '
        Me.cb3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cb3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cb3.FormattingEnabled = True
        Me.cb3.Location = New System.Drawing.Point(22, 116)
        Me.cb3.Name = "cb3"
        Me.cb3.Size = New System.Drawing.Size(186, 21)
        Me.cb3.TabIndex = 1
        Me.cb3.TabStop = False
        '
        'cb2
        '
        Me.cb2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cb2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cb2.FormattingEnabled = True
        Me.cb2.Location = New System.Drawing.Point(22, 71)
        Me.cb2.Name = "cb2"
        Me.cb2.Size = New System.Drawing.Size(186, 21)
        Me.cb2.TabIndex = 1
        Me.cb2.TabStop = False
        '
        'l1
        '
        Me.l1.ForeColor = System.Drawing.Color.Navy
        Me.l1.Location = New System.Drawing.Point(19, 12)
        Me.l1.Name = "l1"
        Me.l1.Size = New System.Drawing.Size(189, 13)
        Me.l1.TabIndex = 4
        Me.l1.Text = "Sort by"
        '
        'l2
        '
        Me.l2.ForeColor = System.Drawing.Color.Navy
        Me.l2.Location = New System.Drawing.Point(19, 55)
        Me.l2.Name = "l2"
        Me.l2.Size = New System.Drawing.Size(189, 13)
        Me.l2.TabIndex = 5
        Me.l2.Text = "then by"
        '
        'l3
        '
        Me.l3.ForeColor = System.Drawing.Color.Navy
        Me.l3.Location = New System.Drawing.Point(19, 100)
        Me.l3.Name = "l3"
        Me.l3.Size = New System.Drawing.Size(189, 13)
        Me.l3.TabIndex = 6
        Me.l3.Text = "then by"
        '
        'l4
        '
        Me.l4.ForeColor = System.Drawing.Color.Navy
        Me.l4.Location = New System.Drawing.Point(19, 144)
        Me.l4.Name = "l4"
        Me.l4.Size = New System.Drawing.Size(189, 13)
        Me.l4.TabIndex = 7
        Me.l4.Text = "then by"
        '
        'rbDesc
        '
        Me.rbDesc.Checked = True
        Me.rbDesc.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.rbDesc.Location = New System.Drawing.Point(229, 72)
        Me.rbDesc.Name = "rbDesc"
        Me.rbDesc.Size = New System.Drawing.Size(160, 18)
        Me.rbDesc.TabIndex = 3
        Me.rbDesc.TabStop = True
        Me.rbDesc.Text = "Descending"
        Me.rbDesc.UseVisualStyleBackColor = True
        '
        'rbAsc
        '
        Me.rbAsc.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.rbAsc.Location = New System.Drawing.Point(229, 50)
        Me.rbAsc.Name = "rbAsc"
        Me.rbAsc.Size = New System.Drawing.Size(160, 18)
        Me.rbAsc.TabIndex = 2
        Me.rbAsc.Text = "Ascending A-Z"
        Me.rbAsc.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Panel1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel1.Controls.Add(Me.btnSort)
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
        Me.Panel1.Size = New System.Drawing.Size(392, 203)
        Me.Panel1.TabIndex = 4
        '
        'btnSort
        '
        Me.btnSort.Image = My.Resources.Resources.it5_sort
        Me.btnSort.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSort.Location = New System.Drawing.Point(225, 120)
        Me.btnSort.Name = "btnSort"
        Me.btnSort.Size = New System.Drawing.Size(156, 23)
        Me.btnSort.TabIndex = 8
        Me.btnSort.Text = "        Sort"
        Me.btnSort.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cbxDefault
        '
        Me.cbxDefault.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cbxDefault.Location = New System.Drawing.Point(229, 97)
        Me.cbxDefault.Name = "cbxDefault"
        Me.cbxDefault.Size = New System.Drawing.Size(160, 18)
        Me.cbxDefault.TabIndex = 3
        Me.cbxDefault.Text = "Save As Default"
        Me.cbxDefault.UseVisualStyleBackColor = True
        Me.cbxDefault.Visible = False
        '
        'dlg_sort
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ClientSize = New System.Drawing.Size(416, 227)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "dlg_sort"
        Me.Text = "Sort"
        Me.Panel1.ResumeLayout(False)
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
    Friend WithEvents btnSort As System.Windows.Forms.Label
End Class
