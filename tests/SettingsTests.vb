Imports System.Xml

' Jobs 6 to 9, 11 and 12: the magazine's XML.xml, the edition switch, the links and the packer.
Public Class SettingsTests
    Implements IDisposable

    Private form As TorbetoForm = OpenMainForm()
    Private ReadOnly outDir As String = NewDir()
    Private ReadOnly xmlFile As String = Path.Combine(outDir, "XML.xml")

    Public Sub Dispose() Implements IDisposable.Dispose
        CloseAll()
    End Sub

    Private Sub Save()
        form.tcMain1.SelectedIndex = 1
        Answering(Sub() form.btnSaveXML1.PerformClick(), dialog:=form.SFD1, file:=xmlFile)
    End Sub

    ''' <summary>Opens the file in a new main window, as after starting the program again.</summary>
    Private Sub OpenInNewWindow()
        CloseAll()
        form = OpenMainForm()
        form.tcMain1.SelectedIndex = 1
        Answering(Sub() form.btnOpenXML1.PerformClick(), dialog:=form.OFD1, file:=xmlFile)
    End Sub

    Private Function Fields() As String()
        Return {form.editFileHead1.Text, form.editTitle1.Text, form.editWidthM1.Text, form.editHeightM1.Text, form.editWidthB1.Text, form.editHeightB1.Text,
                form.editStartPage1.Text, form.editEndPage1.Text, form.editPageOffset1.Text, form.editGoPage1.Text, form.editFirstLeftImg1.Text, form.editBG1.Text,
                form.editAlpha1.Text, form.cbBGAlign1.SelectedIndex, form.editMusic1.Text, form.editMp3Loop1.Text, form.editZineCatalog1.Text, form.editCover1.Text,
                form.editCover1B.Text, form.editMiddleAlpha.Text, form.cbZineType1.SelectedIndex, form.editUrl1.Text, form.editUrlSub1.Text, form.cbCrossDomain1.Checked,
                form.cbPageTuner.Checked, form.cbFlipSound1.Checked, form.cbAutoAdjust1.Checked, form.cbShowCatalogFirst1.Checked, form.cbPlayMusicOnload1.Checked,
                form.cbAutoFullScreen1.Checked}.Select(Function(v) CStr(v)).ToArray()
    End Function

    Private Sub FillFields()
        form.editFileHead1.Text = "ZINE"
        form.editTitle1.Text = "Spring"
        form.editWidthM1.Text = "400"
        form.editHeightM1.Text = "560"
        form.editWidthB1.Text = "900"
        form.editHeightB1.Text = "1260"
        form.editStartPage1.Text = "2"
        form.editEndPage1.Text = "9"
        form.editPageOffset1.Text = "3"
        form.editGoPage1.Text = "5"
        form.editFirstLeftImg1.Text = "left.jpg"
        form.editBG1.Text = "bg.jpg"
        form.editAlpha1.Text = "80"
        form.cbBGAlign1.SelectedIndex = 2
        form.editMusic1.Text = "song.mp3"
        form.editMp3Loop1.Text = "3"
        form.editCover1.Text = "cover.jpg"
        form.editCover1B.Text = "coverbig.jpg"
        form.editMiddleAlpha.Text = "30"
        form.cbPageTuner.Checked = False
        form.cbFlipSound1.Checked = False
        form.cbShowCatalogFirst1.Checked = True
        form.cbPlayMusicOnload1.Checked = True
        form.cbAutoFullScreen1.Checked = True
    End Sub

    <Fact>
    Public Sub OfflineSettingsSavedOpenAgainIntoTheSameFields()
        FillFields()
        ' The offline edition keeps no server address.
        form.editUrl1.Text = ""
        form.cbCrossDomain1.Checked = False
        Save()
        Dim saved As String() = Fields()

        OpenInNewWindow()

        Assert.Equal(saved, Fields())
        Assert.Equal(outDir & "/", form.editZineDir1.Text)
        Assert.Equal(xmlFile, form.llblXMLFile1.Text)
    End Sub

    <Fact>
    Public Sub OnlineSettingsWriteShowHtmlWithTheUrlsAndOpenAgainOnline()
        File.WriteAllText(Path.Combine(outDir, "play.exe"), "")
        Save()
        OpenInNewWindow()
        FillFields()
        form.cbZineType1.SelectedIndex = 1
        form.editUrl1.Text = "http://example.test"
        form.editUrlSub1.Text = "mag"
        form.cbCrossDomain1.Checked = True
        ' Full screen on start is for the offline edition only.
        form.cbAutoFullScreen1.Checked = False
        Save()
        Dim saved As String() = Fields()
        Assert.Equal("http://example.test/mag/bg.jpg", form.editBG1.Text)

        Dim show As String = File.ReadAllText(Path.Combine(outDir, "show.html"))
        Assert.Contains("data=""http://example.test/mag/torbeto.swf""", show)
        Assert.Contains("xml=http://example.test/mag/XML.xml", show)
        Assert.True(File.Exists(Path.Combine(outDir, "torbeto.swf")))
        Assert.False(File.Exists(Path.Combine(outDir, "play.exe")))

        OpenInNewWindow()
        Assert.Equal(saved, Fields())
    End Sub

    <Fact>
    Public Sub AnEmptyMiddleAlphaIsRefusedAndNothingIsSaved()
        form.editMiddleAlpha.Text = ""
        form.tcMain1.SelectedIndex = 1
        Dim messages = Answering(Sub() form.btnSaveXML1.PerformClick(), dialog:=form.SFD1, file:=xmlFile)

        Assert.Equal({"[中间透明]是电子杂志两页之间的立体效果透明度,这个参数必须是数字,并且介于0和100之间。"}, messages)
        Assert.False(File.Exists(xmlFile))
    End Sub

    <Fact>
    Public Sub SaveLeavesOutDefaultsAndWhatHasNoPlace()
        form.editPageOffset1.Text = "0"
        form.editMp3Loop1.Text = "4"
        form.editCover1B.Text = "coverbig.jpg"
        form.editMiddleAlpha.Text = "0"
        form.cbAutoFullScreen1.Checked = True
        form.cbZineType1.SelectedIndex = 1
        form.editUrl1.Text = "http://example.test/"
        form.editUrlSub1.Text = "mag"
        form.cbCrossDomain1.Checked = False
        Save()

        Dim setting As XmlElement = LoadSetting()
        ' No background, music, cover or offsets: no bgalign, mp3loop, zoomed cover, pageoffset;
        ' a middle alpha of 0, a page tuner that is on and full screen online are not written.
        Assert.Equal({"baseurl", "catalogxml", "filehead", "flippagesound", "autoadjust", "height1", "height2", "page1", "page2", "subpath", "title", "width1", "width2"}.OrderBy(Function(n) n),
                     setting.Attributes.Cast(Of XmlAttribute)().Select(Function(a) a.Name).OrderBy(Function(n) n))
    End Sub

    <Fact>
    Public Sub OpenKeepsOrDefaultsWhatTheFileLeavesOut()
        File.WriteAllText(xmlFile, "<Book><setting filehead=""BOOK"" mp3url=""a.mp3"" mp3loop=""0"" bgimg=""bg.jpg"" bgalign=""7"" /></Book>")
        form.cbZineType1.SelectedIndex = 1
        form.cbCrossDomain1.Checked = True
        form.cbPageTuner.Checked = False
        form.editMiddleAlpha.Text = "40"
        form.cbBGAlign1.SelectedIndex = 0
        form.tcMain1.SelectedIndex = 1
        ' A file that is no XML, has no Book root or an empty one changes nothing.
        Dim other As String = Path.Combine(outDir, "other.xml")
        For Each content In {"not xml", "<Other />", "<Book />"}
            File.WriteAllText(other, content)
            Answering(Sub() form.btnOpenXML1.PerformClick(), dialog:=form.OFD1, file:=other)
            Assert.Equal("40", form.editMiddleAlpha.Text)
        Next
        Answering(Sub() form.btnOpenXML1.PerformClick(), dialog:=form.OFD1, file:=xmlFile)

        ' No baseurl keeps the edition; a loop count below 1 becomes 1; an unknown alignment keeps
        ' the choice; missing flags clear, but the page tuner is on and the middle alpha is 0.
        Assert.Equal(1, form.cbZineType1.SelectedIndex)
        Assert.Equal("1", form.editMp3Loop1.Text)
        Assert.Equal(0, form.cbBGAlign1.SelectedIndex)
        Assert.False(form.cbCrossDomain1.Checked)
        Assert.True(form.cbPageTuner.Checked)
        Assert.Equal("0", form.editMiddleAlpha.Text)
    End Sub

    <Fact>
    Public Sub EditionSwitchRewritesThePathsAndSizesScaleTogether()
        form.editUrl1.Text = "http://example.test/"
        form.editUrlSub1.Text = "mag"
        form.editBG1.Text = "pics\bg"
        form.tcMain1.SelectedIndex = 1
        form.cbZineType1.SelectedIndex = 1
        Assert.Equal("http://example.test/mag/bg.jpg", form.editBG1.Text)
        Assert.True(form.editUrl1.Enabled And form.llblShowHTML1.Visible)
        Assert.Equal(1, form.cbImageQuality1.SelectedIndex)

        form.cbZineType1.SelectedIndex = 0
        Assert.Equal("bg.jpg", form.editBG1.Text)
        Assert.False(form.editUrl1.Enabled Or form.llblShowHTML1.Visible)
        Assert.Equal(2, form.cbImageQuality1.SelectedIndex)

        form.cbAutoScale1.Checked = True
        form.editWidthM1.Text = "600"
        form.editHeightM1.Text = "800"
        Raise(form.editWidthM1, "OnEnter")
        form.editWidthM1.Text = "900"
        Raise(form.editWidthM1, "OnLeave")
        Assert.Equal("1200", form.editHeightM1.Text)
    End Sub

    <Fact>
    Public Sub LinksHandTheMagazineFilesToTheirPrograms()
        Using recorder As New Recorder()
            Conversion.Convert(form, MakePdf(outDir, 1), outDir)
            ' The offline edition gets the viewer and its player, and no page.
            Assert.True(File.Exists(Path.Combine(outDir, "torbeto.swf")) And File.Exists(Path.Combine(outDir, "play.exe")))
            Assert.False(File.Exists(Path.Combine(outDir, "show.html")))
            recorder.Place(Path.Combine(outDir, "play.exe"))
            File.WriteAllText(Path.Combine(outDir, "show.html"), "")

            ClickLink(form.llblOpenDir1)
            ClickLink(form.llblShow1)
            form.tcMain1.SelectedIndex = 1
            ClickLink(form.llblShowXML1)
            ClickLink(form.llblShowCatalogXML1)
            ClickLink(form.llblShowHTML1)

            Dim expected = {"explorer.exe " & outDir & "/", "play.exe", "notepad.exe " & xmlFile, "notepad.exe " & outDir & "/catalog.xml", "notepad.exe " & outDir & "/show.html"}
            Assert.Equal(expected.OrderBy(Function(c) c), recorder.Calls(5).OrderBy(Function(c) c))
        End Using
    End Sub

    <Fact>
    Public Sub WebLinksOpenTheMakersPagesInTheBrowser()
        Using recorder As New Recorder()
            ClickLink(form.llblVersion1)
            Raise(form.pbLogo1, "OnClick")
            Raise(form.LinkLabel1, "OnClick")
            Assert.Equal({"xdg-open http://www.flipzine-maker.example/", "xdg-open http://www.flipzine-maker.example/", "xdg-open http://www.flipzine-maker.example/downloads.html"},
                         recorder.Calls(3).OrderBy(Function(c) c))
        End Using
    End Sub

    <Fact>
    Public Sub PackHandsTheMagazineFolderToThePacker()
        File.WriteAllText(xmlFile, "<Book />")
        form.editZineDir1.Text = outDir & "\"
        form.btnPacking1.PerformClick()

        WaitUntil(Function()
                      Try
                          Using zip = IO.Compression.ZipFile.OpenRead(outDir & ".zip")
                              Return zip.Entries.Any(Function(e) e.Name = "XML.xml")
                          End Using
                      Catch ex As Exception
                          Return False
                      End Try
                  End Function)
    End Sub

    Private Function LoadSetting() As XmlElement
        Dim doc As New XmlDocument
        doc.Load(xmlFile)
        Return doc.SelectSingleNode("Book/setting")
    End Function

End Class
