Public Class StartTests

    <Fact>
    Public Sub MainWindowOpensWithItsDefaultsAndThreeTabs()
        Dim form As TorbetoForm = OpenMainForm()
        Try
            Assert.Equal(2, form.cbImageQuality1.SelectedIndex)
            Assert.Equal(0, form.cbZineType1.SelectedIndex)
            Assert.Equal(1, form.cbBGAlign1.SelectedIndex)
            Assert.Equal("", form.llblXMLFile1.Text)
            Assert.Equal({"PDF生成杂志", "杂志设置", "文件名调整"}, form.tcMain1.TabPages.Cast(Of TabPage).Select(Function(t) t.Text).ToArray())
            Assert.NotNull(form.pbLogo1.Image)
            Assert.NotNull(form.Icon)
            Assert.Contains("XML.xml", form.RichTextBox1.Text)
        Finally
            CloseAll()
        End Try
    End Sub

End Class
