Partial Class TorbetoForm
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(TorbetoForm))
        Me.tcMain1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.btnPacking1 = New System.Windows.Forms.Button
        Me.btnAdvSetting1 = New System.Windows.Forms.Button
        Me.cbAdvSetting1 = New System.Windows.Forms.CheckBox
        Me.lblQualityPercent1 = New System.Windows.Forms.Label
        Me.rbFileType2 = New System.Windows.Forms.RadioButton
        Me.rbFileType1 = New System.Windows.Forms.RadioButton
        Me.tbImageQuality1 = New System.Windows.Forms.TrackBar
        Me.cbImageQuality1 = New System.Windows.Forms.ComboBox
        Me.Label27 = New System.Windows.Forms.Label
        Me.cbAutoDelWhite1 = New System.Windows.Forms.CheckBox
        Me.RichTextBox2 = New System.Windows.Forms.RichTextBox
        Me.editLastPage1 = New System.Windows.Forms.TextBox
        Me.Label26 = New System.Windows.Forms.Label
        Me.cbDoublePage1 = New System.Windows.Forms.CheckBox
        Me.editFirstPageStart1 = New System.Windows.Forms.TextBox
        Me.Label25 = New System.Windows.Forms.Label
        Me.btnStop1 = New System.Windows.Forms.Button
        Me.llblShow1 = New System.Windows.Forms.LinkLabel
        Me.llblOpenDir1 = New System.Windows.Forms.LinkLabel
        Me.llblVersion1 = New System.Windows.Forms.LinkLabel
        Me.lblProcMsg1 = New System.Windows.Forms.Label
        Me.lblPageProc1 = New System.Windows.Forms.Label
        Me.lblTipPageProc1 = New System.Windows.Forms.Label
        Me.lblPageCount1 = New System.Windows.Forms.Label
        Me.lblTipPageCount1 = New System.Windows.Forms.Label
        Me.cbDelWhite1 = New System.Windows.Forms.CheckBox
        Me.pbLogo1 = New System.Windows.Forms.PictureBox
        Me.btnSelDir1 = New System.Windows.Forms.Button
        Me.editZineDir1 = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.btnStart1 = New System.Windows.Forms.Button
        Me.pbPDF1 = New System.Windows.Forms.ProgressBar
        Me.Label2 = New System.Windows.Forms.Label
        Me.btnBrowsePDF1 = New System.Windows.Forms.Button
        Me.editPDFFile1 = New System.Windows.Forms.TextBox
        Me.lblFileType1 = New System.Windows.Forms.Label
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.cbBGAlign1 = New System.Windows.Forms.ComboBox
        Me.cbPageTuner = New System.Windows.Forms.CheckBox
        Me.editMiddleAlpha = New System.Windows.Forms.TextBox
        Me.Label35 = New System.Windows.Forms.Label
        Me.editCover1B = New System.Windows.Forms.TextBox
        Me.Label34 = New System.Windows.Forms.Label
        Me.editCover1 = New System.Windows.Forms.TextBox
        Me.Label28 = New System.Windows.Forms.Label
        Me.editMp3Loop1 = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.llblShowHTML1 = New System.Windows.Forms.LinkLabel
        Me.cbAutoScale1 = New System.Windows.Forms.CheckBox
        Me.llblShowCatalogXML1 = New System.Windows.Forms.LinkLabel
        Me.llblXMLFile1 = New System.Windows.Forms.LinkLabel
        Me.llblShowXML1 = New System.Windows.Forms.LinkLabel
        Me.llblShow2 = New System.Windows.Forms.LinkLabel
        Me.llblOpenDir2 = New System.Windows.Forms.LinkLabel
        Me.Label24 = New System.Windows.Forms.Label
        Me.RichTextBox1 = New System.Windows.Forms.RichTextBox
        Me.btnSaveXML1 = New System.Windows.Forms.Button
        Me.btnOpenXML1 = New System.Windows.Forms.Button
        Me.editAlpha1 = New System.Windows.Forms.TextBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.editBG1 = New System.Windows.Forms.TextBox
        Me.cbAutoFullScreen1 = New System.Windows.Forms.CheckBox
        Me.cbPlayMusicOnload1 = New System.Windows.Forms.CheckBox
        Me.cbShowCatalogFirst1 = New System.Windows.Forms.CheckBox
        Me.cbAutoAdjust1 = New System.Windows.Forms.CheckBox
        Me.cbFlipSound1 = New System.Windows.Forms.CheckBox
        Me.editGoPage1 = New System.Windows.Forms.TextBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.editPageOffset1 = New System.Windows.Forms.TextBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.editEndPage1 = New System.Windows.Forms.TextBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.editStartPage1 = New System.Windows.Forms.TextBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.editHeightB1 = New System.Windows.Forms.TextBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.editWidthB1 = New System.Windows.Forms.TextBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.editHeightM1 = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.editWidthM1 = New System.Windows.Forms.TextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.editZineCatalog1 = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.editMusic1 = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.editFirstLeftImg1 = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel
        Me.Label23 = New System.Windows.Forms.Label
        Me.cbCrossDomain1 = New System.Windows.Forms.CheckBox
        Me.editUrlSub1 = New System.Windows.Forms.TextBox
        Me.editUrl1 = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.editTitle1 = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.editFileHead1 = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.cbZineType1 = New System.Windows.Forms.ComboBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.editFileExtRN1 = New System.Windows.Forms.TextBox
        Me.Label31 = New System.Windows.Forms.Label
        Me.RichTextBox3 = New System.Windows.Forms.RichTextBox
        Me.editFileEndRN1 = New System.Windows.Forms.TextBox
        Me.Label29 = New System.Windows.Forms.Label
        Me.btnClearRN1 = New System.Windows.Forms.Button
        Me.btnDelRN1 = New System.Windows.Forms.Button
        Me.btnFileDownRN1 = New System.Windows.Forms.Button
        Me.btnFileUpRN1 = New System.Windows.Forms.Button
        Me.editFileStartNumRN1 = New System.Windows.Forms.TextBox
        Me.Label33 = New System.Windows.Forms.Label
        Me.cbTorbetoTypeRN1 = New System.Windows.Forms.CheckBox
        Me.Label32 = New System.Windows.Forms.Label
        Me.btnStartRename1 = New System.Windows.Forms.Button
        Me.btnAddFileRN1 = New System.Windows.Forms.Button
        Me.lvFileListRN1 = New System.Windows.Forms.ListView
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.editFileHeadRN1 = New System.Windows.Forms.TextBox
        Me.Label30 = New System.Windows.Forms.Label
        Me.OFD1 = New System.Windows.Forms.OpenFileDialog
        Me.FBD1 = New System.Windows.Forms.FolderBrowserDialog
        Me.timerThread1 = New System.Windows.Forms.Timer(Me.components)
        Me.SFD1 = New System.Windows.Forms.SaveFileDialog
        Me.tcMain1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.tbImageQuality1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbLogo1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.SuspendLayout()
        '
        'tcMain1
        '
        Me.tcMain1.Controls.Add(Me.TabPage1)
        Me.tcMain1.Controls.Add(Me.TabPage2)
        Me.tcMain1.Controls.Add(Me.TabPage3)
        Me.tcMain1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tcMain1.Location = New System.Drawing.Point(0, 0)
        Me.tcMain1.Name = "tcMain1"
        Me.tcMain1.SelectedIndex = 0
        Me.tcMain1.Size = New System.Drawing.Size(644, 495)
        Me.tcMain1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.btnPacking1)
        Me.TabPage1.Controls.Add(Me.btnAdvSetting1)
        Me.TabPage1.Controls.Add(Me.cbAdvSetting1)
        Me.TabPage1.Controls.Add(Me.lblQualityPercent1)
        Me.TabPage1.Controls.Add(Me.rbFileType2)
        Me.TabPage1.Controls.Add(Me.rbFileType1)
        Me.TabPage1.Controls.Add(Me.tbImageQuality1)
        Me.TabPage1.Controls.Add(Me.cbImageQuality1)
        Me.TabPage1.Controls.Add(Me.Label27)
        Me.TabPage1.Controls.Add(Me.cbAutoDelWhite1)
        Me.TabPage1.Controls.Add(Me.RichTextBox2)
        Me.TabPage1.Controls.Add(Me.editLastPage1)
        Me.TabPage1.Controls.Add(Me.Label26)
        Me.TabPage1.Controls.Add(Me.cbDoublePage1)
        Me.TabPage1.Controls.Add(Me.editFirstPageStart1)
        Me.TabPage1.Controls.Add(Me.Label25)
        Me.TabPage1.Controls.Add(Me.btnStop1)
        Me.TabPage1.Controls.Add(Me.llblShow1)
        Me.TabPage1.Controls.Add(Me.llblOpenDir1)
        Me.TabPage1.Controls.Add(Me.llblVersion1)
        Me.TabPage1.Controls.Add(Me.lblProcMsg1)
        Me.TabPage1.Controls.Add(Me.lblPageProc1)
        Me.TabPage1.Controls.Add(Me.lblTipPageProc1)
        Me.TabPage1.Controls.Add(Me.lblPageCount1)
        Me.TabPage1.Controls.Add(Me.lblTipPageCount1)
        Me.TabPage1.Controls.Add(Me.cbDelWhite1)
        Me.TabPage1.Controls.Add(Me.pbLogo1)
        Me.TabPage1.Controls.Add(Me.btnSelDir1)
        Me.TabPage1.Controls.Add(Me.editZineDir1)
        Me.TabPage1.Controls.Add(Me.Label3)
        Me.TabPage1.Controls.Add(Me.btnStart1)
        Me.TabPage1.Controls.Add(Me.pbPDF1)
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.Controls.Add(Me.btnBrowsePDF1)
        Me.TabPage1.Controls.Add(Me.editPDFFile1)
        Me.TabPage1.Controls.Add(Me.lblFileType1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 21)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(636, 470)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "PDF生成杂志"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'btnPacking1
        '
        Me.btnPacking1.Location = New System.Drawing.Point(199, 289)
        Me.btnPacking1.Name = "btnPacking1"
        Me.btnPacking1.Size = New System.Drawing.Size(85, 31)
        Me.btnPacking1.TabIndex = 18
        Me.btnPacking1.Text = "打包EXE(&P)"
        Me.btnPacking1.UseVisualStyleBackColor = True
        '
        'btnAdvSetting1
        '
        Me.btnAdvSetting1.Location = New System.Drawing.Point(562, 132)
        Me.btnAdvSetting1.Name = "btnAdvSetting1"
        Me.btnAdvSetting1.Size = New System.Drawing.Size(48, 24)
        Me.btnAdvSetting1.TabIndex = 14
        Me.btnAdvSetting1.Text = "设置"
        Me.btnAdvSetting1.UseVisualStyleBackColor = True
        '
        'cbAdvSetting1
        '
        Me.cbAdvSetting1.AutoSize = True
        Me.cbAdvSetting1.Location = New System.Drawing.Point(512, 136)
        Me.cbAdvSetting1.Name = "cbAdvSetting1"
        Me.cbAdvSetting1.Size = New System.Drawing.Size(48, 16)
        Me.cbAdvSetting1.TabIndex = 13
        Me.cbAdvSetting1.Text = "高级"
        Me.cbAdvSetting1.UseVisualStyleBackColor = True
        '
        'lblQualityPercent1
        '
        Me.lblQualityPercent1.AutoSize = True
        Me.lblQualityPercent1.Location = New System.Drawing.Point(287, 140)
        Me.lblQualityPercent1.Name = "lblQualityPercent1"
        Me.lblQualityPercent1.Size = New System.Drawing.Size(41, 12)
        Me.lblQualityPercent1.TabIndex = 57
        Me.lblQualityPercent1.Text = "百分比"
        '
        'rbFileType2
        '
        Me.rbFileType2.AutoSize = True
        Me.rbFileType2.Location = New System.Drawing.Point(154, 6)
        Me.rbFileType2.Name = "rbFileType2"
        Me.rbFileType2.Size = New System.Drawing.Size(41, 16)
        Me.rbFileType2.TabIndex = 1
        Me.rbFileType2.Text = "JPG"
        Me.rbFileType2.UseVisualStyleBackColor = True
        '
        'rbFileType1
        '
        Me.rbFileType1.AutoSize = True
        Me.rbFileType1.Checked = True
        Me.rbFileType1.Location = New System.Drawing.Point(104, 6)
        Me.rbFileType1.Name = "rbFileType1"
        Me.rbFileType1.Size = New System.Drawing.Size(41, 16)
        Me.rbFileType1.TabIndex = 0
        Me.rbFileType1.TabStop = True
        Me.rbFileType1.Text = "PDF"
        Me.rbFileType1.UseVisualStyleBackColor = True
        '
        'tbImageQuality1
        '
        Me.tbImageQuality1.Location = New System.Drawing.Point(177, 136)
        Me.tbImageQuality1.Maximum = 20
        Me.tbImageQuality1.Minimum = 1
        Me.tbImageQuality1.Name = "tbImageQuality1"
        Me.tbImageQuality1.Size = New System.Drawing.Size(104, 42)
        Me.tbImageQuality1.TabIndex = 12
        Me.tbImageQuality1.Value = 18
        Me.tbImageQuality1.Visible = False
        '
        'cbImageQuality1
        '
        Me.cbImageQuality1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbImageQuality1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cbImageQuality1.FormattingEnabled = True
        Me.cbImageQuality1.Items.AddRange(New Object() {"正常质量", "较高质量", "高质量", "最高质量", "自定义"})
        Me.cbImageQuality1.Location = New System.Drawing.Point(98, 136)
        Me.cbImageQuality1.Name = "cbImageQuality1"
        Me.cbImageQuality1.Size = New System.Drawing.Size(73, 20)
        Me.cbImageQuality1.TabIndex = 11
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(35, 140)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(59, 12)
        Me.Label27.TabIndex = 56
        Me.Label27.Text = "图象质量:"
        '
        'cbAutoDelWhite1
        '
        Me.cbAutoDelWhite1.AutoSize = True
        Me.cbAutoDelWhite1.Location = New System.Drawing.Point(260, 102)
        Me.cbAutoDelWhite1.Name = "cbAutoDelWhite1"
        Me.cbAutoDelWhite1.Size = New System.Drawing.Size(120, 16)
        Me.cbAutoDelWhite1.TabIndex = 8
        Me.cbAutoDelWhite1.Text = "智能保留页边空白"
        Me.cbAutoDelWhite1.UseVisualStyleBackColor = True
        '
        'RichTextBox2
        '
        Me.RichTextBox2.BackColor = System.Drawing.SystemColors.Window
        Me.RichTextBox2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RichTextBox2.Location = New System.Drawing.Point(222, 181)
        Me.RichTextBox2.Name = "RichTextBox2"
        Me.RichTextBox2.ReadOnly = True
        Me.RichTextBox2.Size = New System.Drawing.Size(375, 85)
        Me.RichTextBox2.TabIndex = 21
        Me.RichTextBox2.Text = "[封面开始]是从PDF文件中的第几页开始处理" & Global.Microsoft.VisualBasic.ChrW(10) & "[结束页]是指处理到PDF中的第几页,默认0," & _
            "即由软件自动获得" & Global.Microsoft.VisualBasic.ChrW(10) & "[完全删除页边空白]VELDETIX计算页边的空白,并且清除" & Global.Microsoft.VisualBasic.ChrW(10) & "[对开页]当PDF每一页包含两页内容,需要VELDETIX对分处理" & Global.Microsoft.VisualBasic.ChrW(10) & "[图象质量]离线版推荐""高质量"",在线版推荐""较高质量""或""正常质量""" & _
            ""
        '
        'editLastPage1
        '
        Me.editLastPage1.Location = New System.Drawing.Point(199, 100)
        Me.editLastPage1.Name = "editLastPage1"
        Me.editLastPage1.Size = New System.Drawing.Size(42, 21)
        Me.editLastPage1.TabIndex = 7
        Me.editLastPage1.Text = "0"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(148, 104)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(47, 12)
        Me.Label26.TabIndex = 53
        Me.Label26.Text = "结束页:"
        '
        'cbDoublePage1
        '
        Me.cbDoublePage1.AutoSize = True
        Me.cbDoublePage1.Location = New System.Drawing.Point(512, 102)
        Me.cbDoublePage1.Name = "cbDoublePage1"
        Me.cbDoublePage1.Size = New System.Drawing.Size(60, 16)
        Me.cbDoublePage1.TabIndex = 10
        Me.cbDoublePage1.Text = "对开页"
        Me.cbDoublePage1.UseVisualStyleBackColor = True
        '
        'editFirstPageStart1
        '
        Me.editFirstPageStart1.Location = New System.Drawing.Point(99, 100)
        Me.editFirstPageStart1.Name = "editFirstPageStart1"
        Me.editFirstPageStart1.Size = New System.Drawing.Size(42, 21)
        Me.editFirstPageStart1.TabIndex = 6
        Me.editFirstPageStart1.Text = "1"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(35, 104)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(59, 12)
        Me.Label25.TabIndex = 50
        Me.Label25.Text = "封面开始:"
        '
        'btnStop1
        '
        Me.btnStop1.Enabled = False
        Me.btnStop1.Location = New System.Drawing.Point(512, 289)
        Me.btnStop1.Name = "btnStop1"
        Me.btnStop1.Size = New System.Drawing.Size(85, 31)
        Me.btnStop1.TabIndex = 19
        Me.btnStop1.Text = "停止(&T)"
        Me.btnStop1.UseVisualStyleBackColor = True
        '
        'llblShow1
        '
        Me.llblShow1.AutoSize = True
        Me.llblShow1.Location = New System.Drawing.Point(131, 200)
        Me.llblShow1.Name = "llblShow1"
        Me.llblShow1.Size = New System.Drawing.Size(53, 12)
        Me.llblShow1.TabIndex = 16
        Me.llblShow1.TabStop = True
        Me.llblShow1.Text = "杂志效果"
        '
        'llblOpenDir1
        '
        Me.llblOpenDir1.AutoSize = True
        Me.llblOpenDir1.Location = New System.Drawing.Point(43, 200)
        Me.llblOpenDir1.Name = "llblOpenDir1"
        Me.llblOpenDir1.Size = New System.Drawing.Size(77, 12)
        Me.llblOpenDir1.TabIndex = 15
        Me.llblOpenDir1.TabStop = True
        Me.llblOpenDir1.Text = "打开杂志目录"
        '
        'llblVersion1
        '
        Me.llblVersion1.AutoSize = True
        Me.llblVersion1.Location = New System.Drawing.Point(27, 435)
        Me.llblVersion1.Name = "llblVersion1"
        Me.llblVersion1.Size = New System.Drawing.Size(167, 12)
        Me.llblVersion1.TabIndex = 20
        Me.llblVersion1.TabStop = True
        Me.llblVersion1.Text = "TORBETO TOUCH 1.0.07 标准版"
        '
        'lblProcMsg1
        '
        Me.lblProcMsg1.AutoSize = True
        Me.lblProcMsg1.Location = New System.Drawing.Point(102, 368)
        Me.lblProcMsg1.Name = "lblProcMsg1"
        Me.lblProcMsg1.Size = New System.Drawing.Size(47, 12)
        Me.lblProcMsg1.TabIndex = 44
        Me.lblProcMsg1.Text = "Message"
        Me.lblProcMsg1.Visible = False
        '
        'lblPageProc1
        '
        Me.lblPageProc1.AutoSize = True
        Me.lblPageProc1.Location = New System.Drawing.Point(529, 368)
        Me.lblPageProc1.Name = "lblPageProc1"
        Me.lblPageProc1.Size = New System.Drawing.Size(35, 12)
        Me.lblPageProc1.TabIndex = 43
        Me.lblPageProc1.Text = "Count"
        Me.lblPageProc1.Visible = False
        '
        'lblTipPageProc1
        '
        Me.lblTipPageProc1.AutoSize = True
        Me.lblTipPageProc1.Location = New System.Drawing.Point(476, 368)
        Me.lblTipPageProc1.Name = "lblTipPageProc1"
        Me.lblTipPageProc1.Size = New System.Drawing.Size(47, 12)
        Me.lblTipPageProc1.TabIndex = 42
        Me.lblTipPageProc1.Text = "已处理:"
        Me.lblTipPageProc1.Visible = False
        '
        'lblPageCount1
        '
        Me.lblPageCount1.AutoSize = True
        Me.lblPageCount1.Location = New System.Drawing.Point(422, 368)
        Me.lblPageCount1.Name = "lblPageCount1"
        Me.lblPageCount1.Size = New System.Drawing.Size(35, 12)
        Me.lblPageCount1.TabIndex = 41
        Me.lblPageCount1.Text = "Count"
        Me.lblPageCount1.Visible = False
        '
        'lblTipPageCount1
        '
        Me.lblTipPageCount1.AutoSize = True
        Me.lblTipPageCount1.Location = New System.Drawing.Point(369, 368)
        Me.lblTipPageCount1.Name = "lblTipPageCount1"
        Me.lblTipPageCount1.Size = New System.Drawing.Size(47, 12)
        Me.lblTipPageCount1.TabIndex = 40
        Me.lblTipPageCount1.Text = "页面数:"
        Me.lblTipPageCount1.Visible = False
        '
        'cbDelWhite1
        '
        Me.cbDelWhite1.AutoSize = True
        Me.cbDelWhite1.Location = New System.Drawing.Point(386, 102)
        Me.cbDelWhite1.Name = "cbDelWhite1"
        Me.cbDelWhite1.Size = New System.Drawing.Size(120, 16)
        Me.cbDelWhite1.TabIndex = 9
        Me.cbDelWhite1.Text = "完全删除页边空白"
        Me.cbDelWhite1.UseVisualStyleBackColor = True
        '
        'pbLogo1
        '
        Me.pbLogo1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pbLogo1.Image = CType(resources.GetObject("pbLogo1.Image"), System.Drawing.Image)
        Me.pbLogo1.Location = New System.Drawing.Point(350, 407)
        Me.pbLogo1.Name = "pbLogo1"
        Me.pbLogo1.Size = New System.Drawing.Size(260, 39)
        Me.pbLogo1.TabIndex = 9
        Me.pbLogo1.TabStop = False
        '
        'btnSelDir1
        '
        Me.btnSelDir1.Location = New System.Drawing.Point(512, 59)
        Me.btnSelDir1.Name = "btnSelDir1"
        Me.btnSelDir1.Size = New System.Drawing.Size(85, 31)
        Me.btnSelDir1.TabIndex = 5
        Me.btnSelDir1.Text = "选择(&D)"
        Me.btnSelDir1.UseVisualStyleBackColor = True
        '
        'editZineDir1
        '
        Me.editZineDir1.Location = New System.Drawing.Point(99, 64)
        Me.editZineDir1.Name = "editZineDir1"
        Me.editZineDir1.Size = New System.Drawing.Size(406, 21)
        Me.editZineDir1.TabIndex = 4
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(35, 68)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(59, 12)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "输出目录:"
        '
        'btnStart1
        '
        Me.btnStart1.Location = New System.Drawing.Point(99, 289)
        Me.btnStart1.Name = "btnStart1"
        Me.btnStart1.Size = New System.Drawing.Size(85, 31)
        Me.btnStart1.TabIndex = 17
        Me.btnStart1.Text = "开始(&S)"
        Me.btnStart1.UseVisualStyleBackColor = True
        '
        'pbPDF1
        '
        Me.pbPDF1.Location = New System.Drawing.Point(99, 341)
        Me.pbPDF1.Name = "pbPDF1"
        Me.pbPDF1.Size = New System.Drawing.Size(498, 23)
        Me.pbPDF1.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.pbPDF1.TabIndex = 4
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(56, 346)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(35, 12)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "进度:"
        '
        'btnBrowsePDF1
        '
        Me.btnBrowsePDF1.Location = New System.Drawing.Point(512, 23)
        Me.btnBrowsePDF1.Name = "btnBrowsePDF1"
        Me.btnBrowsePDF1.Size = New System.Drawing.Size(85, 31)
        Me.btnBrowsePDF1.TabIndex = 3
        Me.btnBrowsePDF1.Text = "浏览(&B)"
        Me.btnBrowsePDF1.UseVisualStyleBackColor = True
        '
        'editPDFFile1
        '
        Me.editPDFFile1.Location = New System.Drawing.Point(99, 28)
        Me.editPDFFile1.Name = "editPDFFile1"
        Me.editPDFFile1.Size = New System.Drawing.Size(406, 21)
        Me.editPDFFile1.TabIndex = 2
        '
        'lblFileType1
        '
        Me.lblFileType1.AutoSize = True
        Me.lblFileType1.Location = New System.Drawing.Point(35, 32)
        Me.lblFileType1.Name = "lblFileType1"
        Me.lblFileType1.Size = New System.Drawing.Size(53, 12)
        Me.lblFileType1.TabIndex = 0
        Me.lblFileType1.Text = "PDF文件:"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.cbBGAlign1)
        Me.TabPage2.Controls.Add(Me.cbPageTuner)
        Me.TabPage2.Controls.Add(Me.editMiddleAlpha)
        Me.TabPage2.Controls.Add(Me.Label35)
        Me.TabPage2.Controls.Add(Me.editCover1B)
        Me.TabPage2.Controls.Add(Me.Label34)
        Me.TabPage2.Controls.Add(Me.editCover1)
        Me.TabPage2.Controls.Add(Me.Label28)
        Me.TabPage2.Controls.Add(Me.editMp3Loop1)
        Me.TabPage2.Controls.Add(Me.Label1)
        Me.TabPage2.Controls.Add(Me.llblShowHTML1)
        Me.TabPage2.Controls.Add(Me.cbAutoScale1)
        Me.TabPage2.Controls.Add(Me.llblShowCatalogXML1)
        Me.TabPage2.Controls.Add(Me.llblXMLFile1)
        Me.TabPage2.Controls.Add(Me.llblShowXML1)
        Me.TabPage2.Controls.Add(Me.llblShow2)
        Me.TabPage2.Controls.Add(Me.llblOpenDir2)
        Me.TabPage2.Controls.Add(Me.Label24)
        Me.TabPage2.Controls.Add(Me.RichTextBox1)
        Me.TabPage2.Controls.Add(Me.btnSaveXML1)
        Me.TabPage2.Controls.Add(Me.btnOpenXML1)
        Me.TabPage2.Controls.Add(Me.editAlpha1)
        Me.TabPage2.Controls.Add(Me.Label21)
        Me.TabPage2.Controls.Add(Me.editBG1)
        Me.TabPage2.Controls.Add(Me.cbAutoFullScreen1)
        Me.TabPage2.Controls.Add(Me.cbPlayMusicOnload1)
        Me.TabPage2.Controls.Add(Me.cbShowCatalogFirst1)
        Me.TabPage2.Controls.Add(Me.cbAutoAdjust1)
        Me.TabPage2.Controls.Add(Me.cbFlipSound1)
        Me.TabPage2.Controls.Add(Me.editGoPage1)
        Me.TabPage2.Controls.Add(Me.Label17)
        Me.TabPage2.Controls.Add(Me.editPageOffset1)
        Me.TabPage2.Controls.Add(Me.Label18)
        Me.TabPage2.Controls.Add(Me.editEndPage1)
        Me.TabPage2.Controls.Add(Me.Label19)
        Me.TabPage2.Controls.Add(Me.editStartPage1)
        Me.TabPage2.Controls.Add(Me.Label20)
        Me.TabPage2.Controls.Add(Me.editHeightB1)
        Me.TabPage2.Controls.Add(Me.Label16)
        Me.TabPage2.Controls.Add(Me.editWidthB1)
        Me.TabPage2.Controls.Add(Me.Label15)
        Me.TabPage2.Controls.Add(Me.editHeightM1)
        Me.TabPage2.Controls.Add(Me.Label13)
        Me.TabPage2.Controls.Add(Me.editWidthM1)
        Me.TabPage2.Controls.Add(Me.Label14)
        Me.TabPage2.Controls.Add(Me.editZineCatalog1)
        Me.TabPage2.Controls.Add(Me.Label11)
        Me.TabPage2.Controls.Add(Me.editMusic1)
        Me.TabPage2.Controls.Add(Me.Label12)
        Me.TabPage2.Controls.Add(Me.Label9)
        Me.TabPage2.Controls.Add(Me.editFirstLeftImg1)
        Me.TabPage2.Controls.Add(Me.Label10)
        Me.TabPage2.Controls.Add(Me.GroupBox1)
        Me.TabPage2.Controls.Add(Me.editTitle1)
        Me.TabPage2.Controls.Add(Me.Label8)
        Me.TabPage2.Controls.Add(Me.editFileHead1)
        Me.TabPage2.Controls.Add(Me.Label7)
        Me.TabPage2.Controls.Add(Me.cbZineType1)
        Me.TabPage2.Controls.Add(Me.Label4)
        Me.TabPage2.Location = New System.Drawing.Point(4, 21)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(636, 470)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "杂志设置"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'cbBGAlign1
        '
        Me.cbBGAlign1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbBGAlign1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cbBGAlign1.FormattingEnabled = True
        Me.cbBGAlign1.Items.AddRange(New Object() {"常规", "居中", "拉伸"})
        Me.cbBGAlign1.Location = New System.Drawing.Point(465, 138)
        Me.cbBGAlign1.Name = "cbBGAlign1"
        Me.cbBGAlign1.Size = New System.Drawing.Size(57, 20)
        Me.cbBGAlign1.TabIndex = 14
        '
        'cbPageTuner
        '
        Me.cbPageTuner.AutoSize = True
        Me.cbPageTuner.Checked = True
        Me.cbPageTuner.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbPageTuner.Location = New System.Drawing.Point(32, 228)
        Me.cbPageTuner.Name = "cbPageTuner"
        Me.cbPageTuner.Size = New System.Drawing.Size(72, 16)
        Me.cbPageTuner.TabIndex = 24
        Me.cbPageTuner.Text = "页跳转框"
        Me.cbPageTuner.UseVisualStyleBackColor = True
        '
        'editMiddleAlpha
        '
        Me.editMiddleAlpha.Location = New System.Drawing.Point(536, 192)
        Me.editMiddleAlpha.Name = "editMiddleAlpha"
        Me.editMiddleAlpha.Size = New System.Drawing.Size(40, 21)
        Me.editMiddleAlpha.TabIndex = 23
        Me.editMiddleAlpha.Text = "0"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(473, 196)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(59, 12)
        Me.Label35.TabIndex = 57
        Me.Label35.Text = "中间透明:"
        '
        'editCover1B
        '
        Me.editCover1B.Location = New System.Drawing.Point(312, 192)
        Me.editCover1B.Name = "editCover1B"
        Me.editCover1B.Size = New System.Drawing.Size(159, 21)
        Me.editCover1B.TabIndex = 22
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(249, 196)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(59, 12)
        Me.Label34.TabIndex = 55
        Me.Label34.Text = "封面大图:"
        '
        'editCover1
        '
        Me.editCover1.Location = New System.Drawing.Point(84, 192)
        Me.editCover1.Name = "editCover1"
        Me.editCover1.Size = New System.Drawing.Size(159, 21)
        Me.editCover1.TabIndex = 21
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(21, 196)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(59, 12)
        Me.Label28.TabIndex = 53
        Me.Label28.Text = "封面中图:"
        '
        'editMp3Loop1
        '
        Me.editMp3Loop1.Location = New System.Drawing.Point(300, 165)
        Me.editMp3Loop1.Name = "editMp3Loop1"
        Me.editMp3Loop1.Size = New System.Drawing.Size(40, 21)
        Me.editMp3Loop1.TabIndex = 17
        Me.editMp3Loop1.Text = "1"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(249, 169)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(47, 12)
        Me.Label1.TabIndex = 52
        Me.Label1.Text = "循环播:"
        '
        'llblShowHTML1
        '
        Me.llblShowHTML1.AutoSize = True
        Me.llblShowHTML1.Location = New System.Drawing.Point(112, 444)
        Me.llblShowHTML1.Name = "llblShowHTML1"
        Me.llblShowHTML1.Size = New System.Drawing.Size(53, 12)
        Me.llblShowHTML1.TabIndex = 37
        Me.llblShowHTML1.TabStop = True
        Me.llblShowHTML1.Text = "查看HTML"
        '
        'cbAutoScale1
        '
        Me.cbAutoScale1.AutoSize = True
        Me.cbAutoScale1.Checked = True
        Me.cbAutoScale1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbAutoScale1.Location = New System.Drawing.Point(566, 76)
        Me.cbAutoScale1.Name = "cbAutoScale1"
        Me.cbAutoScale1.Size = New System.Drawing.Size(48, 16)
        Me.cbAutoScale1.TabIndex = 7
        Me.cbAutoScale1.Text = "约束"
        Me.cbAutoScale1.UseVisualStyleBackColor = True
        '
        'llblShowCatalogXML1
        '
        Me.llblShowCatalogXML1.AutoSize = True
        Me.llblShowCatalogXML1.Location = New System.Drawing.Point(582, 169)
        Me.llblShowCatalogXML1.Name = "llblShowCatalogXML1"
        Me.llblShowCatalogXML1.Size = New System.Drawing.Size(29, 12)
        Me.llblShowCatalogXML1.TabIndex = 20
        Me.llblShowCatalogXML1.TabStop = True
        Me.llblShowCatalogXML1.Text = "查看"
        '
        'llblXMLFile1
        '
        Me.llblXMLFile1.AutoSize = True
        Me.llblXMLFile1.Location = New System.Drawing.Point(73, 346)
        Me.llblXMLFile1.Name = "llblXMLFile1"
        Me.llblXMLFile1.Size = New System.Drawing.Size(47, 12)
        Me.llblXMLFile1.TabIndex = 31
        Me.llblXMLFile1.TabStop = True
        Me.llblXMLFile1.Text = "XML位置"
        '
        'llblShowXML1
        '
        Me.llblShowXML1.AutoSize = True
        Me.llblShowXML1.Location = New System.Drawing.Point(14, 444)
        Me.llblShowXML1.Name = "llblShowXML1"
        Me.llblShowXML1.Size = New System.Drawing.Size(47, 12)
        Me.llblShowXML1.TabIndex = 36
        Me.llblShowXML1.TabStop = True
        Me.llblShowXML1.Text = "查看XML"
        '
        'llblShow2
        '
        Me.llblShow2.AutoSize = True
        Me.llblShow2.Location = New System.Drawing.Point(112, 417)
        Me.llblShow2.Name = "llblShow2"
        Me.llblShow2.Size = New System.Drawing.Size(53, 12)
        Me.llblShow2.TabIndex = 35
        Me.llblShow2.TabStop = True
        Me.llblShow2.Text = "杂志效果"
        '
        'llblOpenDir2
        '
        Me.llblOpenDir2.AutoSize = True
        Me.llblOpenDir2.Location = New System.Drawing.Point(14, 417)
        Me.llblOpenDir2.Name = "llblOpenDir2"
        Me.llblOpenDir2.Size = New System.Drawing.Size(77, 12)
        Me.llblOpenDir2.TabIndex = 34
        Me.llblOpenDir2.TabStop = True
        Me.llblOpenDir2.Text = "打开杂志目录"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(16, 346)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(53, 12)
        Me.Label24.TabIndex = 30
        Me.Label24.Text = "XML文件:"
        '
        'RichTextBox1
        '
        Me.RichTextBox1.BackColor = System.Drawing.SystemColors.Window
        Me.RichTextBox1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RichTextBox1.Location = New System.Drawing.Point(222, 348)
        Me.RichTextBox1.Name = "RichTextBox1"
        Me.RichTextBox1.ReadOnly = True
        Me.RichTextBox1.Size = New System.Drawing.Size(402, 116)
        Me.RichTextBox1.TabIndex = 38
        Me.RichTextBox1.Text = resources.GetString("RichTextBox1.Text")
        '
        'btnSaveXML1
        '
        Me.btnSaveXML1.Location = New System.Drawing.Point(105, 365)
        Me.btnSaveXML1.Name = "btnSaveXML1"
        Me.btnSaveXML1.Size = New System.Drawing.Size(85, 31)
        Me.btnSaveXML1.TabIndex = 33
        Me.btnSaveXML1.Text = "保存XML(&F)"
        Me.btnSaveXML1.UseVisualStyleBackColor = True
        '
        'btnOpenXML1
        '
        Me.btnOpenXML1.Location = New System.Drawing.Point(14, 365)
        Me.btnOpenXML1.Name = "btnOpenXML1"
        Me.btnOpenXML1.Size = New System.Drawing.Size(85, 31)
        Me.btnOpenXML1.TabIndex = 32
        Me.btnOpenXML1.Text = "打开XML(&L)"
        Me.btnOpenXML1.UseVisualStyleBackColor = True
        '
        'editAlpha1
        '
        Me.editAlpha1.Location = New System.Drawing.Point(570, 138)
        Me.editAlpha1.Name = "editAlpha1"
        Me.editAlpha1.Size = New System.Drawing.Size(36, 21)
        Me.editAlpha1.TabIndex = 15
        Me.editAlpha1.Text = "96"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(526, 142)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(41, 12)
        Me.Label21.TabIndex = 43
        Me.Label21.Text = "透明度"
        '
        'editBG1
        '
        Me.editBG1.Location = New System.Drawing.Point(300, 138)
        Me.editBG1.Name = "editBG1"
        Me.editBG1.Size = New System.Drawing.Size(158, 21)
        Me.editBG1.TabIndex = 13
        '
        'cbAutoFullScreen1
        '
        Me.cbAutoFullScreen1.AutoSize = True
        Me.cbAutoFullScreen1.Location = New System.Drawing.Point(541, 228)
        Me.cbAutoFullScreen1.Name = "cbAutoFullScreen1"
        Me.cbAutoFullScreen1.Size = New System.Drawing.Size(72, 16)
        Me.cbAutoFullScreen1.TabIndex = 29
        Me.cbAutoFullScreen1.Text = "自动全屏"
        Me.cbAutoFullScreen1.UseVisualStyleBackColor = True
        '
        'cbPlayMusicOnload1
        '
        Me.cbPlayMusicOnload1.AutoSize = True
        Me.cbPlayMusicOnload1.Location = New System.Drawing.Point(416, 228)
        Me.cbPlayMusicOnload1.Name = "cbPlayMusicOnload1"
        Me.cbPlayMusicOnload1.Size = New System.Drawing.Size(120, 16)
        Me.cbPlayMusicOnload1.TabIndex = 28
        Me.cbPlayMusicOnload1.Text = "立即播放背景音乐"
        Me.cbPlayMusicOnload1.UseVisualStyleBackColor = True
        '
        'cbShowCatalogFirst1
        '
        Me.cbShowCatalogFirst1.AutoSize = True
        Me.cbShowCatalogFirst1.Location = New System.Drawing.Point(314, 228)
        Me.cbShowCatalogFirst1.Name = "cbShowCatalogFirst1"
        Me.cbShowCatalogFirst1.Size = New System.Drawing.Size(96, 16)
        Me.cbShowCatalogFirst1.TabIndex = 27
        Me.cbShowCatalogFirst1.Text = "立即显示目录"
        Me.cbShowCatalogFirst1.UseVisualStyleBackColor = True
        '
        'cbAutoAdjust1
        '
        Me.cbAutoAdjust1.AutoSize = True
        Me.cbAutoAdjust1.Checked = True
        Me.cbAutoAdjust1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbAutoAdjust1.Location = New System.Drawing.Point(191, 228)
        Me.cbAutoAdjust1.Name = "cbAutoAdjust1"
        Me.cbAutoAdjust1.Size = New System.Drawing.Size(120, 16)
        Me.cbAutoAdjust1.TabIndex = 26
        Me.cbAutoAdjust1.Text = "中页尺寸自动调整"
        Me.cbAutoAdjust1.UseVisualStyleBackColor = True
        '
        'cbFlipSound1
        '
        Me.cbFlipSound1.AutoSize = True
        Me.cbFlipSound1.Checked = True
        Me.cbFlipSound1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbFlipSound1.Location = New System.Drawing.Point(112, 228)
        Me.cbFlipSound1.Name = "cbFlipSound1"
        Me.cbFlipSound1.Size = New System.Drawing.Size(72, 16)
        Me.cbFlipSound1.TabIndex = 25
        Me.cbFlipSound1.Text = "翻页声音"
        Me.cbFlipSound1.UseVisualStyleBackColor = True
        '
        'editGoPage1
        '
        Me.editGoPage1.Location = New System.Drawing.Point(503, 100)
        Me.editGoPage1.Name = "editGoPage1"
        Me.editGoPage1.Size = New System.Drawing.Size(57, 21)
        Me.editGoPage1.TabIndex = 11
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(438, 104)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(59, 12)
        Me.Label17.TabIndex = 11
        Me.Label17.Text = "自动到页:"
        '
        'editPageOffset1
        '
        Me.editPageOffset1.Location = New System.Drawing.Point(367, 100)
        Me.editPageOffset1.Name = "editPageOffset1"
        Me.editPageOffset1.Size = New System.Drawing.Size(57, 21)
        Me.editPageOffset1.TabIndex = 10
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(302, 104)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(59, 12)
        Me.Label18.TabIndex = 31
        Me.Label18.Text = "页码偏移:"
        '
        'editEndPage1
        '
        Me.editEndPage1.Location = New System.Drawing.Point(228, 100)
        Me.editEndPage1.Name = "editEndPage1"
        Me.editEndPage1.Size = New System.Drawing.Size(57, 21)
        Me.editEndPage1.TabIndex = 9
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(163, 104)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(47, 12)
        Me.Label19.TabIndex = 29
        Me.Label19.Text = "结束页:"
        '
        'editStartPage1
        '
        Me.editStartPage1.Location = New System.Drawing.Point(84, 100)
        Me.editStartPage1.Name = "editStartPage1"
        Me.editStartPage1.Size = New System.Drawing.Size(57, 21)
        Me.editStartPage1.TabIndex = 8
        Me.editStartPage1.Text = "1"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(21, 103)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(47, 12)
        Me.Label20.TabIndex = 27
        Me.Label20.Text = "开始页:"
        '
        'editHeightB1
        '
        Me.editHeightB1.Location = New System.Drawing.Point(503, 73)
        Me.editHeightB1.Name = "editHeightB1"
        Me.editHeightB1.Size = New System.Drawing.Size(57, 21)
        Me.editHeightB1.TabIndex = 6
        Me.editHeightB1.Text = "0"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(438, 77)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(47, 12)
        Me.Label16.TabIndex = 25
        Me.Label16.Text = "大图高:"
        '
        'editWidthB1
        '
        Me.editWidthB1.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.editWidthB1.Location = New System.Drawing.Point(367, 73)
        Me.editWidthB1.Name = "editWidthB1"
        Me.editWidthB1.Size = New System.Drawing.Size(57, 21)
        Me.editWidthB1.TabIndex = 5
        Me.editWidthB1.Text = "1080"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(302, 77)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(47, 12)
        Me.Label15.TabIndex = 23
        Me.Label15.Text = "大图宽:"
        '
        'editHeightM1
        '
        Me.editHeightM1.Location = New System.Drawing.Point(228, 73)
        Me.editHeightM1.Name = "editHeightM1"
        Me.editHeightM1.Size = New System.Drawing.Size(57, 21)
        Me.editHeightM1.TabIndex = 4
        Me.editHeightM1.Text = "0"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(163, 77)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(47, 12)
        Me.Label13.TabIndex = 21
        Me.Label13.Text = "中图高:"
        '
        'editWidthM1
        '
        Me.editWidthM1.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.editWidthM1.Location = New System.Drawing.Point(84, 73)
        Me.editWidthM1.Name = "editWidthM1"
        Me.editWidthM1.Size = New System.Drawing.Size(57, 21)
        Me.editWidthM1.TabIndex = 3
        Me.editWidthM1.Text = "500"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(21, 76)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(47, 12)
        Me.Label14.TabIndex = 19
        Me.Label14.Text = "中图宽:"
        '
        'editZineCatalog1
        '
        Me.editZineCatalog1.Location = New System.Drawing.Point(405, 165)
        Me.editZineCatalog1.Name = "editZineCatalog1"
        Me.editZineCatalog1.Size = New System.Drawing.Size(171, 21)
        Me.editZineCatalog1.TabIndex = 19
        Me.editZineCatalog1.Text = "catalog.xml"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(346, 169)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(53, 12)
        Me.Label11.TabIndex = 18
        Me.Label11.Text = "目录XML:"
        '
        'editMusic1
        '
        Me.editMusic1.Location = New System.Drawing.Point(84, 165)
        Me.editMusic1.Name = "editMusic1"
        Me.editMusic1.Size = New System.Drawing.Size(159, 21)
        Me.editMusic1.TabIndex = 16
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(21, 169)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(53, 12)
        Me.Label12.TabIndex = 15
        Me.Label12.Text = "MP3音乐:"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(249, 142)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(47, 12)
        Me.Label9.TabIndex = 13
        Me.Label9.Text = "背景图:"
        '
        'editFirstLeftImg1
        '
        Me.editFirstLeftImg1.Location = New System.Drawing.Point(84, 138)
        Me.editFirstLeftImg1.Name = "editFirstLeftImg1"
        Me.editFirstLeftImg1.Size = New System.Drawing.Size(159, 21)
        Me.editFirstLeftImg1.TabIndex = 12
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(21, 141)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(47, 12)
        Me.Label10.TabIndex = 11
        Me.Label10.Text = "首左图:"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label22)
        Me.GroupBox1.Controls.Add(Me.LinkLabel1)
        Me.GroupBox1.Controls.Add(Me.Label23)
        Me.GroupBox1.Controls.Add(Me.cbCrossDomain1)
        Me.GroupBox1.Controls.Add(Me.editUrlSub1)
        Me.GroupBox1.Controls.Add(Me.editUrl1)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Location = New System.Drawing.Point(14, 250)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(584, 93)
        Me.GroupBox1.TabIndex = 10
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "在线版属性"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(85, 44)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(35, 12)
        Me.Label22.TabIndex = 2
        Me.Label22.Text = "例如:"
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.LinkBehavior = System.Windows.Forms.LinkBehavior.NeverUnderline
        Me.LinkLabel1.Location = New System.Drawing.Point(126, 44)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(149, 12)
        Me.LinkLabel1.TabIndex = 0
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "http://www.zineportal.example/"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(450, 44)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(89, 12)
        Me.Label23.TabIndex = 3
        Me.Label23.Text = "例如:ZINE/Z001"
        '
        'cbCrossDomain1
        '
        Me.cbCrossDomain1.AutoSize = True
        Me.cbCrossDomain1.Checked = True
        Me.cbCrossDomain1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbCrossDomain1.Location = New System.Drawing.Point(85, 68)
        Me.cbCrossDomain1.Name = "cbCrossDomain1"
        Me.cbCrossDomain1.Size = New System.Drawing.Size(48, 16)
        Me.cbCrossDomain1.TabIndex = 2
        Me.cbCrossDomain1.Text = "跨域"
        Me.cbCrossDomain1.UseVisualStyleBackColor = True
        '
        'editUrlSub1
        '
        Me.editUrlSub1.BackColor = System.Drawing.SystemColors.Window
        Me.editUrlSub1.Location = New System.Drawing.Point(447, 20)
        Me.editUrlSub1.Name = "editUrlSub1"
        Me.editUrlSub1.Size = New System.Drawing.Size(123, 21)
        Me.editUrlSub1.TabIndex = 1
        '
        'editUrl1
        '
        Me.editUrl1.BackColor = System.Drawing.SystemColors.Window
        Me.editUrl1.Location = New System.Drawing.Point(85, 20)
        Me.editUrl1.Name = "editUrl1"
        Me.editUrl1.Size = New System.Drawing.Size(270, 21)
        Me.editUrl1.TabIndex = 0
        Me.editUrl1.Text = "http://"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(361, 24)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(83, 12)
        Me.Label6.TabIndex = 7
        Me.Label6.Text = "服务器子目录:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(20, 24)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(65, 12)
        Me.Label5.TabIndex = 6
        Me.Label5.Text = "服务器URL:"
        '
        'editTitle1
        '
        Me.editTitle1.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.editTitle1.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.editTitle1.Location = New System.Drawing.Point(367, 46)
        Me.editTitle1.Name = "editTitle1"
        Me.editTitle1.Size = New System.Drawing.Size(209, 21)
        Me.editTitle1.TabIndex = 2
        Me.editTitle1.Text = "我的杂志"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(302, 50)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(59, 12)
        Me.Label8.TabIndex = 8
        Me.Label8.Text = "杂志标题:"
        '
        'editFileHead1
        '
        Me.editFileHead1.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.editFileHead1.Location = New System.Drawing.Point(84, 46)
        Me.editFileHead1.Name = "editFileHead1"
        Me.editFileHead1.Size = New System.Drawing.Size(185, 21)
        Me.editFileHead1.TabIndex = 1
        Me.editFileHead1.Text = "BOOK"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(21, 49)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(47, 12)
        Me.Label7.TabIndex = 6
        Me.Label7.Text = "文件头:"
        '
        'cbZineType1
        '
        Me.cbZineType1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbZineType1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cbZineType1.FormattingEnabled = True
        Me.cbZineType1.Items.AddRange(New Object() {"TORBETO离线版", "TORBETO在线版"})
        Me.cbZineType1.Location = New System.Drawing.Point(84, 20)
        Me.cbZineType1.Name = "cbZineType1"
        Me.cbZineType1.Size = New System.Drawing.Size(201, 20)
        Me.cbZineType1.TabIndex = 0
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(21, 23)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(59, 12)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "杂志类型:"
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.editFileExtRN1)
        Me.TabPage3.Controls.Add(Me.Label31)
        Me.TabPage3.Controls.Add(Me.RichTextBox3)
        Me.TabPage3.Controls.Add(Me.editFileEndRN1)
        Me.TabPage3.Controls.Add(Me.Label29)
        Me.TabPage3.Controls.Add(Me.btnClearRN1)
        Me.TabPage3.Controls.Add(Me.btnDelRN1)
        Me.TabPage3.Controls.Add(Me.btnFileDownRN1)
        Me.TabPage3.Controls.Add(Me.btnFileUpRN1)
        Me.TabPage3.Controls.Add(Me.editFileStartNumRN1)
        Me.TabPage3.Controls.Add(Me.Label33)
        Me.TabPage3.Controls.Add(Me.cbTorbetoTypeRN1)
        Me.TabPage3.Controls.Add(Me.Label32)
        Me.TabPage3.Controls.Add(Me.btnStartRename1)
        Me.TabPage3.Controls.Add(Me.btnAddFileRN1)
        Me.TabPage3.Controls.Add(Me.lvFileListRN1)
        Me.TabPage3.Controls.Add(Me.editFileHeadRN1)
        Me.TabPage3.Controls.Add(Me.Label30)
        Me.TabPage3.Location = New System.Drawing.Point(4, 21)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(636, 470)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "文件名调整"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'editFileExtRN1
        '
        Me.editFileExtRN1.Location = New System.Drawing.Point(460, 19)
        Me.editFileExtRN1.Name = "editFileExtRN1"
        Me.editFileExtRN1.Size = New System.Drawing.Size(38, 21)
        Me.editFileExtRN1.TabIndex = 3
        Me.editFileExtRN1.Text = ".jpg"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(408, 23)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(47, 12)
        Me.Label31.TabIndex = 37
        Me.Label31.Text = "扩展名:"
        '
        'RichTextBox3
        '
        Me.RichTextBox3.BackColor = System.Drawing.SystemColors.Window
        Me.RichTextBox3.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RichTextBox3.Location = New System.Drawing.Point(215, 53)
        Me.RichTextBox3.Name = "RichTextBox3"
        Me.RichTextBox3.ReadOnly = True
        Me.RichTextBox3.Size = New System.Drawing.Size(413, 40)
        Me.RichTextBox3.TabIndex = 13
        Me.RichTextBox3.Text = "例如:BOOK001M.jpg,BOOK是文件名头,M是文件名尾。" & Global.Microsoft.VisualBasic.ChrW(10) & "如果需要调整后的文件名从BOOK100M.jpg到BOOK200M.jpg,那么开始数" & _
            "为100。"
        '
        'editFileEndRN1
        '
        Me.editFileEndRN1.Location = New System.Drawing.Point(212, 19)
        Me.editFileEndRN1.Name = "editFileEndRN1"
        Me.editFileEndRN1.Size = New System.Drawing.Size(68, 21)
        Me.editFileEndRN1.TabIndex = 1
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(148, 23)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(59, 12)
        Me.Label29.TabIndex = 29
        Me.Label29.Text = "文件名尾:"
        '
        'btnClearRN1
        '
        Me.btnClearRN1.Location = New System.Drawing.Point(560, 398)
        Me.btnClearRN1.Name = "btnClearRN1"
        Me.btnClearRN1.Size = New System.Drawing.Size(60, 32)
        Me.btnClearRN1.TabIndex = 12
        Me.btnClearRN1.Text = "清除(&C)"
        Me.btnClearRN1.UseVisualStyleBackColor = True
        '
        'btnDelRN1
        '
        Me.btnDelRN1.Location = New System.Drawing.Point(560, 360)
        Me.btnDelRN1.Name = "btnDelRN1"
        Me.btnDelRN1.Size = New System.Drawing.Size(60, 32)
        Me.btnDelRN1.TabIndex = 11
        Me.btnDelRN1.Text = "移出(&R)"
        Me.btnDelRN1.UseVisualStyleBackColor = True
        '
        'btnFileDownRN1
        '
        Me.btnFileDownRN1.Location = New System.Drawing.Point(560, 320)
        Me.btnFileDownRN1.Name = "btnFileDownRN1"
        Me.btnFileDownRN1.Size = New System.Drawing.Size(60, 32)
        Me.btnFileDownRN1.TabIndex = 10
        Me.btnFileDownRN1.Text = "下移(&D)"
        Me.btnFileDownRN1.UseVisualStyleBackColor = True
        '
        'btnFileUpRN1
        '
        Me.btnFileUpRN1.Location = New System.Drawing.Point(560, 282)
        Me.btnFileUpRN1.Name = "btnFileUpRN1"
        Me.btnFileUpRN1.Size = New System.Drawing.Size(60, 32)
        Me.btnFileUpRN1.TabIndex = 9
        Me.btnFileUpRN1.Text = "上移(&U)"
        Me.btnFileUpRN1.UseVisualStyleBackColor = True
        '
        'editFileStartNumRN1
        '
        Me.editFileStartNumRN1.Location = New System.Drawing.Point(336, 19)
        Me.editFileStartNumRN1.Name = "editFileStartNumRN1"
        Me.editFileStartNumRN1.Size = New System.Drawing.Size(68, 21)
        Me.editFileStartNumRN1.TabIndex = 2
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(284, 23)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(47, 12)
        Me.Label33.TabIndex = 23
        Me.Label33.Text = "开始数:"
        '
        'cbTorbetoTypeRN1
        '
        Me.cbTorbetoTypeRN1.AutoSize = True
        Me.cbTorbetoTypeRN1.Checked = True
        Me.cbTorbetoTypeRN1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbTorbetoTypeRN1.Location = New System.Drawing.Point(505, 22)
        Me.cbTorbetoTypeRN1.Name = "cbTorbetoTypeRN1"
        Me.cbTorbetoTypeRN1.Size = New System.Drawing.Size(126, 16)
        Me.cbTorbetoTypeRN1.TabIndex = 4
        Me.cbTorbetoTypeRN1.Text = "TORBETO文件名标准"
        Me.cbTorbetoTypeRN1.UseVisualStyleBackColor = True
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(11, 142)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(59, 12)
        Me.Label32.TabIndex = 20
        Me.Label32.Text = "文件列表:"
        '
        'btnStartRename1
        '
        Me.btnStartRename1.Location = New System.Drawing.Point(74, 53)
        Me.btnStartRename1.Name = "btnStartRename1"
        Me.btnStartRename1.Size = New System.Drawing.Size(109, 31)
        Me.btnStartRename1.TabIndex = 5
        Me.btnStartRename1.Text = "开始批量改名(&S)"
        Me.btnStartRename1.UseVisualStyleBackColor = True
        '
        'btnAddFileRN1
        '
        Me.btnAddFileRN1.Location = New System.Drawing.Point(560, 168)
        Me.btnAddFileRN1.Name = "btnAddFileRN1"
        Me.btnAddFileRN1.Size = New System.Drawing.Size(60, 32)
        Me.btnAddFileRN1.TabIndex = 7
        Me.btnAddFileRN1.Text = "添加(&A)"
        Me.btnAddFileRN1.UseVisualStyleBackColor = True
        '
        'lvFileListRN1
        '
        Me.lvFileListRN1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1})
        Me.lvFileListRN1.FullRowSelect = True
        Me.lvFileListRN1.GridLines = True
        Me.lvFileListRN1.Location = New System.Drawing.Point(8, 159)
        Me.lvFileListRN1.Name = "lvFileListRN1"
        Me.lvFileListRN1.Size = New System.Drawing.Size(538, 303)
        Me.lvFileListRN1.TabIndex = 6
        Me.lvFileListRN1.UseCompatibleStateImageBehavior = False
        Me.lvFileListRN1.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "文件名"
        Me.ColumnHeader1.Width = 528
        '
        'editFileHeadRN1
        '
        Me.editFileHeadRN1.Location = New System.Drawing.Point(74, 19)
        Me.editFileHeadRN1.Name = "editFileHeadRN1"
        Me.editFileHeadRN1.Size = New System.Drawing.Size(68, 21)
        Me.editFileHeadRN1.TabIndex = 0
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(10, 23)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(59, 12)
        Me.Label30.TabIndex = 13
        Me.Label30.Text = "文件名头:"
        '
        'OFD1
        '
        Me.OFD1.Filter = "PDF文件(*.PDF)|*.PDF|所有文件(*.*)|*.*"
        '
        'timerThread1
        '
        Me.timerThread1.Interval = 500
        '
        'TorbetoForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(644, 495)
        Me.Controls.Add(Me.tcMain1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "TorbetoForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "VELDETIX - ZINEPORTAL.EXAMPLE"
        Me.tcMain1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        CType(Me.tbImageQuality1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbLogo1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
