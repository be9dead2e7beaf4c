Imports System.Drawing
Imports System.Xml

' Jobs 2 to 5: PDF or JPG folder to magazine, stop, page area, through the window as a user runs them.
Public Class ConversionTests
    Implements IDisposable

    Private ReadOnly form As TorbetoForm = OpenMainForm()
    Private ReadOnly work As String = NewDir()
    Private ReadOnly outDir As String = Path.Combine(work, "out")

    Public Sub New()
        Directory.CreateDirectory(outDir)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        CloseAll()
    End Sub

    Private Function OutFile(ByVal name As String) As String
        Return Path.Combine(outDir, name)
    End Function

    <Fact>
    Public Sub PdfPagesFromCoverToLastPageBecomeNumberedPagesWithCatalogAndXml()
        Dim pdf As String = MakePdf(work, 6)
        ' 浏览 makes the PDF's folder the output folder.
        Answering(Sub() form.btnBrowsePDF1.PerformClick(), dialog:=form.OFD1, file:=pdf)
        Assert.Equal(pdf, form.editPDFFile1.Text)
        Assert.Equal(work & "/", form.editZineDir1.Text)

        Convert(form, pdf, outDir, Sub()
                                                    form.editFirstPageStart1.Text = "2"
                                                    form.editLastPage1.Text = "5"
                                                End Sub)

        For i As Integer = 1 To 4
            Assert.Equal(500, ImageSize(OutFile("BOOK00" & i & "M.jpg")).Width)
            Assert.Equal(1080, ImageSize(OutFile("BOOK00" & i & "B.jpg")).Width)
        Next
        Assert.False(File.Exists(OutFile("BOOK005M.jpg")))
        ' The page is 875 x 1240 pixels and keeps its ratio.
        Assert.InRange(ImageSize(OutFile("BOOK001M.jpg")).Height, 705, 712)
        Assert.InRange(ImageSize(OutFile("BOOK001B.jpg")).Height, 1523, 1538)
        Assert.False(File.Exists(OutFile("Log.txt")))
        Assert.Equal("4", form.editEndPage1.Text)

        Dim setting As XmlElement = LoadXml(OutFile("XML.xml")).SelectSingleNode("Book/setting")
        Assert.Equal("1", setting.GetAttribute("page1"))
        Assert.Equal("4", setting.GetAttribute("page2"))
        Assert.Equal("catalog.xml", setting.GetAttribute("catalogxml"))

        ' The PDF page the magazine starts at is its page 1.
        Dim catalog As XmlDocument = LoadXml(OutFile("catalog.xml"))
        Dim items = catalog.SelectNodes("/catalog/item").Cast(Of XmlElement)().ToList()
        Assert.Equal({"Part A", "Part B"}, items.Select(Function(e) e.GetAttribute("title")))
        Assert.Equal({"1", "4"}, items.Select(Function(e) e.GetAttribute("page")))
        Assert.Equal({"2", "3"}, items(0).SelectNodes("item").Cast(Of XmlElement)().Select(Function(e) e.GetAttribute("page")))

        ' With the catalog field cleared, the next run writes no catalog.
        Dim again As String = Path.Combine(work, "again")
        Directory.CreateDirectory(again)
        Convert(form, pdf, again, Sub() form.editZineCatalog1.Text = "")
        Assert.False(File.Exists(Path.Combine(again, "catalog.xml")))
        Assert.Equal("", form.editZineCatalog1.Text)
    End Sub

    <Fact>
    Public Sub DoublePagesGiveTheLeftThenTheRightHalfNumberedFromTheStartPage()
        Convert(form, MakePdf(work, 3), outDir, Sub()
                                                    form.cbDoublePage1.Checked = True
                                                    form.cbDelWhite1.Checked = True
                                                    form.editStartPage1.Text = "3"
                                                    form.editZineCatalog1.Text = ""
                                                End Sub)

        Assert.False(File.Exists(OutFile("BOOK002M.jpg")))
        Assert.True(File.Exists(OutFile("BOOK008B.jpg")))
        Assert.False(File.Exists(OutFile("BOOK009M.jpg")))
        Assert.Equal("8", form.editEndPage1.Text)
        Assert.False(File.Exists(OutFile("catalog.xml")))
        ' Cropped to the box, each half is 150 x 435 points.
        Dim size As Size = ImageSize(OutFile("BOOK003M.jpg"))
        Assert.InRange(size.Height, 1440, 1460)
        ' The left half is red from its left edge, the right half blue to its right edge.
        Assert.True(PixelAt(OutFile("BOOK003M.jpg"), 5, 100).R > 150)
        Assert.True(PixelAt(OutFile("BOOK004M.jpg"), 5, 100).B > 150)
        Assert.True(PixelAt(OutFile("BOOK004M.jpg"), size.Width - 5, 100).B > 150)
    End Sub

    <Fact>
    Public Sub WhiteBorderOptionsCropThePage()
        Dim pdf As String = MakePdf(work, 1)
        Dim heights As New List(Of Integer)
        For Each opts In {({False, False}), ({True, False}), ({False, True})}
            Convert(form, pdf, outDir, Sub()
                                           form.cbDelWhite1.Checked = opts(0)
                                           form.cbAutoDelWhite1.Checked = opts(1)
                                       End Sub)
            heights.Add(ImageSize(OutFile("BOOK001M.jpg")).Height)
        Next
        ' Whole page 873 x 1238; the box alone 623 x 905; the box with 50 pixels of margin 723 x 1005.
        Assert.InRange(heights(0), 705, 712)
        Assert.InRange(heights(1), 722, 730)
        Assert.InRange(heights(2), 690, 699)
    End Sub

    <Fact>
    Public Sub EachQualityChoiceSaves()
        Dim pdf As String = MakePdf(work, 1)
        Dim sizes As New List(Of Long)
        For Each choice As Integer In {0, 1, 2, 3, 4}
            Convert(form, pdf, outDir, Sub()
                                           form.cbImageQuality1.SelectedIndex = choice
                                           form.tbImageQuality1.Value = 2
                                       End Sub)
            sizes.Add(New FileInfo(OutFile("BOOK001B.jpg")).Length)
        Next
        ' The fifth choice, at 10% from its slider, is the smallest; then 80%, 92%, 100%.
        Assert.True(sizes(4) < sizes(1) And sizes(1) < sizes(2) And sizes(2) < sizes(3), String.Join(",", sizes))
        Assert.True(sizes(0) > 0)
    End Sub

    <Fact>
    Public Sub AdvancedPageAreaKeepsItsLimitsAndCropsEveryPage()
        Dim dialog As AdvSettingForm1 = Global.VELDETIX.My.MyProject.Forms.AdvSettingForm1
        form.cbAdvSetting1.Checked = True
        Dim answered As Boolean = False
        Using timer As New Timer With {.Interval = 200}
            AddHandler timer.Tick, Sub()
                                       If answered Or Not dialog.Visible Then Return
                                       answered = True
                                       dialog.tbTop1.Value = 50
                                       dialog.tbBottom1.Value = 50
                                       dialog.tbLeft1.Value = 10
                                       dialog.tbRight1.Value = 20
                                       dialog.btnOk1.PerformClick()
                                   End Sub
            timer.Start()
            form.btnAdvSetting1.PerformClick()
        End Using
        Assert.True(answered)
        ' Top and bottom together stay at most 91.
        Assert.Equal(41, dialog.tbBottom1.Value)
        Assert.Equal("41%", dialog.lblBottom1.Text)
        Assert.Equal({10, 50, 20, 41}, {dialog.tx, dialog.ty, dialog.bx, dialog.by})
        Assert.NotNull(dialog.pnlPageArea1.BackgroundImage)

        Convert(form, MakePdf(work, 2), outDir)
        ' 875 x 1240 less 10% left, 20% right, 50% top, 41% bottom: 613 x 113.
        For Each page In {"BOOK001M.jpg", "BOOK002M.jpg"}
            Assert.InRange(ImageSize(OutFile(page)).Height, 90, 94)
        Next
    End Sub

    <Fact>
    Public Sub JpgFolderPagesComeInTheirNumberOrder()
        ' A folder name with a number and a dot, which sorting by the whole path gets wrong, a capital
        ' in the path and extensions in any case, as cameras name them; the cover page field, which
        ' only a PDF needs, left blank.
        Dim jpgDir As String = Path.Combine(work, "Pages.v2")
        Directory.CreateDirectory(jpgDir)
        MakeJpg(Path.Combine(jpgDir, "p1.jpg"), 400, 600, Color.Red)
        MakeJpg(Path.Combine(jpgDir, "P2.JPG"), 400, 500, Color.Green)
        MakeJpg(Path.Combine(jpgDir, "p10.Jpg"), 400, 400, Color.Blue)

        Convert(form, jpgDir, outDir, Sub()
                                          form.editFirstPageStart1.Text = ""
                                          form.rbFileType2.Checked = True
                                      End Sub)

        Assert.Equal({750, 625, 500}, {"BOOK001M.jpg", "BOOK002M.jpg", "BOOK003M.jpg"}.Select(Function(f) ImageSize(OutFile(f)).Height))
        Assert.Equal("3", form.editEndPage1.Text)
        Assert.True(File.Exists(OutFile("XML.xml")))
        Assert.False(File.Exists(OutFile("Log.txt")))
    End Sub

    <Fact>
    Public Sub StopEndsARunningConversionAndGivesTheControlsBack()
        Dim pdf As String = MakePdf(work, 60)
        form.editPDFFile1.Text = pdf
        form.editZineDir1.Text = outDir
        form.btnStart1.PerformClick()
        WaitUntil(Function() File.Exists(OutFile("BOOK001B.jpg")))
        form.btnStop1.PerformClick()
        WaitUntil(Function() form.btnStart1.Enabled)

        Assert.False(form.btnStop1.Enabled)
        Assert.True(form.editPDFFile1.Enabled And form.cbDoublePage1.Enabled And form.btnBrowsePDF1.Enabled)
        Threading.Thread.Sleep(1000)
        Assert.False(File.Exists(OutFile("BOOK060M.jpg")))
        Assert.False(File.Exists(OutFile("XML.xml")))
    End Sub

    <Fact>
    Public Sub PagesThatCannotBeRenderedAreLogged()
        Dim pdf As String = MakePdf(work, 2)
        Dim path As String = Environment.GetEnvironmentVariable("PATH")
        Environment.SetEnvironmentVariable("PATH", work)
        Try
            Convert(form, pdf, outDir)
        Finally
            Environment.SetEnvironmentVariable("PATH", path)
        End Try

        Dim log As String = File.ReadAllText(OutFile("Log.txt"))
        Assert.Contains("PDF页面未处理:[页1]", log)
        Assert.Contains("PDF页面未处理:[页2]", log)
        Assert.Equal("文件处理和验证信息，请查看Log.txt文件。", form.lblProcMsg1.Text)
    End Sub

    Private Shared Function LoadXml(ByVal file As String) As XmlDocument
        Dim doc As New XmlDocument
        doc.Load(file)
        Return doc
    End Function

End Class
