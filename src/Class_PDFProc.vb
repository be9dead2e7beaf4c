Imports System.Xml
Imports System.IO
Imports System.IO.Directory
Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices
Imports VELDETIX.ConvertPDF

Public Class Class_PDFProc

    Public pdfFile As String
    Public inputDir As String
    Public procType As Integer '1-pdf pages 2-jpgs
    Public outputDir As String

    Public firstPageStart As Integer = 1 'firstpage
    Public catalogXMLFile As String = "" 'xml file of catalog

    Public delWhite As Boolean = False 'delete the white space before-after of life img
    Public autoDelWhite As Boolean = False
    Public bDoublePage As Boolean = False 'if the PDF file is double-page img,set it to TRUE

    Public whiteSpace As Integer = 50 'white space

    Public pb1 As ProgressBar = Nothing 'process bar

    Public pageCount As Integer = 0 'page count
    Private totalPageCount As Integer = 0

    Private _tiffFile As String 'tiff pic file name
    Private limit_num1 As Integer = 300 'before this value, don't need to process

    Public width_ori As Integer '1st width of the pic in pdf file
    Public height_ori As Integer '1st height of the pic in pdf file

    Public width_t As Integer '2nd width of the input pic
    Public height_t As Integer 'second height of the input pic
    Public width_m As Integer = 500 '3rd width of M pic 
    Public width_b As Integer = 1080 '4th width of B pic 
    Public height_m As Integer
    Public height_b As Integer

    Private _tx As Integer 'after final cal, the top-left point of real img
    Private _ty As Integer
    Private _bx As Integer
    Private _by As Integer

    Public fileHead As String = "ZINE" 'file head word
    Public startPage As Integer = 1 'file index start at,and the idx of the first file

    Public endPage As Integer 'last page of file
    Public quality As Integer = 1 ' 0 min quality; 1 fast but low quality; 2 best quality;3 jpeg generate
    Public qualityNum As Integer = 92 'jpg Quality

    Private _rate_m As Single 'zoom diff between m-pic and pdf-pic(first convert img)
    Private _rate_b As Single 'zoom diff between b-pic and pdf-pic(first convert img)

    Private _pIndex As Integer

    Public labelPageCount As Label = Nothing
    Public labelPageProc As Label = Nothing
    Public labelMsg As Label = Nothing

    Public catalogXML As XmlDocument = Nothing

    Private resultFiles As New ArrayList 'the file been converted
    Private resultMsg As New ArrayList 'the msg each process type

    Public pageAreaLimit As Boolean = False 'set area limit flag
    Public pageAreaTX As Integer 'page area left-top X point %
    Public pageAreaTY As Integer 'page area left-top Y point %
    Public pageAreaBX As Integer 'page area right-bottom X point %
    Public pageAreaBY As Integer 'page area right-bottom Y point %

    Public succ As Boolean = True 'status of process

    Public Sub New()
    End Sub


