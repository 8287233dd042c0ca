<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlg_leave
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
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.cbLeave = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.cbDTB = New System.Windows.Forms.DateTimePicker
        Me.cbDTE = New System.Windows.Forms.DateTimePicker
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.btnSave = New System.Windows.Forms.ToolStripButton
        Me.btnNewLeave = New System.Windows.Forms.ToolStripButton
        Me.cbxSaveExit = New System.Windows.Forms.CheckBox
        Me.Panel1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.Navy
        Me.Label1.Location = New System.Drawing.Point(14, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(60, 13)
        Me.Label1.TabIndex = 8
        Me.Label1.Text = "Begin Date"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.Navy
        Me.Label2.Location = New System.Drawing.Point(14, 56)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(52, 13)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "End Date"
        '
        'cbLeave
        '
        Me.cbLeave.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbLeave.FormattingEnabled = True
        Me.cbLeave.Location = New System.Drawing.Point(14, 116)
        Me.cbLeave.Name = "cbLeave"
        Me.cbLeave.Size = New System.Drawing.Size(239, 21)
        Me.cbLeave.TabIndex = 9
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.Navy
        Me.Label3.Location = New System.Drawing.Point(14, 100)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(64, 13)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "Leave Type"
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Panel1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel1.Controls.Add(Me.cbxSaveExit)
        Me.Panel1.Controls.Add(Me.cbDTB)
        Me.Panel1.Controls.Add(Me.cbDTE)
        Me.Panel1.Controls.Add(Me.ToolStrip1)
        Me.Panel1.Controls.Add(Me.cbLeave)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Location = New System.Drawing.Point(12, 12)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(266, 200)
        Me.Panel1.TabIndex = 10
        '
        'cbDTB
        '
        Me.cbDTB.CustomFormat = "dddd  dd MMM yyyy"
        Me.cbDTB.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.cbDTB.Location = New System.Drawing.Point(14, 28)
        Me.cbDTB.Name = "cbDTB"
        Me.cbDTB.Size = New System.Drawing.Size(165, 20)
        Me.cbDTB.TabIndex = 11
        '
        'cbDTE
        '
        Me.cbDTE.CustomFormat = "dddd  dd MMM yyyy"
        Me.cbDTE.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.cbDTE.Location = New System.Drawing.Point(14, 72)
        Me.cbDTE.Name = "cbDTE"
        Me.cbDTE.Size = New System.Drawing.Size(165, 20)
        Me.cbDTE.TabIndex = 11
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackColor = System.Drawing.Color.White
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ToolStrip1.GripMargin = New System.Windows.Forms.Padding(0)
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnSave, Me.btnNewLeave})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 174)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(266, 26)
        Me.ToolStrip1.TabIndex = 10
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'btnSave
        '
        Me.btnSave.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btnSave.Image = My.Resources.Resources._continue
        Me.btnSave.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnSave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(60, 23)
        Me.btnSave.Text = "Save  "
        '
        'btnNewLeave
        '
        Me.btnNewLeave.Image = My.Resources.Resources.add
        Me.btnNewLeave.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnNewLeave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnNewLeave.Name = "btnNewLeave"
        Me.btnNewLeave.Size = New System.Drawing.Size(117, 23)
        Me.btnNewLeave.Text = "New Leave Type"
        '
        'cbxSaveExit
        '
        Me.cbxSaveExit.AutoSize = True
        Me.cbxSaveExit.Checked = True
        Me.cbxSaveExit.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbxSaveExit.Location = New System.Drawing.Point(17, 143)
        Me.cbxSaveExit.Name = "cbxSaveExit"
        Me.cbxSaveExit.Size = New System.Drawing.Size(182, 17)
        Me.cbxSaveExit.TabIndex = 12
        Me.cbxSaveExit.Text = "Close after Saving Leave Date(s)"
        Me.cbxSaveExit.UseVisualStyleBackColor = True
        '
        'dlg_leave
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ClientSize = New System.Drawing.Size(289, 230)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlg_leave"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Add Leave Time"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cbLeave As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents btnSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnNewLeave As System.Windows.Forms.ToolStripButton
    Friend WithEvents cbDTB As System.Windows.Forms.DateTimePicker
    Friend WithEvents cbDTE As System.Windows.Forms.DateTimePicker
    Friend WithEvents cbxSaveExit As System.Windows.Forms.CheckBox

End Class
