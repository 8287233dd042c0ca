<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlg_statMon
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(dlg_statMon))
        Me.lScrollSpeed = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btnClose = New System.Windows.Forms.PictureBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lColCount = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.rbSortByRow = New System.Windows.Forms.RadioButton()
        Me.rbSortByCol = New System.Windows.Forms.RadioButton()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.rbDS1024 = New System.Windows.Forms.RadioButton()
        Me.rbDS1280 = New System.Windows.Forms.RadioButton()
        Me.rbDSCustom = New System.Windows.Forms.RadioButton()
        Me.rbDS1440 = New System.Windows.Forms.RadioButton()
        Me.btnHeight = New System.Windows.Forms.Label()
        Me.btnWidth = New System.Windows.Forms.Label()
        Me.rbDS1920 = New System.Windows.Forms.RadioButton()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.btnShutdown = New System.Windows.Forms.Label()
        Me.btnPause_ReStart = New System.Windows.Forms.Label()
        Me.lrColCount = New GARSABEX.uc__LRList()
        Me.lrFontSize = New GARSABEX.uc__LRList()
        Me.lrScrollSpeed = New GARSABEX.uc__LRList()
        Me.Panel1.SuspendLayout()
        CType(Me.btnClose, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel5.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.SuspendLayout()
        '
        'lScrollSpeed
        '
        Me.lScrollSpeed.BackColor = System.Drawing.Color.Gainsboro
        Me.lScrollSpeed.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lScrollSpeed.ForeColor = System.Drawing.Color.Navy
        Me.lScrollSpeed.Location = New System.Drawing.Point(16, 53)
        Me.lScrollSpeed.Name = "lScrollSpeed"
        Me.lScrollSpeed.Size = New System.Drawing.Size(196, 30)
        Me.lScrollSpeed.TabIndex = 2
        Me.lScrollSpeed.Text = "Scroll Speed (sec)"
        Me.lScrollSpeed.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.SlateGray
        Me.Panel1.Controls.Add(Me.btnClose)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(441, 38)
        Me.Panel1.TabIndex = 6
        '
        'btnClose
        '
        Me.btnClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnClose.Image = CType(resources.GetObject("btnClose.Image"), System.Drawing.Image)
        Me.btnClose.Location = New System.Drawing.Point(411, 6)
        Me.btnClose.Margin = New System.Windows.Forms.Padding(0)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(23, 19)
        Me.btnClose.TabIndex = 5
        Me.btnClose.TabStop = False
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.SlateGray
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Image = CType(resources.GetObject("Label2.Image"), System.Drawing.Image)
        Me.Label2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label2.Location = New System.Drawing.Point(0, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(441, 33)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Display Options"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lColCount
        '
        Me.lColCount.BackColor = System.Drawing.Color.Gainsboro
        Me.lColCount.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lColCount.ForeColor = System.Drawing.Color.Navy
        Me.lColCount.Location = New System.Drawing.Point(16, 131)
        Me.lColCount.Name = "lColCount"
        Me.lColCount.Size = New System.Drawing.Size(196, 33)
        Me.lColCount.TabIndex = 2
        Me.lColCount.Text = "Column Count"
        Me.lColCount.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Gainsboro
        Me.Label5.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Navy
        Me.Label5.Location = New System.Drawing.Point(0, 0)
        Me.Label5.Margin = New System.Windows.Forms.Padding(0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(196, 30)
        Me.Label5.TabIndex = 2
        Me.Label5.Text = "Sort Order"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel5.Controls.Add(Me.rbSortByRow)
        Me.Panel5.Controls.Add(Me.rbSortByCol)
        Me.Panel5.Controls.Add(Me.Label5)
        Me.Panel5.Location = New System.Drawing.Point(16, 293)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(196, 98)
        Me.Panel5.TabIndex = 9
        '
        'rbSortByRow
        '
        Me.rbSortByRow.AutoSize = True
        Me.rbSortByRow.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbSortByRow.Location = New System.Drawing.Point(31, 66)
        Me.rbSortByRow.Name = "rbSortByRow"
        Me.rbSortByRow.Size = New System.Drawing.Size(101, 29)
        Me.rbSortByRow.TabIndex = 3
        Me.rbSortByRow.TabStop = True
        Me.rbSortByRow.Text = "by Row"
        Me.rbSortByRow.UseVisualStyleBackColor = True
        '
        'rbSortByCol
        '
        Me.rbSortByCol.AutoSize = True
        Me.rbSortByCol.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbSortByCol.Location = New System.Drawing.Point(31, 33)
        Me.rbSortByCol.Name = "rbSortByCol"
        Me.rbSortByCol.Size = New System.Drawing.Size(132, 29)
        Me.rbSortByCol.TabIndex = 3
        Me.rbSortByCol.TabStop = True
        Me.rbSortByCol.Text = "by Column"
        Me.rbSortByCol.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Gainsboro
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Navy
        Me.Label6.Location = New System.Drawing.Point(16, 212)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(196, 33)
        Me.Label6.TabIndex = 2
        Me.Label6.Text = "Font Size"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel6.Controls.Add(Me.rbDS1024)
        Me.Panel6.Controls.Add(Me.rbDS1280)
        Me.Panel6.Controls.Add(Me.rbDSCustom)
        Me.Panel6.Controls.Add(Me.rbDS1440)
        Me.Panel6.Controls.Add(Me.btnHeight)
        Me.Panel6.Controls.Add(Me.btnWidth)
        Me.Panel6.Controls.Add(Me.rbDS1920)
        Me.Panel6.Controls.Add(Me.Label7)
        Me.Panel6.Location = New System.Drawing.Point(226, 53)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(200, 338)
        Me.Panel6.TabIndex = 9
        '
        'rbDS1024
        '
        Me.rbDS1024.AutoSize = True
        Me.rbDS1024.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbDS1024.Location = New System.Drawing.Point(16, 166)
        Me.rbDS1024.Name = "rbDS1024"
        Me.rbDS1024.Size = New System.Drawing.Size(145, 33)
        Me.rbDS1024.TabIndex = 3
        Me.rbDS1024.TabStop = True
        Me.rbDS1024.Text = "1024 x 600"
        Me.rbDS1024.UseVisualStyleBackColor = True
        '
        'rbDS1280
        '
        Me.rbDS1280.AutoSize = True
        Me.rbDS1280.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbDS1280.Location = New System.Drawing.Point(16, 123)
        Me.rbDS1280.Name = "rbDS1280"
        Me.rbDS1280.Size = New System.Drawing.Size(145, 33)
        Me.rbDS1280.TabIndex = 3
        Me.rbDS1280.TabStop = True
        Me.rbDS1280.Text = "1280 x 720"
        Me.rbDS1280.UseVisualStyleBackColor = True
        '
        'rbDSCustom
        '
        Me.rbDSCustom.AutoSize = True
        Me.rbDSCustom.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbDSCustom.Location = New System.Drawing.Point(16, 209)
        Me.rbDSCustom.Name = "rbDSCustom"
        Me.rbDSCustom.Size = New System.Drawing.Size(166, 33)
        Me.rbDSCustom.TabIndex = 3
        Me.rbDSCustom.TabStop = True
        Me.rbDSCustom.Text = "Custom Size"
        Me.rbDSCustom.UseVisualStyleBackColor = True
        '
        'rbDS1440
        '
        Me.rbDS1440.AutoSize = True
        Me.rbDS1440.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbDS1440.Location = New System.Drawing.Point(16, 80)
        Me.rbDS1440.Name = "rbDS1440"
        Me.rbDS1440.Size = New System.Drawing.Size(158, 33)
        Me.rbDS1440.TabIndex = 3
        Me.rbDS1440.TabStop = True
        Me.rbDS1440.Text = "1440 x 1080"
        Me.rbDS1440.UseVisualStyleBackColor = True
        '
        'btnHeight
        '
        Me.btnHeight.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnHeight.ForeColor = System.Drawing.Color.Navy
        Me.btnHeight.Image = My.Resources.Resources.btn_122_32
        Me.btnHeight.Location = New System.Drawing.Point(39, 291)
        Me.btnHeight.Name = "btnHeight"
        Me.btnHeight.Size = New System.Drawing.Size(122, 32)
        Me.btnHeight.TabIndex = 5
        Me.btnHeight.Text = "Height"
        Me.btnHeight.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnWidth
        '
        Me.btnWidth.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnWidth.ForeColor = System.Drawing.Color.Navy
        Me.btnWidth.Image = My.Resources.Resources.btn_122_32
        Me.btnWidth.Location = New System.Drawing.Point(38, 247)
        Me.btnWidth.Name = "btnWidth"
        Me.btnWidth.Size = New System.Drawing.Size(122, 32)
        Me.btnWidth.TabIndex = 5
        Me.btnWidth.Text = "Width"
        Me.btnWidth.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'rbDS1920
        '
        Me.rbDS1920.AutoSize = True
        Me.rbDS1920.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbDS1920.Location = New System.Drawing.Point(16, 37)
        Me.rbDS1920.Name = "rbDS1920"
        Me.rbDS1920.Size = New System.Drawing.Size(158, 33)
        Me.rbDS1920.TabIndex = 3
        Me.rbDS1920.TabStop = True
        Me.rbDS1920.Text = "1920 x 1080"
        Me.rbDS1920.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Gainsboro
        Me.Label7.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Navy
        Me.Label7.Location = New System.Drawing.Point(0, 0)
        Me.Label7.Margin = New System.Windows.Forms.Padding(0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(200, 30)
        Me.Label7.TabIndex = 2
        Me.Label7.Text = "Display Size"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnShutdown
        '
        Me.btnShutdown.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnShutdown.ForeColor = System.Drawing.Color.Navy
        Me.btnShutdown.Image = CType(resources.GetObject("btnShutdown.Image"), System.Drawing.Image)
        Me.btnShutdown.Location = New System.Drawing.Point(218, 399)
        Me.btnShutdown.Name = "btnShutdown"
        Me.btnShutdown.Size = New System.Drawing.Size(213, 70)
        Me.btnShutdown.TabIndex = 3
        Me.btnShutdown.Text = "Shutdown"
        Me.btnShutdown.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnPause_ReStart
        '
        Me.btnPause_ReStart.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPause_ReStart.ForeColor = System.Drawing.Color.Navy
        Me.btnPause_ReStart.Image = CType(resources.GetObject("btnPause_ReStart.Image"), System.Drawing.Image)
        Me.btnPause_ReStart.Location = New System.Drawing.Point(6, 399)
        Me.btnPause_ReStart.Name = "btnPause_ReStart"
        Me.btnPause_ReStart.Size = New System.Drawing.Size(213, 70)
        Me.btnPause_ReStart.TabIndex = 3
        Me.btnPause_ReStart.Text = "Pause Scroll"
        Me.btnPause_ReStart.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lrColCount
        '
        Me.lrColCount.BackColor = System.Drawing.Color.Transparent
        Me.lrColCount.Location = New System.Drawing.Point(16, 164)
        Me.lrColCount.Margin = New System.Windows.Forms.Padding(0)
        Me.lrColCount.Name = "lrColCount"
        Me.lrColCount.Size = New System.Drawing.Size(196, 48)
        Me.lrColCount.TabIndex = 1
        '
        'lrFontSize
        '
        Me.lrFontSize.BackColor = System.Drawing.Color.Transparent
        Me.lrFontSize.Location = New System.Drawing.Point(16, 245)
        Me.lrFontSize.Margin = New System.Windows.Forms.Padding(0)
        Me.lrFontSize.Name = "lrFontSize"
        Me.lrFontSize.Size = New System.Drawing.Size(196, 48)
        Me.lrFontSize.TabIndex = 1
        '
        'lrScrollSpeed
        '
        Me.lrScrollSpeed.BackColor = System.Drawing.Color.Transparent
        Me.lrScrollSpeed.Location = New System.Drawing.Point(16, 83)
        Me.lrScrollSpeed.Margin = New System.Windows.Forms.Padding(0)
        Me.lrScrollSpeed.Name = "lrScrollSpeed"
        Me.lrScrollSpeed.Size = New System.Drawing.Size(196, 48)
        Me.lrScrollSpeed.TabIndex = 1
        '
        'dlg_statMon
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ClientSize = New System.Drawing.Size(441, 481)
        Me.ControlBox = False
        Me.Controls.Add(Me.lColCount)
        Me.Controls.Add(Me.lrColCount)
        Me.Controls.Add(Me.Panel6)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.btnShutdown)
        Me.Controls.Add(Me.btnPause_ReStart)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.lrFontSize)
        Me.Controls.Add(Me.lScrollSpeed)
        Me.Controls.Add(Me.lrScrollSpeed)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlg_statMon"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Panel1.ResumeLayout(False)
        CType(Me.btnClose, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lrScrollSpeed As GARSABEX.uc__LRList
    Friend WithEvents lScrollSpeed As System.Windows.Forms.Label
    Friend WithEvents btnPause_ReStart As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnClose As System.Windows.Forms.PictureBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lrColCount As GARSABEX.uc__LRList
    Friend WithEvents lColCount As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents rbSortByRow As System.Windows.Forms.RadioButton
    Friend WithEvents rbSortByCol As System.Windows.Forms.RadioButton
    Friend WithEvents lrFontSize As GARSABEX.uc__LRList
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents rbDS1440 As System.Windows.Forms.RadioButton
    Friend WithEvents rbDS1920 As System.Windows.Forms.RadioButton
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents rbDS1280 As System.Windows.Forms.RadioButton
    Friend WithEvents rbDS1024 As System.Windows.Forms.RadioButton
    Friend WithEvents btnShutdown As System.Windows.Forms.Label
    Friend WithEvents btnWidth As System.Windows.Forms.Label
    Friend WithEvents rbDSCustom As System.Windows.Forms.RadioButton
    Friend WithEvents btnHeight As System.Windows.Forms.Label
End Class