#Region "-PROC pdf"
    ''' <summary>
    ''' Makes a change to the form's controls on the form's own thread. The worker thread may not
    ''' touch them itself: under Mono that broke the window's painting.
    ''' </summary>
    Private Sub _ui(ByVal change As MethodInvoker)
        If Me.labelMsg.InvokeRequired Then
            Me.labelMsg.Invoke(change)
        Else
            change()
        End If
    End Sub

    'percent
    Private Function _percent(ByVal idx As Integer, ByVal total As Integer) As Integer
        ' "/" is floating-point division, so 1 of 3 gives 33 rather than 0.
        Return CInt(idx / total * 100)
    End Function

    Private Sub addResultFile(ByVal s As String)
        resultFiles.Add(s)
    End Sub

    ''' <summary>
    ''' Runs the whole job. Returns False early when the first page is past the last page, or
    ''' when the folder has no .jpg file. The outcome of a full run is left in succ by
    ''' checkResult.
    ''' </summary>
    Public Function start_procPDF() As Boolean
        Dim i As Integer
        Dim j As Integer

        Dim jpgFiles() As String
        Dim totalPages As Integer
        Dim m As Integer
        Dim comparer As FileNameCompare

        resultFiles.Clear()
        resultMsg.Clear()

        succ = True
        ' System.Drawing off Windows takes '\' literally, so the folders get this machine's separator.
        Me.outputDir = Replace(Me.outputDir, "\", Path.DirectorySeparatorChar)
        Me.inputDir = Replace(Me.inputDir, "\", Path.DirectorySeparatorChar)

        '1.get total page
        If (Me.procType = 1) Then
            '1-pdf pages
            _ui(Sub() labelMsg.Text = "正在获得PDF页面数...")
            Dim pc As Integer = ImageUtil.GetImageFrameCount(pdfFile)
            '2.validate total
            If (Me.pageCount <= 0 Or Me.pageCount > pc) Then
                totalPages = pc
            Else
                totalPages = Me.pageCount
            End If

            If (Me.firstPageStart > totalPages) Then
                Return False
            End If

            Me.totalPageCount = (totalPages - Me.firstPageStart) + 1
        Else
            '2-jpgs
            _ui(Sub() labelMsg.Text = "正在获得JPG文件数...")
            jpgFiles = Array.FindAll(Directory.GetFiles(Me.inputDir), Function(f) String.Equals(Path.GetExtension(f), ".jpg", StringComparison.OrdinalIgnoreCase))

            If (jpgFiles.Length = 0) Then
                Return False
            Else
                comparer = New FileNameCompare
                Array.Sort(jpgFiles, comparer)
            End If

            Me.totalPageCount = jpgFiles.Length
        End If

        '2.1.init 
        _ui(Sub() Me.labelPageCount.Text = Me.totalPageCount.ToString())
        _ui(Sub() Me.labelPageProc.Text = "0")
        _ui(Sub() Me.pb1.Minimum = 0)
        _ui(Sub() Me.pb1.Value = 0)
        _ui(Sub() Me.pb1.Step = 1)

        'add the first page to detect the width and height
        If (Me.procType = 1) Then
            If (Me.pageAreaLimit = False) Then
                ' One extra step covers the analysis pass in alyImgProp. With a page area set,
                ' each page is cropped by percentage and no analysis runs.
                _ui(Sub() Me.pb1.Maximum = Me.totalPageCount + 1)

                _ui(Sub() labelMsg.Text = "正在分析页面信息...")
                '==================================find the width&height======================
                alyImgProp()
                '==================================find the width&height======================
                _ui(Sub() Me.pb1.PerformStep())
            Else
                _ui(Sub() Me.pb1.Maximum = Me.totalPageCount)
            End If
        Else
            _ui(Sub() Me.pb1.Maximum = Me.totalPageCount)
        End If

        _ui(Sub() labelMsg.Text = "正在处理页面...")
        j = 0
        m = 0
        ' _pIndex is raised only for pages that load, so a failed page uses up no file number
        ' and the first converted page gets startPage.
        Me._pIndex = Me.startPage - 1

        If (Me.procType = 1) Then
            '1-pdf pages
            For i = Me.firstPageStart To totalPages
                Me._tiffFile = PDFConvert.ConvertPdfToTiff(Me.pdfFile, i, False)
                m = m + 1

                If (File.Exists(Me._tiffFile) = False) Then
                    Me.resultMsg.Add("PDF页面未处理:[页" + i.ToString() + "]")
                    _ui(Sub() Me.pb1.PerformStep())

                    _ui(Sub() Me.labelPageProc.Text = i.ToString() + " , " + _percent(m, Me.totalPageCount).ToString() + "%")
                Else
                    j = j + 1

                    Me._pIndex = Me._pIndex + 1

                    Me._procPDF()

                    ' Only the temporary TIFF is deleted; in JPG mode the input files are
                    ' kept.
                    ImageUtil.DeleteFile(Me._tiffFile)

                    _ui(Sub() Me.pb1.PerformStep())
                    _ui(Sub() Me.labelPageProc.Text = i.ToString() + " , " + _percent(m, Me.totalPageCount).ToString() + "%")

                End If

            Next
        Else
            '2-jpgs
            For Each s In jpgFiles
                Me._tiffFile = s
                m = m + 1

                If (File.Exists(Me._tiffFile) = False) Then
                    Me.resultMsg.Add("JPG文件未处理:[" + Me._tiffFile + "]")
                    _ui(Sub() Me.pb1.PerformStep())

                    _ui(Sub() Me.labelPageProc.Text = m.ToString() + " , " + _percent(m, Me.totalPageCount).ToString() + "%")
                Else
                    j = j + 1

                    Me._pIndex = Me._pIndex + 1

                    Me._procPDF()

                    _ui(Sub() Me.pb1.PerformStep())
                    _ui(Sub() Me.labelPageProc.Text = m.ToString() + " , " + _percent(m, Me.totalPageCount).ToString() + "%")
                End If
            Next

            If (Me.bDoublePage = True) Then
                Me.totalPageCount = j * 2
            Else
                Me.totalPageCount = j
            End If

            Me.endPage = Me.totalPageCount + Me.startPage - 1
        End If

        If (Me.procType = 1) Then
            ' totalPageCount now counts converted pages, doubled for spreads, and endPage is
            ' the last file number. For example, startPage 1 with 5 spreads gives endPage 10.
            Me.totalPageCount = j

            If (Me.bDoublePage = True) Then
                Me.totalPageCount = Me.totalPageCount * 2
            End If

            Me.endPage = Me.totalPageCount + Me.startPage - 1

            'build catalog xml
            If (Not Me.catalogXMLFile = "") Then
                _ui(Sub() labelMsg.Text = "正在生成目录...")
                ' The progress bar is reset because BuildBookmarkXMLFromPDF receives it.
                _ui(Sub() Me.pb1.Minimum = 0)
                _ui(Sub() Me.pb1.Value = 0)

                ' A catalog failure is logged in resultMsg, so the run still reaches file
                ' verification.
                Try
                    _buildCatalogXML()
                Catch ex As Exception
                    Me.resultMsg.Add("目录信息处理错误:[" + ex.ToString() + "]")
                End Try

            End If
        End If

        _ui(Sub() labelMsg.Text = "正在验证文件...")
        Me.checkResult()

    End Function

    ''' <summary>
    ''' Writes Log.txt in outputDir, overwriting any old one. outputDir is joined by plain
    ''' concatenation, so it must end with a path separator. Any resultMsg entry marks the run
    ''' as failed even when every file exists. On success the log is deleted.
    ''' </summary>
    Private Sub checkResult()
        Dim i As Integer
        Dim err As Boolean = False
        Dim sLogFile As String = Me.outputDir + "Log.txt"
        Dim sw As New StreamWriter(sLogFile, False)

        For i = 0 To resultFiles.Count - 1
            If (Not File.Exists(resultFiles(i).ToString())) Then
                sw.WriteLine("文件不存在:[" + resultFiles(i).ToString() + "]")
                sw.Flush()
                err = True
            End If
        Next

        If (resultMsg.Count > 0) Then
            sw.WriteLine("处理信息--------------------------------------------------------------------------------")
            For i = 0 To resultMsg.Count - 1
                sw.WriteLine(resultMsg(i))
                sw.Flush()
                err = True
            Next
        End If

        sw.Close()
        sw = Nothing

        If (err = True) Then
            Me.succ = False
            _ui(Sub() Me.labelMsg.Text = "文件处理和验证信息，请查看Log.txt文件。")
        Else
            Me.succ = True

            'delete log file
            If (File.Exists(sLogFile)) Then
                File.Delete(sLogFile)
            End If

            _ui(Sub() Me.labelMsg.Text = "成功完成。")
        End If
    End Sub

    Private Function _buildCatalogXML() As Boolean
        Me.catalogXML = New XmlDocument

        Me.catalogXML.LoadXml("<?xml version=""1.0"" encoding=""utf-8""?><catalog></catalog>")

        '1.build pdf xml from pdf doc
        iTextSharpUtil.BuildBookmarkXMLFromPDF(Me.pdfFile, Me.catalogXML, Me.firstPageStart, Me.pb1)

        '2.save the xml file
        Me.catalogXML.Save(Me.outputDir + Me.catalogXMLFile)

    End Function

