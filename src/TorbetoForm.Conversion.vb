' Converts either one PDF file or a folder of JPG images into a page-flipping magazine output
' folder, driven entirely by the form's controls. The start button runs _check to validate and
' normalize the inputs, then _torbetoPathOption to rewrite the asset paths. It then copies the
' settings onto _proc1 and runs that object's start_procPDF on a new thread. A timer polls the
' thread; once the thread has ended, _tProcFinished unlocks the form and reads the results back.
' Unless _bStopProc was raised, it then copies the viewer files and saves the XML. The path
' helpers keep folder strings ending in a separator, so file names can be appended by plain
' concatenation.
Imports System.Threading
Imports iTextSharp.text.pdf
Imports System.IO

Partial Public Class TorbetoForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The file-type radio button decides the input: a single PDF through the open dialog, or a
    ''' folder of JPGs through the folder dialog. Only the PDF branch also fills in the output
    ''' folder.
    ''' </summary>
    Private Sub btnBrowsePDF1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowsePDF1.Click
        If rbFileType1.Checked = True Then
            OFD1.Filter = "PDF文件(*.PDF)|*.PDF|所有文件(*.*)|*.*"
            OFD1.Multiselect = False
            If OFD1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                editPDFFile1.Text = OFD1.FileName
                ' The output folder defaults to the PDF's own folder and keeps its trailing '\' or '/'.
                editZineDir1.Text = OFD1.FileName.Substring(0, OFD1.FileName.LastIndexOfAny({"\"c, "/"c}) + 1)
            End If
        Else
            ' The folder dialog always opens at C:\, whatever folder was chosen before.
            FBD1.SelectedPath = "C:\"
            If FBD1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                editPDFFile1.Text = FBD1.SelectedPath
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns True as soon as any character falls in the ideograph range tested by _isCHLetter.
    ''' Blank or whitespace-only input returns False without scanning. _check uses this to warn
    ''' about output folders whose path contains such characters.
    ''' </summary>
    Private Function isCHString(ByVal s As String) As Boolean
        Dim i As Integer

        If s.Trim() = "" Then Return False

        For i = 0 To s.Length - 1
            If _isCHLetter(s, i) Then Return True
        Next

        Return False
    End Function

    ''' <summary>
    ''' This checks the UTF-16 unit against 0x4E00 to 0x9FFF (19968 to 40959), which is the CJK
    ''' Unified Ideographs block; a character outside the basic plane never falls in it. A blank
    ''' string always gives False.
    ''' </summary>
    Private Function _isCHLetter(ByVal s As String, ByVal index As Integer)
        Dim iFrom, iTo As Integer
        Dim n As Int32 = 0

        iFrom = Convert.ToInt32("4e00", 16)
        iTo = Convert.ToInt32("9fff", 16)

        If s.Trim() <> "" Then
            n = AscW(s.Chars(index))
            If n >= iFrom And n <= iTo Then
                Return True
            Else
                Return False
            End If
        Else : Return False
        End If

    End Function

    ''' <summary>
    ''' Appends lastLetter unless the path already ends with it, so "D:\out" becomes "D:\out\" and
    ''' "D:\out\" is returned as is; blank input gives "". Applying it again to its own result
    ''' changes nothing, so _check, btnStart1_Click and _tProcFinished can each apply it to the same
    ''' field.
    ''' </summary>
    Private Function _fullPathCheck(ByVal path As String, Optional ByVal lastLetter As String = "\") As String
        If path.Trim() = "" Then Return ""
        ' The last character is compared with lastLetter only. With the default "\", a path ending
        ' in "/" still gets "\" appended.
        If path.ToCharArray(0, path.Length)(path.Length - 1) <> lastLetter Then
            Return path.Trim() & lastLetter
        Else : Return path.Trim()
        End If
    End Function

    ''' <summary>
    ''' This forces the extension. "cover" becomes "cover.jpg", "cover." becomes "cover.jpg" and
    ''' "cover.png" becomes "cover.jpg". A dot before the last '\' or '/' is no extension, so
    ''' "http://a.b/cover" becomes "http://a.b/cover.jpg". Blank input and "." are returned
    ''' trimmed and unchanged.
    ''' </summary>
    Private Function _fullExtCheck(ByVal file As String, ByVal ext As String) As String
        If file.Trim() = "" Or file.Trim() = "." Then Return file.Trim()
        ' LastIndexOfAny plus one gives 0 when there is no separator, and LastIndexOf gives -1
        ' when there is no dot. A dot-free name therefore always takes this branch, as does any
        ' name whose only dots lie in its folder part.
        If file.LastIndexOf(".") < file.LastIndexOfAny({"\"c, "/"c}) + 1 Then
            Return file & "." & ext
        Else : If file.ToCharArray(0, file.Length)(file.Length - 1) = "." Then
                Return file & ext
            Else
                ' Everything after the last dot is dropped and ext is put in its place.
                Return file.Substring(0, file.LastIndexOf(".")) & "." & ext
            End If
        End If
    End Function

    Private Function _isHTTPStr(ByVal s As String) As Boolean
        If s.Trim().Length() < 8 Then Return False
        If s.Trim().Substring(0, 7).ToUpper() = "HTTP://" Or s.Trim().Substring(0, 8).ToUpper() = "HTTPS://" Then
            Return True
        Else : Return False
        End If
    End Function

    ''' <summary>
    ''' True when the second and third characters of the trimmed text are ":\". For example, "c:\"
    ''' has length 3 and Substring(1, 2) gives ":\", so it returns True; anything shorter returns
    ''' False.
    ''' </summary>
    Private Function _isDirStr(ByVal s As String) As Boolean
        If s.Trim().Length() < 3 Then Return False
        If s.Trim().Substring(1, 2).ToUpper() = ":\" Then
            Return True
        Else : Return False
        End If
    End Function

    ''' <summary>
    ''' Returns the text after the last lastLetter, so "img\bg.jpg" with "\" gives "bg.jpg". Without
    ''' that separator the trimmed input is returned whole. Callers nest two calls, one with "/" and
    ''' one with "\", to strip either kind of folder prefix.
    ''' </summary>
    Private Function _getFileName(ByVal s As String, Optional ByVal lastLetter As String = "\") As String
        If s.Trim() = "" Then Return ""
        If s.LastIndexOf(lastLetter) >= 0 Then
            Return s.Trim().Substring(s.Trim().LastIndexOf(lastLetter) + 1)
        Else : Return s.Trim()
        End If
    End Function

    Private Sub _showMessage(ByVal s As String)
        MessageBox.Show(s, "提示" & _logoString, MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    Private Sub _torbetoPathOption()
        editFirstLeftImg1.Text = _fullExtCheck(editFirstLeftImg1.Text.Trim(), "jpg")
        editBG1.Text = _fullExtCheck(editBG1.Text.Trim(), "jpg")
        editMusic1.Text = _fullExtCheck(editMusic1.Text.Trim(), "mp3")
        ' The catalog field is only trimmed here; unlike the image and music fields, it gets no
        ' forced extension.
        editZineCatalog1.Text = editZineCatalog1.Text.Trim()
        editUrl1.Text = editUrl1.Text.Trim()
        editUrlSub1.Text = editUrlSub1.Text.Trim()
        ' The trailing "/" is needed because the URL is used directly as the prefix built below.
        editUrl1.Text = _fullPathCheck(editUrl1.Text, "/")
        editCover1.Text = _fullExtCheck(_getFileName(_getFileName(editCover1.Text, "/"), "\"), "jpg")
        editCover1B.Text = _fullExtCheck(_getFileName(_getFileName(editCover1B.Text, "/"), "\"), "jpg")
        If cbZineType1.SelectedIndex = 0 Then
            editFirstLeftImg1.Text = _getFileName(editFirstLeftImg1.Text, "/")
            editFirstLeftImg1.Text = _getFileName(editFirstLeftImg1.Text, "\")
            editBG1.Text = _getFileName(editBG1.Text, "/")
            editBG1.Text = _getFileName(editBG1.Text, "\")
            editMusic1.Text = _getFileName(editMusic1.Text, "/")
            editMusic1.Text = _getFileName(editMusic1.Text, "\")
            editZineCatalog1.Text = _getFileName(editZineCatalog1.Text, "/")
            editZineCatalog1.Text = _getFileName(editZineCatalog1.Text, "\")
        ElseIf cbZineType1.SelectedIndex = 1 And editUrl1.Text <> "" And editUrlSub1.Text <> "" And _isHTTPStr(editUrl1.Text) Then
            Dim u As String = editUrl1.Text & editUrlSub1.Text & "/"
            If editFirstLeftImg1.Text <> "" Then
                editFirstLeftImg1.Text = u & _getFileName(_getFileName(editFirstLeftImg1.Text, "\"), "/")
            End If
            If editBG1.Text <> "" Then
                editBG1.Text = u & _getFileName(_getFileName(editBG1.Text, "\"), "/")
            End If
            If editMusic1.Text <> "" Then
                editMusic1.Text = u & _getFileName(_getFileName(editMusic1.Text, "\"), "/")
            End If
            If editZineCatalog1.Text <> "" Then
                editZineCatalog1.Text = u & _getFileName(_getFileName(editZineCatalog1.Text, "\"), "/")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Checks the inputs in a fixed order and stops at the first problem: it shows a message,
    ''' focuses the offending field and returns False. Along the way it writes defaults back into
    ''' the form: first page 1, file head "BOOK", a default title, widths 500 and 1080, and start
    ''' page 1. Returns True only when conversion can start.
    ''' </summary>
    Private Function _check() As Boolean
        editPDFFile1.Text = editPDFFile1.Text.Trim()
        If rbFileType1.Checked = True Then
            If editPDFFile1.Text = "" Then
                _showMessage("请选择PDF文件。")
                editPDFFile1.Focus()
                Return False
            Else : If System.IO.File.Exists(editPDFFile1.Text) = False Then
                    _showMessage("文件[" & editPDFFile1.Text & "]不存在，请重新选择。")
                    editPDFFile1.Focus()
                    editPDFFile1.SelectAll()
                    Return False
                End If
                'the pdf file exists
                editFirstPageStart1.Text = editFirstPageStart1.Text.Trim()
                If editFirstPageStart1.Text = "" Then
                    ' Assigning the integer 1 to Text stores the string "1", which passes the
                    ' numeric check just below.
                    editFirstPageStart1.Text = 1
                End If
                ' Only IsNumeric is tested here, so 0 or a negative number passes; btnStart1_Click
                ' later replaces a value that is not above 0 with 1.
                If IsNumeric(editFirstPageStart1.Text) = False Then
                    _showMessage("[封面开始]应该为数字，并且大于0和小于PDF页数。" & vbCrLf & "[封面开始]是指封面或首页在PDF文件内容中是属于第几页。")
                    editFirstPageStart1.Focus()
                    editFirstPageStart1.SelectAll()
                    Return False
                End If
            End If
        Else
            If editPDFFile1.Text = "" Then
                _showMessage("请选择JPG文件目录。")
                editPDFFile1.Focus()
                Return False
            Else : If System.IO.Directory.Exists(editPDFFile1.Text) = False Then
                    _showMessage("JPG文件目录[" & editPDFFile1.Text & "]不存在，请重新选择。")
                    editPDFFile1.Focus()
                    editPDFFile1.SelectAll()
                    Return False
                End If
                'jpg dir exists
                editPDFFile1.Text = _fullPathCheck(editPDFFile1.Text, "\")
                editZineDir1.Text = _fullPathCheck(editZineDir1.Text, "\")
                If editPDFFile1.Text.ToUpper() = editZineDir1.Text.ToUpper() Then
                    _showMessage("JPG文件目录与输出目录不能相同，请重新选择。")
                    editZineDir1.Focus()
                    editZineDir1.SelectAll()
                    Return False
                End If
            End If
        End If
        'jpg dir exists, pdf file exists
        editZineDir1.Text = editZineDir1.Text.Trim()

        If editZineDir1.Text = "" Then
            _showMessage("请选择输出目录。")
            editZineDir1.Focus()
            Return False
        Else
            If System.IO.Directory.Exists(editZineDir1.Text) = False Then
                _showMessage("输出目录[" & editZineDir1.Text & "]不存在，请重新选择。")
                editZineDir1.Focus()
                editZineDir1.SelectAll()
                Return False
            End If
        End If

        ' The dialog's default button is No (Button2); choosing No aborts, and choosing Yes
        ' continues with the same folder.
        If isCHString(editZineDir1.Text) Then
            If MessageBox.Show("输出目录含有[中文]，这样会造成生成的电子杂志不能打开。是否继续?" & vbCrLf & "用户也可以在接下来将制作好的杂志或图书复制到不含有任何中文的目录也可以。", "提示" & _logoString, MessageBoxButtons.YesNo, MessageBoxIcon.Asterisk, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                editZineDir1.Focus()
                editZineDir1.SelectAll()
                Return False
            End If
        End If

        'jpg dir exists, pdf file exists, zinedir exists
        If cbZineType1.SelectedIndex = 1 Then
            ' For the online type with a blank URL or subfolder, Yes switches to tab 1, focuses
            ' whichever field is blank and returns False. No lets the conversion go on without
            ' them.
            If editUrl1.Text.Trim() = "" Or editUrlSub1.Text.Trim() = "" Then
                If MessageBox.Show("你现在制作的是[在线版]，[服务器URL]或[服务器子目录]还没有修改。是否现在修改?" & vbCrLf & "用户也可以在接下来制作好的杂志或图书，在[杂志设置]里编辑信息，编辑后保存即可。", "提示" & _logoString, MessageBoxButtons.YesNo, MessageBoxIcon.Asterisk, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
                    tcMain1.SelectedIndex = 1
                    If editUrl1.Text.Trim() = "" Then
                        editUrl1.Focus()
                        editUrl1.SelectAll()
                    Else
                        editUrlSub1.Focus()
                        editUrlSub1.SelectAll()
                    End If

                    Return False
                End If
            End If
        End If

        editFileHead1.Text = editFileHead1.Text.Trim()
        If editFileHead1.Text = "" Then
            editFileHead1.Text = "BOOK"
        End If

        If editTitle1.Text.Trim() = "" Then
            editTitle1.Text = "我的杂志"
        End If

        editWidthM1.Text = editWidthM1.Text.Trim()
        ' OrElse short-circuits, so CInt only runs on numeric text; "", "abc" and "-3" all become
        ' 500. CInt rounds, so "12.6" counts as 13.
        If editWidthM1.Text = "" OrElse IsNumeric(editWidthM1.Text) = False OrElse CInt(editWidthM1.Text) <= 0 Then
            editWidthM1.Text = 500
        End If

        editWidthB1.Text = editWidthB1.Text.Trim()
        If editWidthB1.Text = "" OrElse IsNumeric(editWidthB1.Text) = False OrElse CInt(editWidthB1.Text) <= 0 Then
            editWidthB1.Text = 1080
        End If

        ' The medium width must be smaller than the large one; otherwise both are reset. For
        ' example, 1200 and 1080 become 500 and 1080.
        If CInt(editWidthM1.Text) >= CInt(editWidthB1.Text) Then
            editWidthM1.Text = 500
            editWidthB1.Text = 1080
        End If

        editStartPage1.Text = editStartPage1.Text.Trim()
        If editStartPage1.Text = "" OrElse IsNumeric(editStartPage1.Text) = False OrElse CInt(editStartPage1.Text) <= 0 Then
            editStartPage1.Text = 1
        End If

        Return True
    End Function

    ''' <summary>
    ''' Order matters here: validate, fill _proc1 and lock the form, then start the timer and the
    ''' worker thread.
    ''' </summary>
    Private Sub btnStart1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStart1.Click
        If _check() = False Then Exit Sub
        ' Clearing the stop flag lets _tProcFinished go on to copy the files and save the XML,
        ' unless a stop raises the flag again during this run.
        _bStopProc = False
        _startTime = Date.Now
        If rbFileType1.Checked = True Then
            _proc1.pdfFile = editPDFFile1.Text
            _proc1.procType = 1
        Else
            editPDFFile1.Text = _fullPathCheck(editPDFFile1.Text, "\")
            _proc1.inputDir = editPDFFile1.Text
            _proc1.procType = 2
        End If

        editZineDir1.Text = _fullPathCheck(editZineDir1.Text, "\")
        ' After _check, editFirstPageStart1 may still hold 0 or a negative number; in that case 1
        ' is used.
        If IsNumeric(editFirstPageStart1.Text) AndAlso CInt(editFirstPageStart1.Text) > 0 Then
            _proc1.firstPageStart = editFirstPageStart1.Text
        Else : _proc1.firstPageStart = 1
        End If

        If cbZineType1.SelectedIndex = 0 Then
            _zineType = 1
        Else
            _zineType = 2
            editUrl1.Text = _fullPathCheck(editUrl1.Text, "/")
        End If
        ' Rewrites the asset fields to bare names or server URLs for the chosen type, using the
        ' URL that was just given its trailing "/".
        _torbetoPathOption()
        _zineTitle = editTitle1.Text.Trim()

        ' These controls stay locked while the worker thread runs; _tProcFinished unlocks them
        ' again.
        rbFileType1.Enabled = False
        rbFileType2.Enabled = False
        editPDFFile1.Enabled = False
        editZineDir1.Enabled = False
        btnStart1.Enabled = False
        btnPacking1.Enabled = False
        btnStop1.Enabled = True
        cbZineType1.Enabled = False
        editFirstPageStart1.Enabled = False
        editLastPage1.Enabled = False
        cbAutoDelWhite1.Enabled = False
        cbDelWhite1.Enabled = False
        cbDoublePage1.Enabled = False
        cbImageQuality1.Enabled = False
        tbImageQuality1.Enabled = False
        btnBrowsePDF1.Enabled = False
        btnSelDir1.Enabled = False
        cbAdvSetting1.Enabled = False
        btnAdvSetting1.Enabled = False

        lblTipPageCount1.Visible = True
        lblTipPageProc1.Visible = True
        lblPageCount1.Visible = True
        lblPageProc1.Visible = True
        lblProcMsg1.Visible = True

        lblPageCount1.Text = ""
        lblPageProc1.Text = ""
        lblProcMsg1.Text = "正在处理中..."

        _proc1.outputDir = editZineDir1.Text
        _proc1.fileHead = editFileHead1.Text
        _proc1.width_m = editWidthM1.Text
        _proc1.width_b = editWidthB1.Text
        _proc1.pb1 = pbPDF1
        _proc1.labelPageCount = lblPageCount1
        _proc1.labelPageProc = lblPageProc1
        _proc1.labelMsg = lblProcMsg1
        _proc1.autoDelWhite = cbAutoDelWhite1.Checked
        _proc1.delWhite = cbDelWhite1.Checked
        _proc1.bDoublePage = cbDoublePage1.Checked
        _proc1.startPage = editStartPage1.Text
        ' Quality presets map as follows: index 0 gives mode 1 at 80, index 1 gives mode 2 at 80,
        ' index 2 gives mode 2 at 92, and index 3 gives mode 3 at 100. Any other index uses mode 2
        ' with the track bar value times 5, so 18 gives 90.
        If cbImageQuality1.SelectedIndex = 0 Then
            _proc1.quality = 1
            _proc1.qualityNum = 80
        ElseIf cbImageQuality1.SelectedIndex = 1 Then
            _proc1.quality = 2
            _proc1.qualityNum = 80
        ElseIf cbImageQuality1.SelectedIndex = 2 Then
            _proc1.quality = 2
            _proc1.qualityNum = 92
        ElseIf cbImageQuality1.SelectedIndex = 3 Then
            _proc1.quality = 3
            _proc1.qualityNum = 100
        Else : _proc1.quality = 2
            _proc1.qualityNum = tbImageQuality1.Value * 5
        End If

        ' A blank, non-numeric, zero or negative last page all send 0 to _proc1.pageCount.
        If editLastPage1.Text <> "" And IsNumeric(editLastPage1.Text) Then
            If CInt(editLastPage1.Text) > 0 Then
                _proc1.pageCount = editLastPage1.Text
            Else
                _proc1.pageCount = 0
            End If
        Else
            _proc1.pageCount = 0
        End If

        ' Any nonblank catalog entry becomes the fixed name "catalog.xml"; _tProcFinished later
        ' writes that name, or a URL built from it, back into the field.
        If editZineCatalog1.Text.Trim() <> "" Then
            _proc1.catalogXMLFile = "catalog.xml"
        Else : _proc1.catalogXMLFile = ""
        End If
        ' The region corners are read from AdvSettingForm1 only when the advanced checkbox is
        ' ticked.
        If cbAdvSetting1.Checked Then
            _proc1.pageAreaLimit = True
            _proc1.pageAreaTX = AdvSettingForm1.tx
            _proc1.pageAreaTY = AdvSettingForm1.ty
            _proc1.pageAreaBX = AdvSettingForm1.bx
            _proc1.pageAreaBY = AdvSettingForm1.by
        Else : _proc1.pageAreaLimit = False
        End If

        _pdfFile = editZineDir1.Text.Trim()
        _outputDir = editZineDir1.Text.Trim()
        ' The output folder already ends in "\", so "D:\out\" gives "D:\out\XML.xml".
        _xmlFile = editZineDir1.Text.Trim() & "XML.xml"
        llblXMLFile1.Text = _xmlFile
        ' The timer's Tick runs on the UI thread, so it cannot fire until this handler returns, by
        ' which time the thread has been created and started.
        timerThread1.Enabled = True

        Try
            Me._tProc1 = New Thread(AddressOf _proc1.start_procPDF)
            _tProc1.Start()
        Catch ex As Exception
            lblProcMsg1.Text = ex.ToString()
        End Try
    End Sub

    ''' <summary>
    ''' Runs on the UI thread, called from the timer. It unlocks the controls (the page-range and
    ''' white-removal options only for PDF input) and copies the results from _proc1 back into the
    ''' fields. It rebuilds the catalog path, then either returns early after a stop or copies the
    ''' viewer files and saves the XML.
    ''' </summary>
    Private Sub _tProcFinished()
        btnStart1.Enabled = True
        btnPacking1.Enabled = True
        btnStop1.Enabled = False
        rbFileType1.Enabled = True
        rbFileType2.Enabled = True
        editPDFFile1.Enabled = True
        editZineDir1.Enabled = True
        If rbFileType1.Checked Then
            editFirstPageStart1.Enabled = True
            editLastPage1.Enabled = True
            cbAutoDelWhite1.Enabled = True
            cbDelWhite1.Enabled = True
        End If

        cbDoublePage1.Enabled = True
        cbImageQuality1.Enabled = True
        tbImageQuality1.Enabled = True
        btnBrowsePDF1.Enabled = True
        btnSelDir1.Enabled = True
        cbAdvSetting1.Enabled = True
        If cbAdvSetting1.Checked Then
            btnAdvSetting1.Enabled = True
        End If

        lblTipPageCount1.Visible = False
        lblTipPageProc1.Visible = False
        lblPageCount1.Visible = False
        lblPageProc1.Visible = False
        cbZineType1.Enabled = True
        _finishedTime = Date.Now
        ' The start and finish times are shown only on success; otherwise lblProcMsg1 keeps
        ' whatever text it already holds.
        If _proc1.succ Then
            lblProcMsg1.Text = "开始时间: " & _startTime & "    完成时间: " & _finishedTime
        End If
        pbPDF1.Value = 0
        editFileHead1.Text = _proc1.fileHead
        editWidthM1.Text = _proc1.width_m.ToString()
        editWidthB1.Text = _proc1.width_b.ToString()
        editHeightM1.Text = _proc1.height_m.ToString()
        editHeightB1.Text = _proc1.height_b.ToString()
        editStartPage1.Text = _proc1.startPage.ToString()
        editEndPage1.Text = _proc1.endPage.ToString()
        editTitle1.Text = _zineTitle

        _xmlFile = _outputDir & "XML.xml"
        If _zineType = 2 Then
            editUrl1.Text = _fullPathCheck(editUrl1.Text, "/")
        End If
        If _proc1.catalogXMLFile <> "" Then
            If _zineType = 1 Then
                editZineCatalog1.Text = _proc1.catalogXMLFile
            Else
                If editUrl1.Text.Trim() <> "" And editUrlSub1.Text.Trim() <> "" Then
                    editZineCatalog1.Text = editUrl1.Text.Trim() & editUrlSub1.Text.Trim() & "/" & _proc1.catalogXMLFile
                Else
                    editZineCatalog1.Text = _proc1.catalogXMLFile
                End If
            End If
        End If

        ' A stopped run clears the flag and skips copying and XML saving; _tProc1 is left set in
        ' that case.
        If _bStopProc Then
            _bStopProc = False
            Exit Sub
        End If

        _copyTorbetoFiles()

        _saveTorbetoXML()
        _tProc1 = Nothing
    End Sub

    ''' <summary>
    ''' Copies the viewer into the output folder by zine type, overwriting any existing copy.
    ''' Offline takes torbeto.swf and play.exe from TORBETO_OFFLINE. Online takes torbeto.swf from
    ''' TORBETO_ONLINE, generates show.html when both the URL and subfolder are set, and deletes any
    ''' play.exe. A missing source file produces a message rather than an exception.
    ''' </summary>
    Private Sub _copyTorbetoFiles()
        If _zineType = 1 And System.IO.File.Exists(_appPath & "TORBETO_OFFLINE\torbeto.swf") Then
            System.IO.File.Copy(_appPath & "TORBETO_OFFLINE\torbeto.swf", _outputDir & "torbeto.swf", True)
        ElseIf _zineType = 2 And System.IO.File.Exists(_appPath & "TORBETO_ONLINE\torbeto.swf") Then
            System.IO.File.Copy(_appPath & "TORBETO_ONLINE\torbeto.swf", _outputDir & "torbeto.swf", True)
            If editUrl1.Text <> "" And editUrlSub1.Text <> "" Then
                If System.IO.File.Exists(_appPath & "TORBETO_ONLINE\show.html") Then
                    _procShowPage(_appPath & "TORBETO_ONLINE\show.html", _outputDir & "show.html")
                End If
            End If
        Else : _showMessage("请确认[" & _appPath & "TORBETO_OFFLINE\torbeto.swf]和" & vbCrLf & "[" & _appPath & "TORBETO_ONLINE\torbeto.swf]文件存在。")
        End If

        ' play.exe is copied only when it is not already in the output folder, and show.html is
        ' deleted only together with that copy. A folder that already holds play.exe therefore
        ' keeps any existing show.html.
        If _zineType = 1 And Not System.IO.File.Exists(_outputDir & "play.exe") Then
            If System.IO.File.Exists(_appPath & "TORBETO_OFFLINE\play.exe") Then
                System.IO.File.Copy(_appPath & "TORBETO_OFFLINE\play.exe", _outputDir & "play.exe", True)
                If System.IO.File.Exists(_outputDir & "show.html") Then
                    System.IO.File.Delete(_outputDir & "show.html")
                End If
            Else
                _showMessage("请确认[" & _appPath & "TORBETO_OFFLINE\play.exe]文件存在。")
            End If
        ElseIf _zineType = 2 Then
            If System.IO.File.Exists(_outputDir & "play.exe") Then
                System.IO.File.Delete(_outputDir & "play.exe")
            End If
        End If

    End Sub

    ''' <summary>
    ''' editUrl1 is forced to end in "/", so the URL "…/" with subfolder "mag" yields
    ''' "…/mag/torbeto.swf" and "…/mag/XML.xml".
    ''' </summary>
    Private Sub _procShowPage(ByVal inHtmlFile As String, ByVal outHtmlFile As String)
        Dim s As String
        editUrl1.Text = _fullPathCheck(editUrl1.Text, "/")
        s = My.Computer.FileSystem.ReadAllText(inHtmlFile)
        ' Every occurrence of each placeholder is replaced verbatim with the absolute address
        ' built from the URL and subfolder.
        s = s.Replace("{$TORBETO_SWF_URL}", editUrl1.Text & editUrlSub1.Text & "/torbeto.swf")
        s = s.Replace("{$TORBETO_XML_URL}", editUrl1.Text & editUrlSub1.Text & "/XML.xml")
        ' Passing append False overwrites any existing show.html.
        My.Computer.FileSystem.WriteAllText(outHtmlFile, s, False)
    End Sub

    Private Sub btnSelDir1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelDir1.Click
        FBD1.SelectedPath = "C:\"
        If FBD1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            editZineDir1.Text = FBD1.SelectedPath
        End If
    End Sub

    ''' <summary>
    ''' Sets the starting state: first tab, quality preset 2, offline type and background alignment
    ''' 1. The advanced-settings button stays disabled until the checkbox enables it.
    ''' </summary>
    Private Sub TorbetoForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        tcMain1.SelectedIndex = 0
        cbImageQuality1.SelectedIndex = 2
        cbZineType1.SelectedIndex = 0
        cbBGAlign1.SelectedIndex = 1
        btnAdvSetting1.Enabled = False
        ' Uses the same factor of 5 as the custom quality value sent to _proc1, so the label shows
        ' the percentage that will actually be used.
        lblQualityPercent1.Text = (tbImageQuality1.Value * 5).ToString() & "%"
        llblXMLFile1.Text = ""

        ' The trailing "\" lets the viewer folders be appended directly, as in _appPath &
        ' "TORBETO_OFFLINE\torbeto.swf".
        _appPath = Application.StartupPath & "\"
    End Sub

    ''' <summary>
    ''' Switching type toggles the URL fields and sets the quality preset: offline uses 2, which
    ''' btnStart1_Click maps to 92, and online uses 1, which maps to 80. It also updates _zineType,
    ''' then reruns _torbetoPathOption so the asset fields switch between bare names and URLs at
    ''' once.
    ''' </summary>
    Private Sub cbZineType1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbZineType1.SelectedIndexChanged
        If cbZineType1.SelectedIndex = 0 Then
            editUrl1.Enabled = False
            editUrlSub1.Enabled = False
            cbCrossDomain1.Enabled = False
            cbAutoFullScreen1.Enabled = True
            editUrl1.BackColor = Color.LightGray
            editUrlSub1.BackColor = Color.LightGray
            llblShow1.Visible = True
            llblShow2.Visible = True
            llblShowHTML1.Visible = False
            cbImageQuality1.SelectedIndex = 2
            _zineType = 1
        Else
            editUrl1.Enabled = True
            editUrlSub1.Enabled = True
            cbCrossDomain1.Enabled = True
            cbAutoFullScreen1.Enabled = False
            editUrl1.BackColor = editFileHead1.BackColor
            editUrlSub1.BackColor = editFileHead1.BackColor
            llblShow1.Visible = False
            llblShow2.Visible = False
            llblShowHTML1.Visible = True
            cbImageQuality1.SelectedIndex = 1
            _zineType = 2
        End If

        _torbetoPathOption()
    End Sub

    ''' <summary>
    ''' Polls the worker thread. The timer is disabled before _tProcFinished is called, so the
    ''' finish handling runs once per start. A thread that was never created counts as finished.
    ''' </summary>
    Private Sub timerThread1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles timerThread1.Tick
        If _tProc1 IsNot Nothing Then
            If _tProc1.IsAlive = False Then
                timerThread1.Enabled = False
                _tProcFinished()
            End If
        Else
            timerThread1.Enabled = False
            _tProcFinished()
        End If
    End Sub

End Class
