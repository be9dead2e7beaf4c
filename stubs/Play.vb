' Stand-in for play.exe, the offline magazine's player around the Flash viewer torbeto.swf: shows
' the magazine in its own folder, the title from its XML.xml and its pages.
Module Play

    Sub Run()
        Dim dir As String = Path.GetDirectoryName(LocalPath(Reflection.Assembly.GetEntryAssembly().Location))
        Dim doc As New Xml.XmlDocument
        doc.Load(Path.Combine(dir, "XML.xml"))
        Dim setting As Xml.XmlElement = doc.SelectSingleNode("Book/setting")
        Dim pages As New Text.StringBuilder
        For i As Integer = CInt(setting.GetAttribute("page1")) To CInt(setting.GetAttribute("page2"))
            Dim page As String = setting.GetAttribute("filehead") & i.ToString("000") & "M.jpg"
            pages.AppendLine(page & If(File.Exists(Path.Combine(dir, page)), "", "  (missing)"))
        Next
        ShowText(setting.GetAttribute("title"), pages.ToString())
    End Sub

End Module