#End Region

    ''' <summary>
    ''' Pads the number to at least three digits after fileHead: 7 gives ZINE007, 42 gives
    ''' ZINE042 and 1234 gives ZINE1234. Zero or less gives ZINE000.
    ''' </summary>
    Private Function gFileName(ByVal i As Integer) As String
        If (i <= 0) Then
            Return Me.fileHead + "000"
        End If

        If (i >= 1000) Then
            Return Me.fileHead + i.ToString()
        End If

        If (i >= 100) Then
            Return Me.fileHead + i.ToString()
        End If

        If (i >= 10) Then
            Return Me.fileHead + "0" + i.ToString()
        End If

        Return Me.fileHead + "00" + i.ToString()
    End Function

    Private Sub calSize()
        ' A zero width or height clears both values and leaves height_m and height_b as they
        ' were.
        If ((width_t = 0) Or (height_t = 0)) Then
            width_t = 0
            height_t = 0
        Else
            ' In double-page mode each output image shows half the source width, so the scale
            ' is twice width_m over width_t. For example, a 2000 x 1400 spread with width_m
            ' 500 gives rate 0.5 and height_m 700.
            If (Me.bDoublePage) Then
                Me._rate_m = (width_m * 2) / width_t
                Me.height_m = CInt(height_t * Me._rate_m)

                Me._rate_b = (width_b * 2) / width_t
                Me.height_b = CInt(height_t * Me._rate_b)
            Else
                ' For example, a 1000 x 1400 page gives rate_m 0.5 and height_m 700, and
                ' rate_b 1.08 and height_b 1512.
                Me._rate_m = width_m / width_t
                Me.height_m = CInt(height_t * Me._rate_m)

                Me._rate_b = width_b / width_t
                Me.height_b = CInt(height_t * Me._rate_b)
            End If

        End If


    End Sub

    ''' <summary>
    ''' Measures the crop box and source size used for every PDF page when no page area is set.
    ''' </summary>
    Private Sub alyImgProp()
        Dim limitPage As Boolean

        Dim pageLast As Integer
        ' The box is measured on page 10 when there are more than 10 pages, on page 6 when
        ' there are more than 5, and otherwise on page 1.
        If (Me.totalPageCount > 10) Then
            pageLast = 10
        ElseIf (Me.totalPageCount > 5) Then
            pageLast = 6
        Else
            pageLast = 1
        End If

        ' If rendering fails, calImgProp returns without changing the box.
        Me._tiffFile = PDFConvert.ConvertPdfToTiff(Me.pdfFile, pageLast, False)
        calImgProp(Me._tiffFile)
        If (File.Exists(_tiffFile)) Then
            ImageUtil.DeleteFile(Me._tiffFile)
        End If

        Dim tx As Integer
        Dim ty As Integer
        Dim bx As Integer
        Dim by As Integer

        ' With more than 10 pages, the pages at a quarter and at half of the count are
        ' measured as well. The saved box and the new box are merged into their union
        ' (smallest top-left, largest bottom-right), so no sampled page's content is cut off.
        If (Me.totalPageCount > 10) Then
            limitPage = False
            tx = Me._tx
            ty = Me._ty
            bx = Me._bx
            by = Me._by

            ' If this page fails to render, calImgProp keeps the box, so the union stays
            ' unchanged.
            Me._tiffFile = PDFConvert.ConvertPdfToTiff(Me.pdfFile, totalPageCount / 4, False)
            calImgProp(Me._tiffFile)
            If (File.Exists(_tiffFile)) Then
                ImageUtil.DeleteFile(Me._tiffFile)
            End If

            If (tx < Me._tx) Then
                Me._tx = tx
            End If
            If (ty < Me._ty) Then
                Me._ty = ty
            End If
            If (bx > Me._bx) Then
                Me._bx = bx
            End If
            If (by > Me._by) Then
                Me._by = by
            End If

            If (tx < Me._tx Or ty < Me._ty) Then
                limitPage = True
            End If
            If (bx > Me._bx Or by >= Me._by) Then
                limitPage = True
            End If

            If (limitPage = True) Then
                Me.width_t = Me._bx - Me._tx + 1
                Me.height_t = Me._by - Me._ty + 1
            End If

            '=====================================================================================================================
        End If

        If (Me.totalPageCount > 10) Then
            limitPage = False

            tx = Me._tx
            ty = Me._ty
            bx = Me._bx
            by = Me._by

            Me._tiffFile = PDFConvert.ConvertPdfToTiff(Me.pdfFile, totalPageCount / 2, False)
            calImgProp(Me._tiffFile)
            If (File.Exists(_tiffFile)) Then
                ImageUtil.DeleteFile(Me._tiffFile)
            End If

            If (tx < Me._tx) Then
                Me._tx = tx
            End If
            If (ty < Me._ty) Then
                Me._ty = ty
            End If
            If (bx > Me._bx) Then
                Me._bx = bx
            End If
            If (by > Me._by) Then
                Me._by = by
            End If

            If (tx < Me._tx Or ty < Me._ty) Then
                limitPage = True
            End If
            If (bx > Me._bx Or by >= Me._by) Then
                limitPage = True
            End If

            If (limitPage = True) Then
                Me.width_t = Me._bx - Me._tx + 1
                Me.height_t = Me._by - Me._ty + 1
            End If

            '=====================================================================================================================
        End If

        ' Output sizes follow from the final width_t and height_t.
        Me.calSize()
    End Sub

    ''' <summary>
    ''' Tests four points, 2 and 8 pixels in from the top-left and bottom-right corners. Returns
    ''' True when any of them is below 254 in all three channels. The image must be at least 9
    ''' pixels in each direction.
    ''' </summary>
    Private Function checkImgCornerHaveColor(ByVal pic As Bitmap) As Boolean
        Dim x As Integer
        Dim y As Integer

        Dim r As Integer
        Dim g As Integer
        Dim b As Integer

        Dim pixel As Long

        x = 2
        y = 2
        pixel = pic.GetPixel(x, y).ToArgb()
        _getRGB(pixel, r, g, b)

        If ((r < 254) And (g < 254) And (b < 254)) Then
            Return True
        End If

        x = 8
        y = 8
        pixel = pic.GetPixel(x, y).ToArgb()
        _getRGB(pixel, r, g, b)
        If ((r < 254) And (g < 254) And (b < 254)) Then
            Return True
        End If

        x = pic.Width - 2
        y = pic.Height - 2
        pixel = pic.GetPixel(x, y).ToArgb()
        _getRGB(pixel, r, g, b)
        If ((r < 254) And (g < 254) And (b < 254)) Then
            Return True
        End If

        x = pic.Width - 8
        y = pic.Height - 8
        pixel = pic.GetPixel(x, y).ToArgb()
        _getRGB(pixel, r, g, b)
        If ((r < 254) And (g < 254) And (b < 254)) Then
            Return True
        End If

        Return False
    End Function

    ''' <summary>
    ''' Finds the non-white box of one rendered page and stores it in _tx, _ty, _bx and _by,
    ''' along with width_t and height_t. A missing file leaves all of these fields unchanged.
    ''' </summary>
    Private Sub calImgProp(ByVal imgFile As String)
        If (Not File.Exists(imgFile)) Then
            Return
        End If

        Dim x As Integer
        Dim y As Integer

        Dim r As Integer
        Dim g As Integer
        Dim b As Integer

        Dim pixel As Long
        Dim pic As Bitmap = Image.FromFile(imgFile)
        Me.width_ori = pic.Width
        Me.height_ori = pic.Height

        'if the options not to redo-img, set to the size  or user really dont want to process the white,
        '  then  set to the whole pdf pic
        If ((Me.autoDelWhite = False) And (Me.delWhite = False)) Then
            Me._tx = 1
            Me._ty = 1
            Me._bx = pic.Width - 1
            Me._by = pic.Height - 1
            Me.width_t = Me._bx - Me._tx + 1
            Me.height_t = Me._by - Me._ty + 1
            pic.Dispose()
            Return
        End If

        Dim row As Integer

        '1-get left edge
        row = 0
        y = CInt((pic.Height - 1) / 2)
        Dim left_num As Integer = 0
        x = 0
        While (True)
            pixel = pic.GetPixel(x, y).ToArgb()
            _getRGB(pixel, r, g, b)

            ' A pixel counts as content when any channel is below 254.
            If ((r < 254) Or (g < 254) Or (b < 254)) Then
                left_num = x
                Exit While
            End If

            ' Each scan checks at most 302 pixels (row 0 to 301). If nothing non-white is
            ' found, the edge keeps its default of 0 or the last index. The image must be at
            ' least 302 pixels in both directions, or GetPixel throws.
            If (row > limit_num1) Then '300行没有找到则算了吧
                Exit While
            End If

            x += 1
            row += 1
        End While

        '2-get top edge
        row = 0
        x = CInt((pic.Width - 1) / 2)
        Dim top_num As Integer = 0
        y = 0
        While (True)
            pixel = pic.GetPixel(x, y).ToArgb()
            _getRGB(pixel, r, g, b)

            If ((r < 254) Or (g < 254) Or (b < 254)) Then
                top_num = y
                Exit While
            End If

            If (row > limit_num1) Then
                Exit While
            End If

            y += 1
            row = row + 1
        End While

        '3-get right edge
        row = 0

        x = pic.Width - 1
        y = CInt((pic.Height - 1) / 2)
        Dim right_num As Integer = pic.Width - 1
        While (True)
            pixel = pic.GetPixel(x, y).ToArgb()

            _getRGB(pixel, r, g, b)

            If ((r < 254) Or (g < 254) Or (b < 254)) Then
                right_num = x
                Exit While
            End If

            If (row > limit_num1) Then
                Exit While
            End If

            x = x - 1
            row = row + 1
        End While


        '4-get bottom edge
        row = 0
        x = CInt((pic.Width - 1) / 2)
        Dim bottom_num As Integer = pic.Height - 1
        y = pic.Height - 1
        While (True)
            pixel = pic.GetPixel(x, y).ToArgb()

            _getRGB(pixel, r, g, b)

            If ((r < 254) Or (g < 254) Or (b < 254)) Then
                bottom_num = y
                Exit While
            End If

            If (row > limit_num1) Then
                Exit While
            End If

            y = y - 1
            row = row + 1
        End While

        '3.2-auto del the white space
        If (Me.autoDelWhite) Then
            ' Keeps whiteSpace pixels of margin: with whiteSpace 50, a margin found at 120
            ' becomes 70. If either margin is not larger than whiteSpace, both take the
            ' smaller value when both are above zero.
            If ((left_num > Me.whiteSpace) And (top_num > Me.whiteSpace)) Then
                'white size
                left_num = left_num - Me.whiteSpace 'minus
                top_num = top_num - Me.whiteSpace
            Else
                If ((left_num > 0) And (top_num > 0)) Then 'set the 2 point to same
                    If (left_num < top_num) Then
                        top_num = left_num
                    Else
                        left_num = top_num
                    End If
                End If
            End If

            ' The right and bottom edges are widened only when both stay inside the image.
            If ((right_num + Me.whiteSpace < (pic.Width - 1)) And (bottom_num + Me.whiteSpace < (pic.Height - 1))) Then
                right_num = right_num + Me.whiteSpace
                bottom_num = bottom_num + Me.whiteSpace
            End If

        End If

        ' The box shrinks by one pixel on each side. For example, left_num 70 and right_num
        ' 930 give _tx 71, _bx 929 and width_t 859.
        Me._tx = (left_num + 1)
        Me._ty = (top_num + 1)
        Me._bx = (right_num - 1)
        Me._by = (bottom_num - 1)

        Me.width_t = Me._bx - Me._tx + 1 'calSize new width
        Me.height_t = Me._by - Me._ty + 1

        pic.Dispose()
    End Sub


    ''' <summary>
    ''' Returns Nothing when no encoder has that MIME type.
    ''' </summary>
    Private Function GetCodecInfo(ByVal mimeType As String) As ImageCodecInfo
        Dim encoders() As ImageCodecInfo
        encoders = ImageCodecInfo.GetImageEncoders()

        For Each ici As ImageCodecInfo In encoders
            If ici.MimeType = mimeType Then
                Return ici
            End If
        Next

        Return Nothing
    End Function


    Public Function _procPDF() As Boolean
        Dim tmp As Integer

        '1.create image
        Dim tif As Bitmap = Image.FromFile(Me._tiffFile)
        Dim rectSrc As Rectangle
        Dim width_left As Integer
        Dim height_left As Integer

        If (Me.pageAreaLimit = True) Then
            Me.width_t = tif.Width
            Me.height_t = tif.Height

            ' Area values are percentages of each edge. TX and TY give the offset from the
            ' top-left; BX and BY are cut from the right and bottom. For example, width 1000
            ' with TX 10 and BX 5 gives left 100, then 1000 - 50 = 950, then 950 - 100 + 1 =
            ' 851.
            width_left = CInt(Me.width_t / 100 * Me.pageAreaTX)
            height_left = CInt(Me.height_t / 100 * Me.pageAreaTY)

            Me.width_t = CInt(Me.width_t - Me.width_t / 100 * Me.pageAreaBX)
            Me.height_t = CInt(Me.height_t - Me.height_t / 100 * Me.pageAreaBY)

            Me.width_t = Me.width_t - width_left + 1
            Me.height_t = Me.height_t - height_left + 1

            rectSrc.Width = Me.width_t
            rectSrc.Height = Me.height_t

            ' Sizes are recomputed for every page because each page may have its own pixel
            ' size.
            Me.calSize()
        Else
            If (Me.procType = 2) Then
                'jpg donot need to find the width&height,so always cal here
                Me.width_t = tif.Width
                Me.height_t = tif.Height
                Me.calSize()
            End If
        End If

        '2. convert pdf to tiff, and copy to jpg pic
        Dim g_m As System.Drawing.Graphics
        Dim g_b As System.Drawing.Graphics
        Dim jpegCodecInfo As System.Drawing.Imaging.ImageCodecInfo
        Dim jpegParams As EncoderParameters = New EncoderParameters(1)

        Dim pic_m As Bitmap
        Dim pic_b As Bitmap
        ' Quality 1 saves with the default JPEG encoder settings. Any other value uses the
        ' image/jpeg encoder with qualityNum.
        If (Me.quality = 1) Then
            pic_m = New Bitmap(Me.width_m, Me.height_m)
            pic_b = New Bitmap(Me.width_b, Me.height_b)
        Else
            jpegCodecInfo = Me.GetCodecInfo("image/jpeg")
            jpegParams.Param(0) = New EncoderParameter(Encoder.Quality, Me.qualityNum)
            pic_m = New Bitmap(Me.width_m, Me.height_m)
            pic_b = New Bitmap(Me.width_b, Me.height_b)
        End If

        g_m = Graphics.FromImage(pic_m)
        g_b = Graphics.FromImage(pic_b)

        g_m.InterpolationMode = System.Drawing.Drawing2D.InterpolationMode.High
        g_m.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.HighQuality

        g_m.Clear(Color.Transparent) 'clear out the contents and repaint with transparency.

        g_b.InterpolationMode = System.Drawing.Drawing2D.InterpolationMode.High
        g_b.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.HighQuality

        g_b.Clear(Color.Transparent) 'clear out the contents and repaint with transparency.

        'work out the location of the image. if the img is a valid pic, use the prop calc before,otherwise,use the whole pdf-toTiff img
        'this only apply to pdf file,do nothing with jpg file
        If (Me.pageAreaLimit = False) Then
            If (Me.procType = 1) Then
                ' If any sampled corner point is non-white, the whole page is used untrimmed.
                If (Me.checkImgCornerHaveColor(tif) = True) Then
                    width_left = 0
                    height_left = 0
                    rectSrc.Width = tif.Width
                    rectSrc.Height = tif.Height
                Else
                    ' A page smaller than the analysed box would make the source rectangle run
                    ' past the bitmap, so the whole page is used instead.
                    If ((tif.Width < Me.width_t) Or (tif.Height < Me.height_t)) Then
                        width_left = 0
                        height_left = 0
                        rectSrc.Width = tif.Width
                        rectSrc.Height = tif.Height
                    Else
                        width_left = Me._tx
                        height_left = Me._ty
                        rectSrc.Width = Me.width_t
                        rectSrc.Height = Me.height_t
                    End If
                End If
            Else
                width_left = 0
                height_left = 0
                rectSrc.Width = Me.width_t
                rectSrc.Height = Me.height_t
            End If

        End If

        rectSrc.X = width_left
        rectSrc.Y = height_left

        Try
            Dim fileName As String
            Dim sf As String '存储文件的名称

            ' When any size is zero nothing is drawn or saved and no file is recorded, so
            ' checkResult reports nothing for this page.
            If ((Me.width_m = 0 Or Me.height_m = 0) Or (rectSrc.Width = 0 Or rectSrc.Height = 0)) Then
                'nothing do here
            Else
                If (Me.bDoublePage) Then 'double page read from left to right,in the file the left-pic then right-pic  
                    ' tmp makes the first spread start at startPage. _pIndex starts at
                    ' startPage, so the left half gets startPage and the right half startPage
                    ' + 1. With startPage 1 the spreads become pages 1,2 then 3,4; with
                    ' startPage 3 they become 3,4 then 5,6.
                    tmp = 2 - Me.startPage
                    fileName = gFileName((Me._pIndex - 1) * 2 + tmp)
                    g_m.DrawImage(tif, New Rectangle(0, 0, Me.width_m, Me.height_m), New Rectangle(rectSrc.X, rectSrc.Y, CInt(rectSrc.Width / 2), rectSrc.Height), GraphicsUnit.Pixel)
                    sf = Me.outputDir + fileName + "M.jpg"
                    Me.addResultFile(sf)
                    ' pic_m is reused for both halves, so the left half must be saved before
                    ' the right half is drawn over it. The same order applies to pic_b below.
                    If (Me.quality = 1) Then
                        pic_m.Save(sf, ImageFormat.Jpeg)
                    Else
                        pic_m.Save(sf, jpegCodecInfo, jpegParams)
                    End If

                    fileName = gFileName((Me._pIndex - 1) * 2 + (tmp + 1))
                    g_m.Clear(Color.Transparent)
                    g_m.DrawImage(tif, New Rectangle(0, 0, Me.width_m, Me.height_m), New Rectangle(CInt(rectSrc.X + rectSrc.Width / 2 + 1), rectSrc.Y, CInt(rectSrc.Width / 2), rectSrc.Height), GraphicsUnit.Pixel)
                    sf = Me.outputDir + fileName + "M.jpg"
                    Me.addResultFile(sf)
                    If (Me.quality = 1) Then
                        pic_m.Save(sf, ImageFormat.Jpeg)
                    Else
                        pic_m.Save(sf, jpegCodecInfo, jpegParams)
                    End If

                    fileName = gFileName((Me._pIndex - 1) * 2 + tmp)
                    g_b.DrawImage(tif, New Rectangle(0, 0, Me.width_b, Me.height_b), New Rectangle(rectSrc.X, rectSrc.Y, CInt(rectSrc.Width / 2), rectSrc.Height), GraphicsUnit.Pixel)
                    sf = Me.outputDir + fileName + "B.jpg"
                    Me.addResultFile(sf)
                    If (Me.quality = 1) Then
                        pic_b.Save(sf, ImageFormat.Jpeg)
                    Else
                        pic_b.Save(sf, jpegCodecInfo, jpegParams)
                    End If

                    fileName = gFileName((Me._pIndex - 1) * 2 + (tmp + 1))
                    g_b.Clear(Color.Transparent)
                    g_b.DrawImage(tif, New Rectangle(0, 0, Me.width_b, Me.height_b), New Rectangle(CInt(rectSrc.X + rectSrc.Width / 2 + 1), rectSrc.Y, CInt(rectSrc.Width / 2), rectSrc.Height), GraphicsUnit.Pixel)
                    sf = Me.outputDir + fileName + "B.jpg"
                    Me.addResultFile(sf)
                    If (Me.quality = 1) Then
                        pic_b.Save(sf, ImageFormat.Jpeg)
                    Else
                        pic_b.Save(sf, jpegCodecInfo, jpegParams)
                    End If

                Else
                    fileName = gFileName(Me._pIndex)
                    g_m.DrawImage(tif, New Rectangle(0, 0, Me.width_m, Me.height_m), rectSrc, GraphicsUnit.Pixel)
                    g_b.DrawImage(tif, New Rectangle(0, 0, Me.width_b, Me.height_b), rectSrc, GraphicsUnit.Pixel)
                    If (Me.quality = 1) Then
                        sf = Me.outputDir + fileName + "M.jpg"
                        Me.addResultFile(sf)
                        pic_m.Save(sf, ImageFormat.Jpeg)
                        sf = Me.outputDir + fileName + "B.jpg"
                        Me.addResultFile(sf)
                        pic_b.Save(sf, ImageFormat.Jpeg)
                    Else
                        sf = Me.outputDir + fileName + "M.jpg"
                        Me.addResultFile(sf)
                        pic_m.Save(sf, jpegCodecInfo, jpegParams)
                        sf = Me.outputDir + fileName + "B.jpg"
                        Me.addResultFile(sf)
                        pic_b.Save(sf, jpegCodecInfo, jpegParams)
                    End If
                End If
            End If

        Catch ex As Exception
            Throw ex
        Finally
            tif.Dispose()
            pic_m.Dispose()
            pic_b.Dispose()
            g_m.Dispose()
            g_b.Dispose()
        End Try

    End Function

    ''' <summary>
    ''' Works on the signed value from ToArgb, where an opaque colour is negative, and relies on
    ''' VB integer division and Mod keeping the sign of the dividend. The 255 offsets shift the
    ''' result back toward 0-255. For example, opaque white (-1) gives r 254, g 255 and b 255,
    ''' which is why the tests use "&lt; 254" rather than "&lt; 255".
    ''' </summary>
    Private Sub _getRGB(ByVal clr As Long, ByRef r As Integer, ByRef g As Integer, ByRef b As Integer)
        b = CInt(255 + (clr \ 256) \ 256)
        g = CInt(255 + ((clr \ 256) Mod 256))
        r = CInt(255 + (clr Mod 256))
    End Sub
End Class
