Partial Class TorbetoForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents tcMain1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
#Region "控件"
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents btnBrowsePDF1 As System.Windows.Forms.Button
    Friend WithEvents editPDFFile1 As System.Windows.Forms.TextBox
    Friend WithEvents lblFileType1 As System.Windows.Forms.Label
    Friend WithEvents pbPDF1 As System.Windows.Forms.ProgressBar
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnStart1 As System.Windows.Forms.Button
    Friend WithEvents OFD1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents btnSelDir1 As System.Windows.Forms.Button
    Friend WithEvents editZineDir1 As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents FBD1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents pbLogo1 As System.Windows.Forms.PictureBox
    Friend WithEvents cbZineType1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents editFileHead1 As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents editTitle1 As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents editUrlSub1 As System.Windows.Forms.TextBox
    Friend WithEvents editUrl1 As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents editFirstLeftImg1 As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents editZineCatalog1 As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents editMusic1 As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents editHeightB1 As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents editWidthB1 As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents editHeightM1 As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents editWidthM1 As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents editGoPage1 As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents editPageOffset1 As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents editEndPage1 As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents editStartPage1 As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents cbShowCatalogFirst1 As System.Windows.Forms.CheckBox
    Friend WithEvents cbAutoAdjust1 As System.Windows.Forms.CheckBox
    Friend WithEvents cbFlipSound1 As System.Windows.Forms.CheckBox
    Friend WithEvents cbCrossDomain1 As System.Windows.Forms.CheckBox
    Friend WithEvents cbPlayMusicOnload1 As System.Windows.Forms.CheckBox
    Friend WithEvents cbAutoFullScreen1 As System.Windows.Forms.CheckBox
    Friend WithEvents editBG1 As System.Windows.Forms.TextBox
    Friend WithEvents editAlpha1 As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents btnSaveXML1 As System.Windows.Forms.Button
    Friend WithEvents btnOpenXML1 As System.Windows.Forms.Button
    Friend WithEvents RichTextBox1 As System.Windows.Forms.RichTextBox
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents cbDelWhite1 As System.Windows.Forms.CheckBox
    Friend WithEvents timerThread1 As System.Windows.Forms.Timer
    Friend WithEvents lblPageCount1 As System.Windows.Forms.Label

#End Region
End Class
