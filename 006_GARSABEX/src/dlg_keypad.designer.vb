<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlg_keypad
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
        Me.lTitle = New System.Windows.Forms.Label()
        Me.btnSave = New System.Windows.Forms.Label()
        Me.btn9 = New System.Windows.Forms.Label()
        Me.btn6 = New System.Windows.Forms.Label()
        Me.btnBack = New System.Windows.Forms.Label()
        Me.btnClear = New System.Windows.Forms.Label()
        Me.btn0 = New System.Windows.Forms.Label()
        Me.btn8 = New System.Windows.Forms.Label()
        Me.btn5 = New System.Windows.Forms.Label()
        Me.btn3 = New System.Windows.Forms.Label()
        Me.btn7 = New System.Windows.Forms.Label()
        Me.btn2 = New System.Windows.Forms.Label()
        Me.btn4 = New System.Windows.Forms.Label()
        Me.btn1 = New System.Windows.Forms.Label()
        Me.btnCancel = New System.Windows.Forms.Label()
        Me.lValue = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'lTitle
        '
        Me.lTitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lTitle.Location = New System.Drawing.Point(13, 9)
        Me.lTitle.Name = "lTitle"
        Me.lTitle.Size = New System.Drawing.Size(181, 25)
        Me.lTitle.TabIndex = 5
        Me.lTitle.Text = "lTitle"
        Me.lTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnSave
        '
        Me.btnSave.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSave.ForeColor = System.Drawing.Color.Navy
        Me.btnSave.Image = My.Resources.Resources.btn_160_70
        Me.btnSave.Location = New System.Drawing.Point(19, 312)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(175, 54)
        Me.btnSave.TabIndex = 6
        Me.btnSave.Text = "Save"
        Me.btnSave.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btn9
        '
        Me.btn9.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn9.ForeColor = System.Drawing.Color.Navy
        Me.btn9.Image = My.Resources.Resources.btn_59_54
        Me.btn9.Location = New System.Drawing.Point(135, 190)
        Me.btn9.Name = "btn9"
        Me.btn9.Size = New System.Drawing.Size(59, 54)
        Me.btn9.TabIndex = 4
        Me.btn9.Text = "9"
        Me.btn9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btn6
        '
        Me.btn6.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn6.ForeColor = System.Drawing.Color.Navy
        Me.btn6.Image = My.Resources.Resources.btn_59_54
        Me.btn6.Location = New System.Drawing.Point(135, 136)
        Me.btn6.Name = "btn6"
        Me.btn6.Size = New System.Drawing.Size(59, 54)
        Me.btn6.TabIndex = 4
        Me.btn6.Text = "6"
        Me.btn6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnBack
        '
        Me.btnBack.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBack.ForeColor = System.Drawing.Color.Navy
        Me.btnBack.Image = My.Resources.Resources.btn_59_54
        Me.btnBack.Location = New System.Drawing.Point(19, 244)
        Me.btnBack.Name = "btnBack"
        Me.btnBack.Size = New System.Drawing.Size(59, 54)
        Me.btnBack.TabIndex = 4
        Me.btnBack.Text = "<"
        Me.btnBack.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnClear
        '
        Me.btnClear.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClear.ForeColor = System.Drawing.Color.Navy
        Me.btnClear.Image = My.Resources.Resources.btn_59_54
        Me.btnClear.Location = New System.Drawing.Point(135, 244)
        Me.btnClear.Name = "btnClear"
        Me.btnClear.Size = New System.Drawing.Size(59, 54)
        Me.btnClear.TabIndex = 4
        Me.btnClear.Text = "Clear"
        Me.btnClear.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btn0
        '
        Me.btn0.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn0.ForeColor = System.Drawing.Color.Navy
        Me.btn0.Image = My.Resources.Resources.btn_59_54
        Me.btn0.Location = New System.Drawing.Point(77, 244)
        Me.btn0.Name = "btn0"
        Me.btn0.Size = New System.Drawing.Size(59, 54)
        Me.btn0.TabIndex = 4
        Me.btn0.Text = "0"
        Me.btn0.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btn8
        '
        Me.btn8.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn8.ForeColor = System.Drawing.Color.Navy
        Me.btn8.Image = My.Resources.Resources.btn_59_54
        Me.btn8.Location = New System.Drawing.Point(77, 190)
        Me.btn8.Name = "btn8"
        Me.btn8.Size = New System.Drawing.Size(59, 54)
        Me.btn8.TabIndex = 4
        Me.btn8.Text = "8"
        Me.btn8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btn5
        '
        Me.btn5.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn5.ForeColor = System.Drawing.Color.Navy
        Me.btn5.Image = My.Resources.Resources.btn_59_54
        Me.btn5.Location = New System.Drawing.Point(77, 136)
        Me.btn5.Name = "btn5"
        Me.btn5.Size = New System.Drawing.Size(59, 54)
        Me.btn5.TabIndex = 4
        Me.btn5.Text = "5"
        Me.btn5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btn3
        '
        Me.btn3.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn3.ForeColor = System.Drawing.Color.Navy
        Me.btn3.Image = My.Resources.Resources.btn_59_54
        Me.btn3.Location = New System.Drawing.Point(135, 82)
        Me.btn3.Name = "btn3"
        Me.btn3.Size = New System.Drawing.Size(59, 54)
        Me.btn3.TabIndex = 4
        Me.btn3.Text = "3"
        Me.btn3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btn7
        '
        Me.btn7.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn7.ForeColor = System.Drawing.Color.Navy
        Me.btn7.Image = My.Resources.Resources.btn_59_54
        Me.btn7.Location = New System.Drawing.Point(19, 190)
        Me.btn7.Name = "btn7"
        Me.btn7.Size = New System.Drawing.Size(59, 54)
        Me.btn7.TabIndex = 4
        Me.btn7.Text = "7"
        Me.btn7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btn2
        '
        Me.btn2.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn2.ForeColor = System.Drawing.Color.Navy
        Me.btn2.Image = My.Resources.Resources.btn_59_54
        Me.btn2.Location = New System.Drawing.Point(77, 82)
        Me.btn2.Name = "btn2"
        Me.btn2.Size = New System.Drawing.Size(59, 54)
        Me.btn2.TabIndex = 4
        Me.btn2.Text = "2"
        Me.btn2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btn4
        '
        Me.btn4.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn4.ForeColor = System.Drawing.Color.Navy
        Me.btn4.Image = My.Resources.Resources.btn_59_54
        Me.btn4.Location = New System.Drawing.Point(19, 136)
        Me.btn4.Name = "btn4"
        Me.btn4.Size = New System.Drawing.Size(59, 54)
        Me.btn4.TabIndex = 4
        Me.btn4.Text = "4"
        Me.btn4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btn1
        '
        Me.btn1.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn1.ForeColor = System.Drawing.Color.Navy
        Me.btn1.Image = My.Resources.Resources.btn_59_54
        Me.btn1.Location = New System.Drawing.Point(19, 82)
        Me.btn1.Name = "btn1"
        Me.btn1.Size = New System.Drawing.Size(59, 54)
        Me.btn1.TabIndex = 4
        Me.btn1.Text = "1"
        Me.btn1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnCancel
        '
        Me.btnCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancel.ForeColor = System.Drawing.Color.Navy
        Me.btnCancel.Image = My.Resources.Resources.btn_160_70
        Me.btnCancel.Location = New System.Drawing.Point(19, 366)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(175, 54)
        Me.btnCancel.TabIndex = 6
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lValue
        '
        Me.lValue.BackColor = System.Drawing.Color.White
        Me.lValue.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lValue.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lValue.Location = New System.Drawing.Point(17, 36)
        Me.lValue.Name = "lValue"
        Me.lValue.Size = New System.Drawing.Size(177, 34)
        Me.lValue.TabIndex = 7
        Me.lValue.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.lValue)
        Me.Panel1.Controls.Add(Me.btn1)
        Me.Panel1.Controls.Add(Me.btnCancel)
        Me.Panel1.Controls.Add(Me.btn4)
        Me.Panel1.Controls.Add(Me.btnSave)
        Me.Panel1.Controls.Add(Me.btn2)
        Me.Panel1.Controls.Add(Me.lTitle)
        Me.Panel1.Controls.Add(Me.btn7)
        Me.Panel1.Controls.Add(Me.btn9)
        Me.Panel1.Controls.Add(Me.btn3)
        Me.Panel1.Controls.Add(Me.btn6)
        Me.Panel1.Controls.Add(Me.btn5)
        Me.Panel1.Controls.Add(Me.btnBack)
        Me.Panel1.Controls.Add(Me.btn8)
        Me.Panel1.Controls.Add(Me.btnClear)
        Me.Panel1.Controls.Add(Me.btn0)
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(213, 438)
        Me.Panel1.TabIndex = 8
        '
        'dlg_keypad
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ClientSize = New System.Drawing.Size(213, 438)
        Me.ControlBox = False
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlg_keypad"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "dlg_keypad"
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btn1 As System.Windows.Forms.Label
    Friend WithEvents btn4 As System.Windows.Forms.Label
    Friend WithEvents btn7 As System.Windows.Forms.Label
    Friend WithEvents btn2 As System.Windows.Forms.Label
    Friend WithEvents btn5 As System.Windows.Forms.Label
    Friend WithEvents btn8 As System.Windows.Forms.Label
    Friend WithEvents btn3 As System.Windows.Forms.Label
    Friend WithEvents btn6 As System.Windows.Forms.Label
    Friend WithEvents btn9 As System.Windows.Forms.Label
    Friend WithEvents btn0 As System.Windows.Forms.Label
    Friend WithEvents btnClear As System.Windows.Forms.Label
    Friend WithEvents btnBack As System.Windows.Forms.Label
    Friend WithEvents lTitle As System.Windows.Forms.Label
    Friend WithEvents btnSave As System.Windows.Forms.Label
    Friend WithEvents btnCancel As System.Windows.Forms.Label
    Friend WithEvents lValue As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
End Class
