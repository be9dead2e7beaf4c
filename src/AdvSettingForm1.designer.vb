<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AdvSettingForm1
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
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

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。   
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.pnlPageArea1 = New System.Windows.Forms.Panel()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lblRight1 = New System.Windows.Forms.Label()
        Me.tbRight1 = New System.Windows.Forms.TrackBar()
        Me.lblBottom1 = New System.Windows.Forms.Label()
        Me.tbBottom1 = New System.Windows.Forms.TrackBar()
        Me.lblTop1 = New System.Windows.Forms.Label()
        Me.tbTop1 = New System.Windows.Forms.TrackBar()
        Me.lblLeft1 = New System.Windows.Forms.Label()
        Me.tbLeft1 = New System.Windows.Forms.TrackBar()
        Me.btnOk1 = New System.Windows.Forms.Button()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.tbRight1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tbBottom1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tbTop1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tbLeft1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Location = New System.Drawing.Point(3, 2)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(549, 372)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.pnlPageArea1)
        Me.TabPage1.Controls.Add(Me.Label8)
        Me.TabPage1.Controls.Add(Me.Label7)
        Me.TabPage1.Controls.Add(Me.Label6)
        Me.TabPage1.Controls.Add(Me.Label5)
        Me.TabPage1.Controls.Add(Me.lblRight1)
        Me.TabPage1.Controls.Add(Me.tbRight1)
        Me.TabPage1.Controls.Add(Me.lblBottom1)
        Me.TabPage1.Controls.Add(Me.tbBottom1)
        Me.TabPage1.Controls.Add(Me.lblTop1)
        Me.TabPage1.Controls.Add(Me.tbTop1)
        Me.TabPage1.Controls.Add(Me.lblLeft1)
        Me.TabPage1.Controls.Add(Me.tbLeft1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 21)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(541, 347)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "区域"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'pnlPageArea1
        '
        Me.pnlPageArea1.BackColor = System.Drawing.Color.White
        Me.pnlPageArea1.Location = New System.Drawing.Point(124, 55)
        Me.pnlPageArea1.Name = "pnlPageArea1"
        Me.pnlPageArea1.Size = New System.Drawing.Size(295, 241)
        Me.pnlPageArea1.TabIndex = 80
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(447, 40)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(17, 12)
        Me.Label8.TabIndex = 79
        Me.Label8.Text = "右"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(74, 40)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(17, 12)
        Me.Label7.TabIndex = 78
        Me.Label7.Text = "左"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(136, 313)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(17, 12)
        Me.Label6.TabIndex = 77
        Me.Label6.Text = "下"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(136, 16)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(17, 12)
        Me.Label5.TabIndex = 76
        Me.Label5.Text = "上"
        '
        'lblRight1
        '
        Me.lblRight1.AutoSize = True
        Me.lblRight1.Location = New System.Drawing.Point(423, 280)
        Me.lblRight1.Name = "lblRight1"
        Me.lblRight1.Size = New System.Drawing.Size(41, 12)
        Me.lblRight1.TabIndex = 75
        Me.lblRight1.Text = "百分比"
        '
        'tbRight1
        '
        Me.tbRight1.LargeChange = 1
        Me.tbRight1.Location = New System.Drawing.Point(425, 55)
        Me.tbRight1.Maximum = 99
        Me.tbRight1.Name = "tbRight1"
        Me.tbRight1.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.tbRight1.Size = New System.Drawing.Size(42, 222)
        Me.tbRight1.TabIndex = 74
        '
        'lblBottom1
        '
        Me.lblBottom1.AutoSize = True
        Me.lblBottom1.Location = New System.Drawing.Point(387, 313)
        Me.lblBottom1.Name = "lblBottom1"
        Me.lblBottom1.Size = New System.Drawing.Size(41, 12)
        Me.lblBottom1.TabIndex = 73
        Me.lblBottom1.Text = "百分比"
        '
        'tbBottom1
        '
        Me.tbBottom1.LargeChange = 1
        Me.tbBottom1.Location = New System.Drawing.Point(159, 302)
        Me.tbBottom1.Maximum = 99
        Me.tbBottom1.Name = "tbBottom1"
        Me.tbBottom1.Size = New System.Drawing.Size(222, 42)
        Me.tbBottom1.TabIndex = 72
        '
        'lblTop1
        '
        Me.lblTop1.AutoSize = True
        Me.lblTop1.Location = New System.Drawing.Point(387, 16)
        Me.lblTop1.Name = "lblTop1"
        Me.lblTop1.Size = New System.Drawing.Size(41, 12)
        Me.lblTop1.TabIndex = 71
        Me.lblTop1.Text = "百分比"
        '
        'tbTop1
        '
        Me.tbTop1.LargeChange = 1
        Me.tbTop1.Location = New System.Drawing.Point(159, 6)
        Me.tbTop1.Maximum = 99
        Me.tbTop1.Name = "tbTop1"
        Me.tbTop1.Size = New System.Drawing.Size(222, 42)
        Me.tbTop1.TabIndex = 70
        '
        'lblLeft1
        '
        Me.lblLeft1.AutoSize = True
        Me.lblLeft1.Location = New System.Drawing.Point(74, 280)
        Me.lblLeft1.Name = "lblLeft1"
        Me.lblLeft1.Size = New System.Drawing.Size(41, 12)
        Me.lblLeft1.TabIndex = 69
        Me.lblLeft1.Text = "百分比"
        '
        'tbLeft1
        '
        Me.tbLeft1.LargeChange = 1
        Me.tbLeft1.Location = New System.Drawing.Point(76, 55)
        Me.tbLeft1.Maximum = 99
        Me.tbLeft1.Name = "tbLeft1"
        Me.tbLeft1.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.tbLeft1.Size = New System.Drawing.Size(42, 222)
        Me.tbLeft1.TabIndex = 68
        '
        'btnOk1
        '
        Me.btnOk1.Location = New System.Drawing.Point(455, 392)
        Me.btnOk1.Name = "btnOk1"
        Me.btnOk1.Size = New System.Drawing.Size(85, 31)
        Me.btnOk1.TabIndex = 16
        Me.btnOk1.Text = "完成(&F)"
        Me.btnOk1.UseVisualStyleBackColor = True
        '
        'AdvSettingForm1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(554, 435)
        Me.Controls.Add(Me.btnOk1)
        Me.Controls.Add(Me.TabControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "AdvSettingForm1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "高级设置"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        CType(Me.tbRight1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tbBottom1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tbTop1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tbLeft1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents lblLeft1 As System.Windows.Forms.Label
    Friend WithEvents tbLeft1 As System.Windows.Forms.TrackBar
    Friend WithEvents lblTop1 As System.Windows.Forms.Label
    Friend WithEvents tbTop1 As System.Windows.Forms.TrackBar
    Friend WithEvents lblRight1 As System.Windows.Forms.Label
    Friend WithEvents tbRight1 As System.Windows.Forms.TrackBar
    Friend WithEvents lblBottom1 As System.Windows.Forms.Label
    Friend WithEvents tbBottom1 As System.Windows.Forms.TrackBar
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents btnOk1 As System.Windows.Forms.Button
    Friend WithEvents pnlPageArea1 As System.Windows.Forms.Panel
End Class
