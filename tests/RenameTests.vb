Imports System.Drawing

' Job 10: the 文件名调整 tab renames the listed page files.
Public Class RenameTests
    Implements IDisposable

    Private ReadOnly form As TorbetoForm = OpenMainForm()
    ' A folder name with a number and a dot, which sorting by the whole path gets wrong.
    Private ReadOnly dir As String = Path.Combine(NewDir(), "pages.v2")

    Public Sub New()
        Directory.CreateDirectory(dir)
        form.tcMain1.SelectedIndex = 2
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        CloseAll()
    End Sub

    ''' <summary>Makes the pages, each as tall as its number, and adds them through the dialog.</summary>
    Private Sub AddPages(ByVal ParamArray numbers As Integer())
        For Each n In numbers
            MakeJpg(Path.Combine(dir, "p" & n & ".jpg"), 10, 10 + n, Color.Red)
        Next
        Answering(Sub() form.btnAddFileRN1.PerformClick(), dialog:=form.OFD1, file:=String.Join(" ", numbers.Select(Function(n) """" & Path.Combine(dir, "p" & n & ".jpg") & """")))
    End Sub

    Private Sub SelectOnly(ByVal index As Integer)
        form.lvFileListRN1.SelectedItems.Clear()
        form.lvFileListRN1.Items(index).Selected = True
    End Sub

    Private Function Listed() As String()
        Return form.lvFileListRN1.Items.Cast(Of ListViewItem)().Select(Function(i) Path.GetFileName(i.Text.Replace("\", "/"))).ToArray()
    End Function

    Private Function Rename(ByVal head As String, ByVal fileEnd As String, ByVal start As String, ByVal ext As String) As List(Of String)
        form.editFileHeadRN1.Text = head
        form.editFileEndRN1.Text = fileEnd
        form.editFileStartNumRN1.Text = start
        form.editFileExtRN1.Text = ext
        Return Answering(Sub() form.btnStartRename1.PerformClick())
    End Function

    ''' <summary>The page number that made the file, from its height.</summary>
    Private Function PageIn(ByVal name As String) As Integer
        Return ImageSize(Path.Combine(dir, name)).Height - 10
    End Function

    <Fact>
    Public Sub ListedFilesAreMovedRemovedAndRenamedInTheirListOrder()
        AddPages(10, 3, 1, 2)
        Assert.Equal({"p1.jpg", "p2.jpg", "p3.jpg", "p10.jpg"}, Listed())
        SelectOnly(3)
        form.btnFileUpRN1.PerformClick()
        SelectOnly(0)
        form.btnFileDownRN1.PerformClick()
        Assert.Equal({"p2.jpg", "p1.jpg", "p10.jpg", "p3.jpg"}, Listed())
        SelectOnly(2)
        form.btnDelRN1.PerformClick()
        Assert.Equal({"p2.jpg", "p1.jpg", "p3.jpg"}, Listed())

        form.cbTorbetoTypeRN1.Checked = True
        Assert.Equal({"文件名批量调整成功。"}, Rename("BOOK", "m", "1", "jpg"))

        Assert.Equal({"BOOK001M.jpg", "BOOK002M.jpg", "BOOK003M.jpg"}, Listed())
        Assert.Equal({2, 1, 3}, Listed().Select(AddressOf PageIn))
        Assert.True(File.Exists(Path.Combine(dir, "p10.jpg")))

        ' From 2 the new names land on names the later files still hold.
        Rename("BOOK", "M", "2", "jpg")
        Assert.Equal({"BOOK002M.jpg", "BOOK003M.jpg", "BOOK004M.jpg"}, Listed())
        Assert.Equal({2, 1, 3}, Listed().Select(AddressOf PageIn))
        Assert.False(File.Exists(Path.Combine(dir, "BOOK001M.jpg")))

        form.btnClearRN1.PerformClick()
        Assert.Empty(Listed())
    End Sub

    <Fact>
    Public Sub NumbersArePaddedToThreeDigits()
        AddPages(1, 2)
        form.cbTorbetoTypeRN1.Checked = False
        Rename("Z", "_x", "99", "")
        Assert.Equal({"Z099_x", "Z100_x"}, Listed())
        Assert.Equal({1, 2}, Listed().Select(AddressOf PageIn))
    End Sub

    <Fact>
    Public Sub AWrongEndOrStartNumberIsRefused()
        AddPages(1)
        form.cbTorbetoTypeRN1.Checked = True
        Assert.Equal({"你选择了[TORBETO文件名标准],[文件名尾]必须是M或B。"}, Rename("BOOK", "X", "1", "jpg"))
        Assert.Equal({"请输入文件名开始数,文件名开始数必须为数字。"}, Rename("BOOK", "B", "one", "jpg"))
        Assert.Equal({"p1.jpg"}, Listed())
        Assert.True(File.Exists(Path.Combine(dir, "p1.jpg")))
    End Sub

End Class
