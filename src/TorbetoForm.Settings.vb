' Loads, checks and saves the settings of a flipping e-book as one "setting" element under a
' "Book" root, and opens the related folder, player, XML files and web pages. Opening a file sets
' _xmlFile and _outputDir and then fills the controls from the XML. Saving first normalises the
' output folder and URL, asks for a file name if none is set, runs _xmlOptionCheck, writes a fresh
' document and may copy the online files. Reading and saving mirror each other: most optional
' attributes are written only when they differ from the default the reader assumes for a missing
' one. The link handlers share _outputDir with the load and save code and set it again from
' editZineDir1 before appending file names.
Imports System.Drawing.Imaging
Imports System.IO
Imports System.Drawing.Text
Imports System.Xml
Imports System.Text
Imports iTextSharp
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports iTextSharp.text.xml

Partial Public Class TorbetoForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills the controls from the first child element of Book, one attribute at a time.
    ''' GetAttribute returns an empty string for a missing attribute, so each text box whose
    ''' attribute is absent is cleared rather than kept.
    ''' </summary>
    Private Function _readTorbetoXML(ByVal filename As String) As Boolean
        ' An empty name, a missing file, a file that is no XML or has no setting under a Book root
        ' returns False before anything on the form is changed.
        If filename = "" Or Not File.Exists(filename) Then
            Return False
        End If
        Dim xmlDoc As New XmlDocument
        ' With no resolver, Load does not fetch external DTDs or entities that the file refers to.
        xmlDoc.XmlResolver = Nothing
        Try
            xmlDoc.Load(filename)
        Catch ex As XmlException
            Return False
        End Try
        '======main
        Dim bookXML As XmlNodeList = xmlDoc.SelectSingleNode("Book")?.ChildNodes
        Dim nodeXML As XmlNode
        Dim nodeElement As XmlElement
        nodeXML = bookXML?.Item(0)
        nodeElement = TryCast(nodeXML, XmlElement)
        If nodeElement Is Nothing Then Return False
        editUrl1.Text = nodeElement.GetAttribute("baseurl")
        editUrlSub1.Text = nodeElement.GetAttribute("subpath")
        ' A non-blank base URL selects index 1, the online edition, because the save writes
        ' baseurl only for that edition. A blank one leaves the current selection unchanged rather
        ' than resetting it to index 0.
        If editUrl1.Text.Trim <> "" Then
            cbZineType1.SelectedIndex = 1
        End If
        editFileHead1.Text = nodeElement.GetAttribute("filehead")
        editTitle1.Text = nodeElement.GetAttribute("title")
        editWidthM1.Text = nodeElement.GetAttribute("width1")
        editHeightM1.Text = nodeElement.GetAttribute("height1")
        editWidthB1.Text = nodeElement.GetAttribute("width2")
        editHeightB1.Text = nodeElement.GetAttribute("height2")
        editStartPage1.Text = nodeElement.GetAttribute("page1")
        editEndPage1.Text = nodeElement.GetAttribute("page2")
        editPageOffset1.Text = nodeElement.GetAttribute("pageoffset")
        editGoPage1.Text = nodeElement.GetAttribute("gopage")
        editFirstLeftImg1.Text = nodeElement.GetAttribute("firstleftimage")
        editBG1.Text = nodeElement.GetAttribute("bgimg")
        editAlpha1.Text = nodeElement.GetAttribute("bgalpha")
        Dim bgAlign As String = nodeElement.GetAttribute("bgalign")
        ' bgalign is applied only when there is a background image, because the save writes it
        ' only then. Stored values 1 to 3 map to combo indexes 0 to 2, so "2" selects index 1; any
        ' other value, including "0", leaves the combo as it was.
        If editBG1.Text <> "" And IsNumeric(bgAlign) Then
            Dim bga1 As Integer = CInt(bgAlign)
            If bga1 >= 1 And bga1 <= 3 Then
                cbBGAlign1.SelectedIndex = bga1 - 1
            End If
        End If

        ' The loop count is read only when music is set. A blank, non-numeric or below-1 count
        ' becomes "1", so "0" becomes "1" and "3" stays. The save writes mp3loop only above 1, so
        ' a missing value means one play.
        editMusic1.Text = nodeElement.GetAttribute("mp3url").Trim()
        If editMusic1.Text <> "" Then
            editMp3Loop1.Text = nodeElement.GetAttribute("mp3loop").Trim()
            If editMp3Loop1.Text = "" Or Not IsNumeric(editMp3Loop1.Text) Then
                editMp3Loop1.Text = "1"
            ElseIf CInt(editMp3Loop1.Text) < 1 Then
                editMp3Loop1.Text = "1"
            End If
        Else
            editMp3Loop1.Text = "1"
        End If
        editZineCatalog1.Text = nodeElement.GetAttribute("catalogxml")
        editCover1.Text = nodeElement.GetAttribute("coverimage")
        editCover1B.Text = nodeElement.GetAttribute("coverimagezoomin")
        Dim bookmiddlealpha1 As String = nodeElement.GetAttribute("bookmiddlealpha")
        ' The save omits this attribute for 0, so a missing one means 0.
        If bookmiddlealpha1 <> "" Then
            editMiddleAlpha.Text = bookmiddlealpha1
        Else
            editMiddleAlpha.Text = "0"
        End If
        ' These flags use the opposite default from pagetuner: only an exact "1" checks the box,
        ' and a missing or any other value clears it. This matches the save, which writes them
        ' only as "1".
        If nodeElement.GetAttribute("crossdomain") = "1" Then
            cbCrossDomain1.Checked = True
        Else
            cbCrossDomain1.Checked = False
        End If
        ' Only an explicit "0" clears the tuner. A missing attribute checks it, matching the save,
        ' which writes "0" only when it is unchecked.
        If nodeElement.GetAttribute("pagetuner") = "0" Then
            cbPageTuner.Checked = False
        Else
            cbPageTuner.Checked = True
        End If
        If nodeElement.GetAttribute("flippagesound") = "1" Then
            cbFlipSound1.Checked = True
        Else
            cbFlipSound1.Checked = False
        End If
        If nodeElement.GetAttribute("autoadjust") = "1" Then
            cbAutoAdjust1.Checked = True
        Else
            cbAutoAdjust1.Checked = False
        End If
        If nodeElement.GetAttribute("showcatalogfirst") = "1" Then
            cbShowCatalogFirst1.Checked = True
        Else
            cbShowCatalogFirst1.Checked = False
        End If
        If nodeElement.GetAttribute("mp3playonload") = "1" Then
            cbPlayMusicOnload1.Checked = True
        Else
            cbPlayMusicOnload1.Checked = False
        End If
        If nodeElement.GetAttribute("fullscreenfirst") = "1" Then
            cbAutoFullScreen1.Checked = True
        Else
            cbAutoFullScreen1.Checked = False
        End If

    End Function
    ''' <summary>
    ''' The dialog starts on the current file if it still exists, otherwise on the default name.
    ''' After OK, _xmlFile, _outputDir and the labels change before the load runs, so they point to
    ''' the new file even when it cannot be read.
    ''' </summary>
    Private Sub btnOpenXML1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpenXML1.Click
        OFD1.Filter = "XML文件(*.XML)|*.XML|所有文件(*.*)|*.*"
        If _xmlFile.Trim <> "" And File.Exists(_xmlFile) Then
            OFD1.FileName = _xmlFile.Trim()
        Else
            OFD1.FileName = "XML.xml"
        End If
        If OFD1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            _xmlFile = OFD1.FileName
            ' Keeps the trailing '\' or '/', so file names can be appended directly to _outputDir.
            _outputDir = _xmlFile.Substring(0, _xmlFile.LastIndexOfAny({"\"c, "/"c}) + 1)
            editZineDir1.Text = _outputDir
            llblXMLFile1.Text = _xmlFile
            _readTorbetoXML(OFD1.FileName)
        End If
    End Sub
    ''' <summary>
    ''' Trims the text boxes in place, so the save writes what the form shows. Most checks are soft:
    ''' a Yes/No prompt with No as the default, where No focuses the field and returns False. The
    ''' middle-alpha check is hard and always stops the save. Returns True only when every check
    ''' passes or the user chooses to continue.
    ''' </summary>
    Private Function _xmlOptionCheck() As Boolean
        editAlpha1.Text = editAlpha1.Text.Trim()
        ' Alpha may be left blank, while the four sizes below must be non-blank numbers to avoid a
        ' prompt.
        If editAlpha1.Text <> "" And Not IsNumeric(editAlpha1.Text) Then
            If MessageBox.Show("[透明度]应该为数字。是否继续保存?", "提示" + _logoString, MessageBoxButtons.YesNo, MessageBoxIcon.Information, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                editAlpha1.Focus()
                editAlpha1.SelectAll()
                Return False
            End If
        End If
        editWidthM1.Text = editWidthM1.Text.Trim()
        If editWidthM1.Text = "" Or Not IsNumeric(editWidthM1.Text) Then
            If MessageBox.Show("[中图宽]应该为数字。是否继续保存?", "提示" + _logoString, MessageBoxButtons.YesNo, MessageBoxIcon.Information, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                editWidthM1.Focus()
                editWidthM1.SelectAll()
                Return False
            End If
        End If
        editHeightM1.Text = editHeightM1.Text.Trim()
        If editHeightM1.Text = "" Or Not IsNumeric(editHeightM1.Text) Then
            If MessageBox.Show("[中图高]应该为数字。是否继续保存?", "提示" + _logoString, MessageBoxButtons.YesNo, MessageBoxIcon.Information, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                editHeightM1.Focus()
                editHeightM1.SelectAll()
                Return False
            End If
        End If
        editWidthB1.Text = editWidthB1.Text.Trim()
        If editWidthB1.Text = "" Or Not IsNumeric(editWidthB1.Text) Then
            If MessageBox.Show("[大图宽]应该为数字。是否继续保存?", "提示" + _logoString, MessageBoxButtons.YesNo, MessageBoxIcon.Information, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                editWidthB1.Focus()
                editWidthB1.SelectAll()
                Return False
            End If
        End If
        editHeightB1.Text = editHeightB1.Text.Trim()
        If editHeightB1.Text = "" Or Not IsNumeric(editHeightB1.Text) Then
            If MessageBox.Show("[大图高]应该为数字。是否继续保存?", "提示" + _logoString, MessageBoxButtons.YesNo, MessageBoxIcon.Information, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                editHeightB1.Focus()
                editHeightB1.SelectAll()
                Return False
            End If
        End If
        editCover1.Text = editCover1.Text.Trim()
        editCover1B.Text = editCover1B.Text.Trim()
        editMiddleAlpha.Text = editMiddleAlpha.Text.Trim()


        ' A blank or non-numeric value stops the save with no option to continue. This also keeps
        ' the CInt below and the CInt in _saveTorbetoXML from receiving text.
        If editMiddleAlpha.Text = "" Or Not IsNumeric(editMiddleAlpha.Text) Then
            MessageBox.Show("[中间透明]是电子杂志两页之间的立体效果透明度,这个参数必须是数字,并且介于0和100之间。", "提示" + _logoString, MessageBoxButtons.OK, MessageBoxIcon.Information)
            editMiddleAlpha.Focus()
            editMiddleAlpha.SelectAll()
            Return False
        End If
        ' CInt rounds fractions, so "50.6" becomes 51 and "100.4" becomes 100, and both pass the
        ' range check; "-1" and "101" fail.
        Dim i As Integer = CInt(editMiddleAlpha.Text)

        If i < 0 Or i > 100 Then
            MessageBox.Show("[中间透明]是电子杂志两页之间的立体效果透明度,这个参数必须是数字,并且介于0和100之间。", "提示" + _logoString, MessageBoxButtons.OK, MessageBoxIcon.Information)
            editMiddleAlpha.Focus()
            editMiddleAlpha.SelectAll()
            Return False
        End If

        ' For index 0, the offline edition, each filled file reference must be a bare file name:
        ' any '/' or '\' in it triggers the prompt. The Else branch covers the online edition.
        ' There the base URL must be filled and pass _isHTTPStr, and each other reference is
        ' checked only if it is filled.
        If cbZineType1.SelectedIndex = 0 Then
            If editFirstLeftImg1.Text.Trim <> "" And (editFirstLeftImg1.Text.IndexOf("/") >= 0 Or editFirstLeftImg1.Text.IndexOf("\") >= 0) Then
                If MessageBox.Show("你现在选择的是[离线版]。[首左图]只输入文件名即可，不可带路径或目录。" & vbCrLf & "正确例子 my_left.jpg。是否继续保存XML内容?", "提示" + _logoString, MessageBoxButtons.YesNo, MessageBoxIcon.Information, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                    editFirstLeftImg1.Focus()
                    editFirstLeftImg1.SelectAll()
                    Return False
                End If

            End If
            If editBG1.Text.Trim <> "" And (editBG1.Text.IndexOf("/") >= 0 Or editBG1.Text.IndexOf("\") >= 0) Then
                If MessageBox.Show("你现在选择的是[离线版]。[背景图]只输入文件名即可，不可带路径或目录。" & vbCrLf & "正确例子 my_bg.jpg。是否继续保存XML内容?", "提示" + _logoString, MessageBoxButtons.YesNo, MessageBoxIcon.Information, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                    editBG1.Focus()
                    editBG1.SelectAll()
                    Return False
                End If
            End If

            If editMusic1.Text.Trim <> "" And (editMusic1.Text.IndexOf("/") >= 0 Or editMusic1.Text.IndexOf("\") >= 0) Then
                If MessageBox.Show("你现在选择的是[离线版]。[MP3音乐]只输入文件名即可，不可带路径或目录。" & vbCrLf & "正确例子 my_music.mp3。是否继续保存XML内容?", "提示" + _logoString, MessageBoxButtons.YesNo, MessageBoxIcon.Information, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                    editMusic1.Focus()
                    editMusic1.SelectAll()
                    Return False
                End If

            End If
            If editZineCatalog1.Text.Trim <> "" And (editZineCatalog1.Text.IndexOf("/") >= 0 Or editZineCatalog1.Text.IndexOf("\") >= 0) Then
                If MessageBox.Show("你现在选择的是[离线版]。[目录XML]只输入文件名即可，不可带路径或目录。" & vbCrLf & "正确例子 my_catalog.xml。是否继续保存XML内容?", "提示" + _logoString, MessageBoxButtons.YesNo, MessageBoxIcon.Information, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                    editZineCatalog1.Focus()
                    editZineCatalog1.SelectAll()
                    Return False
                End If
            End If
        Else
            If editUrl1.Text.Trim = "" Or Not _isHTTPStr(editUrl1.Text) Then
                If MessageBox.Show("你现在选择的是[在线版]。[服务器URL]必须完整。" & vbCrLf & "正确例子 http://www.yourdomain.com/。是否继续保存XML内容?", "提示" + _logoString, MessageBoxButtons.YesNo, MessageBoxIcon.Information, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                    editUrl1.Focus()
                    editUrl1.SelectAll()
                    Return False
                End If
            End If
            ' Only emptiness is checked for the subpath; its content is not validated.
            If editUrlSub1.Text.Trim = "" Then
                If MessageBox.Show("你现在选择的是[在线版]。[服务器子目录]应该完整。" & vbCrLf & "正确例子 BOOK/BOOK001。是否继续保存XML内容?", "提示" + _logoString, MessageBoxButtons.YesNo, MessageBoxIcon.Information, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                    editUrlSub1.Focus()
                    editUrlSub1.SelectAll()
                    Return False
                End If
            End If
            If editFirstLeftImg1.Text.Trim <> "" And Not _isHTTPStr(editFirstLeftImg1.Text) Then
                If MessageBox.Show("你现在选择的是[在线版]。[首左图]地址应该完整。" & vbCrLf & "正确例子 http://www.yourdomain.com/BOOK/BOOK001/my_left.jpg。是否继续保存XML内容?", "提示" + _logoString, MessageBoxButtons.YesNo, MessageBoxIcon.Information, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                    editFirstLeftImg1.Focus()
                    editFirstLeftImg1.SelectAll()
                    Return False
                End If
            End If
            If editBG1.Text.Trim <> "" And Not _isHTTPStr(editBG1.Text) Then
                If MessageBox.Show("你现在选择的是[在线版]。[背景图]地址应该完整。" & vbCrLf & "正确例子 http://www.yourdomain.com/BOOK/BOOK001/my_bg.jpg。是否继续保存XML内容?", "提示" + _logoString, MessageBoxButtons.YesNo, MessageBoxIcon.Information, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                    editBG1.Focus()
                    editBG1.SelectAll()
                    Return False
                End If
            End If
            If editMusic1.Text.Trim <> "" And Not _isHTTPStr(editMusic1.Text) Then
                If MessageBox.Show("你现在选择的是[在线版]。[MP3音乐]地址应该完整。" & vbCrLf & "正确例子 http://www.yourdomain.com/BOOK/BOOK001/my_music.mp3。是否继续保存XML内容?", "提示" + _logoString, MessageBoxButtons.YesNo, MessageBoxIcon.Information, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                    editMusic1.Focus()
                    editMusic1.SelectAll()
                    Return False
                End If

            End If
            If editZineCatalog1.Text.Trim <> "" And Not _isHTTPStr(editZineCatalog1.Text) Then
                If MessageBox.Show("你现在选择的是[在线版]。[目录XML]地址应该完整。" & vbCrLf & "正确例子 http://www.yourdomain.com/BOOK/BOOK001/my_catalog.xml。是否继续保存XML内容?", "提示" + _logoString, MessageBoxButtons.YesNo, MessageBoxIcon.Information, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                    editZineCatalog1.Focus()
                    editZineCatalog1.SelectAll()
                    Return False
                End If

            End If
        End If
        Return True

    End Function
    ''' <summary>
    ''' Builds a new document each time, so any attribute not written here is absent from the file
    ''' and is not carried over from the earlier contents of _xmlFile. The title is saved untrimmed,
    ''' while the other text values are trimmed. Expects _xmlOptionCheck to have passed first, since
    ''' the middle-alpha CInt below assumes numeric text.
    ''' </summary>
    Private Function _saveTorbetoXML() As Boolean
        Dim xmlDoc As New XmlDocument
        xmlDoc.LoadXml("<?xml version=""1.0"" encoding=""utf-8""?><Book></Book>")
        '======main
        Dim nodeMain As XmlNode = xmlDoc.SelectSingleNode("Book")
        Dim node As XmlElement
        node = xmlDoc.CreateElement("setting")
        nodeMain.AppendChild(node)
        node.SetAttribute("filehead", editFileHead1.Text.Trim())
        node.SetAttribute("title", editTitle1.Text)
        node.SetAttribute("width1", editWidthM1.Text.Trim())
        node.SetAttribute("height1", editHeightM1.Text.Trim())
        node.SetAttribute("width2", editWidthB1.Text.Trim())
        node.SetAttribute("height2", editHeightB1.Text.Trim())
        node.SetAttribute("page1", editStartPage1.Text.Trim())
        node.SetAttribute("page2", editEndPage1.Text.Trim())
        editPageOffset1.Text = editPageOffset1.Text.Trim()
        editGoPage1.Text = editGoPage1.Text.Trim()
        ' Page offset and go-to page are written only when they are numeric and above 0, so "0" or
        ' "-2" is left out. On load, a missing value leaves the box empty.
        If editPageOffset1.Text <> "" And IsNumeric(editPageOffset1.Text) Then
            If CInt(editPageOffset1.Text) > 0 Then
                node.SetAttribute("pageoffset", editPageOffset1.Text)
            End If
        End If
        If editGoPage1.Text <> "" And IsNumeric(editGoPage1.Text) Then
            If CInt(editGoPage1.Text) > 0 Then
                node.SetAttribute("gopage", editGoPage1.Text)
            End If
        End If
        editFirstLeftImg1.Text = editFirstLeftImg1.Text.Trim
        editBG1.Text = editBG1.Text.Trim
        editAlpha1.Text = editAlpha1.Text.Trim

        If editFirstLeftImg1.Text <> "" Then
            node.SetAttribute("firstleftimage", editFirstLeftImg1.Text)
        End If
        ' Alignment and alpha are saved only with a background image. bgalign is the combo index
        ' plus 1, so index 2 is saved as "3"; with nothing selected, index -1 is saved as "0",
        ' which the reader ignores. bgalpha is written only when it is numeric and at least 0.
        If editBG1.Text <> "" Then
            node.SetAttribute("bgimg", editBG1.Text)
            node.SetAttribute("bgalign", CStr(cbBGAlign1.SelectedIndex + 1))
            If editAlpha1.Text <> "" And IsNumeric(editAlpha1.Text) Then
                If CInt(editAlpha1.Text) >= 0 Then
                    node.SetAttribute("bgalpha", editAlpha1.Text)
                End If
            End If
        End If
        editMusic1.Text = editMusic1.Text.Trim()
        editZineCatalog1.Text = editZineCatalog1.Text.Trim
        If editMusic1.Text <> "" Then
            node.SetAttribute("mp3url", editMusic1.Text)
        End If
        If editZineCatalog1.Text <> "" Then
            node.SetAttribute("catalogxml", editZineCatalog1.Text)
        End If

        editMp3Loop1.Text = editMp3Loop1.Text.Trim()
        ' mp3loop is written only with music and a count above 1, so "1" is left out and "3" is
        ' written, matching the reader's default of 1.
        If editMusic1.Text <> "" And editMp3Loop1.Text <> "" And IsNumeric(editMp3Loop1.Text) Then
            Dim mp3loopnum As Integer = CInt(editMp3Loop1.Text)
            If mp3loopnum > 1 Then
                node.SetAttribute("mp3loop", editMp3Loop1.Text)
            End If
        End If
        editCover1.Text = editCover1.Text.Trim
        editCover1B.Text = editCover1B.Text.Trim
        ' The zoom-in cover is saved only together with a cover image; on its own it is dropped.
        If editCover1.Text <> "" Then
            node.SetAttribute("coverimage", editCover1.Text)

            If editCover1B.Text <> "" Then
                node.SetAttribute("coverimagezoomin", editCover1B.Text)
            End If
        End If
        If editMiddleAlpha.Text <> "" Then
            Dim ma As Integer = CInt(editMiddleAlpha.Text)
            ' After the check, the value is within 0 to 100; 0 is left out, which the reader turns
            ' back into "0".
            If ma > 0 And ma <= 100 Then
                node.SetAttribute("bookmiddlealpha", editMiddleAlpha.Text)
            End If
        End If

        ' The base URL, subpath and cross-domain flag are written only for the online edition, and
        ' the normalised URL is written back into the box as well.
        If cbZineType1.SelectedIndex = 1 Then
            editUrl1.Text = _fullPathCheck(editUrl1.Text, "/")
            node.SetAttribute("baseurl", editUrl1.Text)
            node.SetAttribute("subpath", editUrlSub1.Text.Trim)
            If cbCrossDomain1.Checked Then
                node.SetAttribute("crossdomain", "1")

            End If
        End If
        If cbPageTuner.Checked = False Then
            node.SetAttribute("pagetuner", "0")
        End If
        If cbFlipSound1.Checked Then
            node.SetAttribute("flippagesound", "1")
        End If
        If cbAutoAdjust1.Checked Then
            node.SetAttribute("autoadjust", "1")
        End If
        If cbShowCatalogFirst1.Checked Then
            node.SetAttribute("showcatalogfirst", "1")
        End If
        If cbPlayMusicOnload1.Checked Then
            node.SetAttribute("mp3playonload", "1")
        End If
        ' Full-screen-first is saved only for the offline edition, even if the box is checked
        ' while online is selected.
        If cbZineType1.SelectedIndex = 0 And cbAutoFullScreen1.Checked Then
            node.SetAttribute("fullscreenfirst", "1")
        End If
        ' The file is overwritten at _xmlFile, so the caller must have set it.
        xmlDoc.Save(_xmlFile)
    End Function
    ''' <summary>
    ''' The order matters here. The folder and URL are normalised and _torbetoPathOption runs before
    ''' _outputDir is updated. A file name is requested only when none is set, and the check comes
    ''' before the save, which comes before any copy. _outputDir takes the box value only when it
    ''' already holds a value.
    ''' </summary>
    Private Sub btnSaveXML1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveXML1.Click
        editZineDir1.Text = editZineDir1.Text.Trim
        editUrl1.Text = _fullPathCheck(editUrl1.Text, "/")
        _torbetoPathOption()
        If _outputDir <> "" And editZineDir1.Text <> "" Then
            _outputDir = _fullPathCheck(editZineDir1.Text, "\")
        End If
        ' If the dialog is cancelled, _xmlFile stays empty and the next test returns without
        ' checking or saving.
        If _xmlFile = "" Then
            SFD1.Filter = "XML文件(*.XML)|*.XML|所有文件(*.*)|*.*"
            SFD1.FileName = "XML.xml"
            If SFD1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                _xmlFile = SFD1.FileName
            End If

        End If
        If _xmlFile = "" Then
            Return
        End If
        llblXMLFile1.Text = _xmlFile
        If _xmlOptionCheck() = True Then
            _saveTorbetoXML()
            ' The online files are copied whenever both URL fields are filled, whatever edition is
            ' selected. They are copied only if the output folder and the show.html template under
            ' TORBETO_ONLINE exist.
            If editUrl1.Text <> "" And editUrlSub1.Text <> "" Then
                Dim onlineDir As String = _appPath & "TORBETO_ONLINE\"
                If Directory.Exists(_outputDir) = True And File.Exists(onlineDir & "show.html") = True Then

                    _copyTorbetoFiles()
                End If
            End If
        End If
    End Sub
    Private Sub llblVersion1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llblVersion1.LinkClicked
        _openUrl("http://www.flipzine-maker.example/downloads.html")
    End Sub

    ''' <summary>
    ''' Opens the page in the browser. Mono finds no browser for a URL itself, so there it goes to
    ''' xdg-open.
    ''' </summary>
    Private Sub _openUrl(ByVal url As String)
        Try
            System.Diagnostics.Process.Start(url)
        Catch ex As System.ComponentModel.Win32Exception
            System.Diagnostics.Process.Start("xdg-open", url)
        End Try
    End Sub

    ''' <summary>
    ''' The logo and the link label below both open the same home page through _openUrl.
    ''' </summary>
    Private Sub pbLogo1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbLogo1.Click
        _openUrl("http://www.flipzine-maker.example/")
    End Sub

    Private Sub LinkLabel1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LinkLabel1.Click
        _openUrl("http://www.flipzine-maker.example/")
    End Sub

    ''' <summary>
    ''' Both folder links share this handler. With a blank folder it switches to the first tab and
    ''' focuses the box. Otherwise the normalised folder is stored in both editZineDir1 and
    ''' _outputDir, so the save and the other links use it too.
    ''' </summary>
    Private Sub llblOpenDir1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llblOpenDir1.LinkClicked, llblOpenDir2.LinkClicked
        If editZineDir1.Text.Trim = "" Then
            _showMessage("请选择[输出目录]。")
            tcMain1.SelectedIndex = 0
            editZineDir1.Focus()
            Exit Sub
        End If
        editZineDir1.Text = _fullPathCheck(editZineDir1.Text, "\")
        _outputDir = editZineDir1.Text
        If Directory.Exists(_outputDir) = True Then
            ' Mono reads a '\' in a program's arguments as an escape: the path gets this machine's separator.
            System.Diagnostics.Process.Start("explorer.exe", Replace(_outputDir, "\", IO.Path.DirectorySeparatorChar))
        Else

            _showMessage("[输出目录]不存在。")
        End If
    End Sub

    ''' <summary>
    ''' Checks the folder the same way as the folder link and runs play.exe from the output folder.
    ''' If either file is missing, it shows how to produce the offline edition.
    ''' </summary>
    Private Sub llblShow1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llblShow1.LinkClicked, llblShow2.LinkClicked
        If editZineDir1.Text.Trim = "" Then
            _showMessage("请选择[输出目录]。")
            tcMain1.SelectedIndex = 0
            editZineDir1.Focus()
            Exit Sub
        End If
        editZineDir1.Text = _fullPathCheck(editZineDir1.Text, "\")
        _outputDir = editZineDir1.Text
        ' Both play.exe and torbeto.swf must be in the output folder. The names are appended
        ' directly, so _outputDir must end in a backslash.
        If File.Exists(_outputDir & "play.exe") = True And File.Exists(_outputDir & "torbeto.swf") = True Then
            System.Diagnostics.Process.Start(_outputDir & "play.exe")
        Else
            _showMessage("用户生成TORBETO[离线版]电子杂志、电子图书后才能看到效果。开始生成内容，请按[开始]按钮。" & vbCrLf & "请用户确认已经生成TORBETO[离线版]电子杂志、电子图书，并确定torbeto.swf和play.exe文件在[输出目录]中存在。")

        End If

    End Sub

    ''' <summary>
    ''' Both the XML link and the file-name label open the current _xmlFile in notepad; a missing
    ''' file only shows a note about where the XML comes from.
    ''' </summary>
    Private Sub llblShowXML1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llblShowXML1.LinkClicked, llblXMLFile1.LinkClicked
        If File.Exists(_xmlFile) = True Then
            ' Mono reads a '\' in a program's arguments as an escape: the path gets this machine's separator.
            System.Diagnostics.Process.Start("notepad.exe", Replace(_xmlFile, "\", IO.Path.DirectorySeparatorChar))
        Else

            _showMessage("XML在PDF生成电子杂志时会自动生成，用户可以在杂志生成后编辑并保存XML内容。用户也可以通过打开XML文件编辑，TORBETO电子杂志、电子图书的XML文件名固定为XML.xml。")
        End If


    End Sub

    Private Sub llblShowCatalogXML1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llblShowCatalogXML1.LinkClicked
        ' If _outputDir is empty or no longer exists, it falls back to the folder box, but only
        ' when that folder exists; otherwise _outputDir keeps its old value.
        If _outputDir = "" Or Directory.Exists(_outputDir) = False Then
            editZineDir1.Text = _fullPathCheck(editZineDir1.Text, "\")
            If editZineDir1.Text <> "" And Directory.Exists(editZineDir1.Text) Then
                _outputDir = editZineDir1.Text
            End If
        End If
        ' The catalog entry is passed through _getFileName with '\' and then with '/' before it is
        ' appended to the output folder, so the file is looked for in that folder.
        Dim fname As String = _outputDir & _getFileName(_getFileName(editZineCatalog1.Text.Trim, "\"), "/")
        If File.Exists(fname) = True Then
            ' Mono reads a '\' in a program's arguments as an escape: the path gets this machine's separator.
            System.Diagnostics.Process.Start("notepad.exe", Replace(fname, "\", IO.Path.DirectorySeparatorChar))
        Else
            ' The message shows the catalog entry as typed, not the reduced name that was looked
            ' up.
            _showMessage("文件[" & _outputDir & editZineCatalog1.Text.Trim & "]不存在。")
        End If
    End Sub

End Class
