<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class uc__ancestor
    Inherits System.Windows.Forms.UserControl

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
        Me.components = New System.ComponentModel.Container
        Me.ToolTipA = New System.Windows.Forms.ToolTip(Me.components)
        Me._cbxAll = New System.Windows.Forms.CheckBox
        Me.SuspendLayout()
        '
        '_cbxAll
        '
        Me._cbxAll.AutoSize = True
        Me._cbxAll.Location = New System.Drawing.Point(3, 2)
        Me._cbxAll.Name = "_cbxAll"
        Me._cbxAll.Size = New System.Drawing.Size(15, 14)
        Me._cbxAll.TabIndex = 1
        Me.ToolTipA.SetToolTip(Me._cbxAll, "Select All / None")
        Me._cbxAll.UseVisualStyleBackColor = True
        Me._cbxAll.Visible = False
        '
        'uc__ancestor
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Controls.Add(Me._cbxAll)
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "uc__ancestor"
        Me.Size = New System.Drawing.Size(404, 339)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolTipA As System.Windows.Forms.ToolTip
    Friend WithEvents _cbxAll As System.Windows.Forms.CheckBox
End Class
