<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class uc__tod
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
        Me.components = New System.ComponentModel.Container()
        Me.timerTOD = New System.Windows.Forms.Timer(Me.components)
        Me.lTime = New System.Windows.Forms.Label()
        Me.lDate = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'timerTOD
        '
        Me.timerTOD.Interval = 300
        '
        'lTime
        '
        Me.lTime.AutoSize = True
        Me.lTime.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lTime.ForeColor = System.Drawing.Color.Navy
        Me.lTime.Location = New System.Drawing.Point(0, 0)
        Me.lTime.Margin = New System.Windows.Forms.Padding(0)
        Me.lTime.Name = "lTime"
        Me.lTime.Size = New System.Drawing.Size(173, 33)
        Me.lTime.TabIndex = 0
        Me.lTime.Text = "00:00:00 AP"
        '
        'lDate
        '
        Me.lDate.AutoSize = True
        Me.lDate.Dock = System.Windows.Forms.DockStyle.Right
        Me.lDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lDate.ForeColor = System.Drawing.Color.Navy
        Me.lDate.Location = New System.Drawing.Point(170, 0)
        Me.lDate.Margin = New System.Windows.Forms.Padding(0)
        Me.lDate.Name = "lDate"
        Me.lDate.Size = New System.Drawing.Size(241, 33)
        Me.lDate.TabIndex = 0
        Me.lDate.Text = "Sun, 21 Jan 2011"
        '
        'uc__tod
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.lDate)
        Me.Controls.Add(Me.lTime)
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.MinimumSize = New System.Drawing.Size(400, 33)
        Me.Name = "uc__tod"
        Me.Size = New System.Drawing.Size(411, 37)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents timerTOD As System.Windows.Forms.Timer
    Friend WithEvents lTime As System.Windows.Forms.Label
    Friend WithEvents lDate As System.Windows.Forms.Label

End Class
