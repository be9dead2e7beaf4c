Partial Public Class TorbetoForm
    Inherits System.Windows.Forms.Form

#Region "公共控制"


    Private Sub llblShowHTML1_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llblShowHTML1.LinkClicked
        If _outputDir = "" Or Not System.IO.Directory.Exists(_outputDir) Then
            editZineDir1.Text = _fullPathCheck(editZineDir1.Text, "\")
            If editZineDir1.Text.Trim() <> "" And System.IO.Directory.Exists(editZineDir1.Text) Then
                _outputDir = editZineDir1.Text
            End If
        End If

        ' No separator is added here, so _outputDir must end with "\" for the path to point inside
        ' the folder.
        Dim sHtml As String = _outputDir + "show.html"
        If System.IO.File.Exists(sHtml) Then
            ' Mono reads a '\' in a program's arguments as an escape: the path gets this machine's separator.
            System.Diagnostics.Process.Start("notepad.exe", Replace(sHtml, "\", IO.Path.DirectorySeparatorChar))
        Else
            _showMessage("文件[" + _outputDir + "show.html]不存在。用户在生成[在线版]时，VELDETIX会自动生成HTML文件。")
        End If
    End Sub
    Private Function stopProc() As Boolean
        If Not _tProc1 Is Nothing Then
            If _tProc1.IsAlive Then
                ' The flag is set before Abort so the worker loop can see that the stop was
                ' requested.
                _bStopProc = True
                _tProc1.Abort()
            End If
        End If

        ' Always returns True, even when no worker thread exists.
        Return True
    End Function
    Private Sub btnStop1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStop1.Click
        stopProc()
    End Sub
#End Region


#Region "快捷键"
    Private Sub editWidthM1_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles editWidthM1.Enter, editHeightM1.Enter, editWidthB1.Enter, editHeightB1.Enter
        Dim sTemp As String = CType(sender, TextBox).Text.Trim()
        If sTemp <> "" And IsNumeric(sTemp) Then
            If CInt(sTemp) > 0 Then
                _iTempVal = CInt(sTemp)
            End If
        Else
            ' Zero here makes _autoScaleSize skip scaling for an empty or non-numeric starting
            ' value.
            _iTempVal = 0
        End If

    End Sub
    Private Sub _autoScaleSize(ByVal inp As TextBox, ByVal oup As TextBox)
        If Not Me.cbAutoScale1.Checked Then
            Return
        End If

        If _iTempVal <= 0 Then
            Return
        End If

        If Not (IsNumeric(inp.Text) And IsNumeric(oup.Text)) = True Then
            Return
        End If

        If CInt(inp.Text) <= 0 Or CInt(oup.Text) <= 0 Then
            Return
        End If

        Dim fTempNum As Single
        ' _iTempVal holds this box's value from when it got focus, so the other box is scaled by
        ' new/old. Example: width 600 changed to 900 with height 800 gives 800 * 1.5 = 1200.
        fTempNum = CInt(inp.Text) / _iTempVal
        oup.Text = CInt((CInt(oup.Text) * fTempNum))
    End Sub
    Private Sub editWidthM1_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles editWidthM1.Leave
        _autoScaleSize(editWidthM1, editHeightM1)
    End Sub
    Private Sub editHeightM1_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles editHeightM1.Leave
        _autoScaleSize(editHeightM1, editWidthM1)

    End Sub
    Private Sub editWidthB1_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles editWidthB1.Leave
        _autoScaleSize(editWidthB1, editHeightB1)

    End Sub
    Private Sub editHeightB1_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles editHeightB1.Leave
        _autoScaleSize(editHeightB1, editWidthB1)

    End Sub


    Private Sub cbAutoDelWhite1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbAutoDelWhite1.CheckedChanged
        ' The two white-border options exclude each other. Clearing the other box does not loop
        ' back, because each handler acts only when its box becomes checked.
        If cbAutoDelWhite1.Checked Then
            Me.cbDelWhite1.Checked = False
        End If
    End Sub
    Private Sub cbDelWhite1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbDelWhite1.CheckedChanged
        If cbDelWhite1.Checked Then
            Me.cbAutoDelWhite1.Checked = False
        End If
    End Sub
    Private Sub TorbetoForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Stops any running worker so it does not outlive the form.
        stopProc()
    End Sub
    Private Sub cbImageQuality1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbImageQuality1.SelectedIndexChanged
        ' Only the fifth entry shows the custom quality slider.
        If cbImageQuality1.SelectedIndex = 4 Then
            Me.tbImageQuality1.Visible = True
            Me.lblQualityPercent1.Visible = True
        Else
            Me.tbImageQuality1.Visible = False
            Me.lblQualityPercent1.Visible = False
        End If
    End Sub
    Private Sub rbFileType1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbFileType2.CheckedChanged, rbFileType1.CheckedChanged
        ' Page range and white-border options apply only to PDF input, so they are disabled for a
        ' JPG folder.
        If rbFileType1.Checked Then
            lblFileType1.Text = "PDF文件:"
            Me.editFirstPageStart1.Enabled = True
            Me.editLastPage1.Enabled = True
            Me.cbAutoDelWhite1.Enabled = True
            Me.cbDelWhite1.Enabled = True
        Else
            lblFileType1.Text = "JPG目录:"
            Me.editFirstPageStart1.Enabled = False
            Me.editLastPage1.Enabled = False
            Me.cbAutoDelWhite1.Enabled = False
            Me.cbDelWhite1.Enabled = False
        End If
    End Sub
    Private Sub tbImageQuality1_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbImageQuality1.Scroll

        ' Each slider step is 5%, e.g. a value of 16 shows "80%".
        lblQualityPercent1.Text = (tbImageQuality1.Value * 5).ToString + "%"

    End Sub
    Private Sub cbAdvSetting1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbAdvSetting1.CheckedChanged
        If cbAdvSetting1.Checked Then
            Me.btnAdvSetting1.Enabled = True
        Else
            Me.btnAdvSetting1.Enabled = False
        End If
    End Sub
    Private Sub btnAdvSetting1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdvSetting1.Click
        AdvSettingForm1.ShowDialog()
    End Sub
#End Region

#Region "7.文件重命名"

    Private Sub btnSelDirRN1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
    Private Sub btnAddFileRN1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddFileRN1.Click
        OFD1.Filter = "JPG文件(*.JPG)|*.JPG|SWF文件(*.SWF)|*.SWF|MP3文件(*.MP3)|*.MP3|XML文件(*.XML)|*.XML|所有文件(*.*)|*.*"
        OFD1.Multiselect = True
        If OFD1.ShowDialog() <> Windows.Forms.DialogResult.OK Then
            Exit Sub
        End If

        Dim mycomparer As IComparer
        Dim mySortArray As String() = OFD1.FileNames
        mycomparer = New FileNameCompare
        ' Names are sorted with FileNameCompare before they are added. New files are appended
        ' after any already in the list.
        Array.Sort(mySortArray, mycomparer)
        For i As Integer = 0 To OFD1.FileNames.Length - 1
            lvFileListRN1.Items.Add(mySortArray(i))
        Next
    End Sub
    Private Sub btnClearRN1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClearRN1.Click
        lvFileListRN1.Items.Clear()
    End Sub
    Private Sub btnDelRN1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelRN1.Click
        If lvFileListRN1.SelectedItems.Count <= 0 Then
            Exit Sub
        End If

        Dim iIndex As Integer
        ' The first selected index is read before removal, so the item above it can be selected
        ' afterwards. When the first selected item was at index 0, nothing is selected.
        iIndex = lvFileListRN1.SelectedItems.Item(0).Index
        ' Removal runs backwards because SelectedItems shrinks with each Remove.
        For i As Integer = lvFileListRN1.SelectedItems.Count - 1 To 0 Step -1
            lvFileListRN1.SelectedItems.Item(i).Remove()
        Next

        If iIndex > 0 Then
            lvFileListRN1.Items.Item(iIndex - 1).Selected = True
        End If
        lvFileListRN1.Focus()
    End Sub
    Private Sub btnFileUpRN1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFileUpRN1.Click
        If lvFileListRN1.Items.Count <= 0 Then
            Exit Sub
        End If

        If lvFileListRN1.SelectedItems.Count <= 0 Or lvFileListRN1.SelectedItems.Count > 1 Then
            Exit Sub
        End If

        If lvFileListRN1.SelectedIndices.Item(0) <= 0 Then
            Exit Sub
        End If

        Dim iCurIndex As Integer
        Dim sTemp As String
        iCurIndex = lvFileListRN1.SelectedIndices.Item(0)
        sTemp = lvFileListRN1.SelectedItems.Item(0).Text
        ' Only the texts of the two items are swapped, so the selection stays at the same index
        ' and does not follow the moved file.
        lvFileListRN1.SelectedItems.Item(0).Text = lvFileListRN1.Items.Item(iCurIndex - 1).Text
        lvFileListRN1.Items.Item(iCurIndex - 1).Text = sTemp
    End Sub
    Private Sub btnFileDownRN1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFileDownRN1.Click
        If lvFileListRN1.Items.Count <= 0 Then
            Exit Sub
        End If

        If lvFileListRN1.SelectedItems.Count <= 0 Or lvFileListRN1.SelectedItems.Count > 1 Then
            Exit Sub
        End If

        If lvFileListRN1.SelectedIndices.Item(0) >= lvFileListRN1.Items.Count - 1 Then
            Exit Sub
        End If

        Dim iCurIndex As Integer
        Dim sTemp As String
        iCurIndex = lvFileListRN1.SelectedIndices.Item(0)
        sTemp = lvFileListRN1.SelectedItems.Item(0).Text
        lvFileListRN1.SelectedItems.Item(0).Text = lvFileListRN1.Items.Item(iCurIndex + 1).Text
        lvFileListRN1.Items.Item(iCurIndex + 1).Text = sTemp
    End Sub
    Public Function GetFNumber(ByVal str As String) As Decimal
        GetFNumber = 0

        ' Every character but digits and '.' is removed, so "p012M" leaves "012" and gives 12. A
        ' string that does not form one number, such as "1.2.3", returns 0.
        str = System.Text.RegularExpressions.Regex.Replace(str, "[^\d.\d]", "")

        '如果是数字，则转换为Decimal类型
        If System.Text.RegularExpressions.Regex.IsMatch(str, "^[+-]?\d*[.]?\d*$") AndAlso _
                    IsNumeric(str) Then
            GetFNumber = Decimal.Parse(str)
        End If
    End Function
    Private Function _checkRename() As Boolean
        _checkRename = False
        If lvFileListRN1.Items.Count <= 0 Then
            MessageBox.Show("请添加需要重命名的文件。", "提示" + _logoString, MessageBoxButtons.OK, MessageBoxIcon.Information)

            Exit Function
        End If

        ' Trimmed values are written back to the boxes, because the rename step reads the boxes
        ' directly.
        editFileHeadRN1.Text = editFileHeadRN1.Text.Trim()
        editFileEndRN1.Text = editFileEndRN1.Text.Trim()
        editFileStartNumRN1.Text = editFileStartNumRN1.Text.Trim()
        editFileExtRN1.Text = editFileExtRN1.Text.Trim()

        If cbTorbetoTypeRN1.Checked Then
            If editFileHeadRN1.Text = "" Then
                MessageBox.Show("请输入文件名头。", "提示" + _logoString, MessageBoxButtons.OK, MessageBoxIcon.Information)
                editFileHeadRN1.Focus()
                Exit Function
            End If

            If editFileEndRN1.Text = "" Then
                MessageBox.Show("请输入文件名尾。", "提示" + _logoString, MessageBoxButtons.OK, MessageBoxIcon.Information)
                editFileEndRN1.Focus()
                Exit Function
            End If

            ' Under the TORBETO naming option, the name end is uppercased and must be exactly M
            ' or B.
            editFileEndRN1.Text = editFileEndRN1.Text.ToUpper()
            If editFileEndRN1.Text <> "M" And editFileEndRN1.Text <> "B" Then
                MessageBox.Show("你选择了[TORBETO文件名标准],[文件名尾]必须是M或B。", "提示" + _logoString, MessageBoxButtons.OK, MessageBoxIcon.Information)
                editFileEndRN1.Focus()
                editFileEndRN1.SelectAll()
                Exit Function
            End If

            If editFileExtRN1.Text = "" Then
                MessageBox.Show("请输入文件扩展名。", "提示" + _logoString, MessageBoxButtons.OK, MessageBoxIcon.Information)
                editFileExtRN1.Focus()
                Exit Function
            End If

            editFileExtRN1.Text = editFileExtRN1.Text.ToLower()
        End If

        If editFileStartNumRN1.Text = "" Or Not IsNumeric(editFileStartNumRN1.Text) Then
            MessageBox.Show("请输入文件名开始数,文件名开始数必须为数字。", "提示" + _logoString, MessageBoxButtons.OK, MessageBoxIcon.Information)
            editFileStartNumRN1.Focus()
            editFileStartNumRN1.SelectAll()
            Exit Function

        ElseIf CInt(editFileStartNumRN1.Text) < 0 Then
            MessageBox.Show("文件名开始数应大于零。", "提示" + _logoString, MessageBoxButtons.OK, MessageBoxIcon.Information)
            editFileStartNumRN1.Focus()
            editFileStartNumRN1.SelectAll()
            Exit Function

        End If

        ' A leading dot is added when missing, e.g. "jpg" becomes ".jpg".
        If editFileExtRN1.Text <> "" Then
            If editFileExtRN1.Text(0) <> "." Then
                editFileExtRN1.Text = "." + editFileExtRN1.Text
            End If
        End If

        Return True

    End Function
    Private Sub btnStartRename1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStartRename1.Click
        If Not _checkRename() Then
            Exit Sub
        End If

        Dim iPageTotal As Integer
        Dim sFileEnd As String
        Dim sFileExt As String
        sFileEnd = editFileEndRN1.Text
        sFileExt = editFileExtRN1.Text

        Dim iPageNum As Integer
        Dim iTempPageNum As Integer
        Dim sDir As String
        Dim sTemp As String
        Dim sTempNew As String
        Dim sFileName As String

        Dim aSort() As String
        Dim aNew() As String
        Dim iFirstFileNum As Integer

        ReDim aSort(lvFileListRN1.Items.Count)
        ReDim aNew(lvFileListRN1.Items.Count)
        ' The first listed file's number decides the rename direction below, e.g. "p012M.jpg"
        ' gives 12.
        iFirstFileNum = CInt(GetFNumber(_extractFileName(lvFileListRN1.Items.Item(0).Text())))

        iTempPageNum = 0
        iPageTotal = 0
        iPageNum = CInt(editFileStartNumRN1.Text)
        For i As Integer = 0 To lvFileListRN1.Items.Count - 1
            sTemp = lvFileListRN1.Items.Item(i).Text
            sFileName = _extractFileName(sTemp)
            sDir = _extractFilePath(sTemp)

            If Not System.IO.File.Exists(sTemp) Then
                Continue For
            End If

            ' Missing files are skipped without using up a number, so the new names stay
            ' consecutive. Only the first iPageTotal slots of aSort and aNew are filled.
            aSort(iTempPageNum) = sTemp

            ' Numbers are zero-padded to three digits, e.g. 7 becomes "007", 42 becomes "042" and
            ' 123 stays "123". From 1000 on, names grow to four digits.
            If iPageNum < 10 Then
                sTempNew = sDir + "\" + editFileHeadRN1.Text + "00" + CStr(iPageNum) + sFileEnd + sFileExt
            ElseIf iPageNum < 100 Then
                sTempNew = sDir + "\" + editFileHeadRN1.Text + "0" + CStr(iPageNum) + sFileEnd + sFileExt
            Else
                sTempNew = sDir + "\" + editFileHeadRN1.Text + CStr(iPageNum) + sFileEnd + sFileExt
            End If

            aSort(iTempPageNum) = sTemp
            aNew(iTempPageNum) = sTempNew
            iTempPageNum = iTempPageNum + 1
            iPageTotal = iPageTotal + 1
            iPageNum = iPageNum + 1
        Next

        ' iPageNum now stands one past the last new number. When the first listed file's number is
        ' below it, new names can land on names later files still hold, so renaming runs from the
        ' last file back. Example: 001M..003M starting at 2 becomes 002M..004M, and 003M must
        ' become 004M before 002M can become 003M.
        If iFirstFileNum < iPageNum Then
            For i As Integer = iPageTotal - 1 To 0 Step -1
                Rename(aSort(i), aNew(i))
            Next
        Else
            For i As Integer = 0 To iPageTotal - 1
                Rename(aSort(i), aNew(i))
            Next
        End If

        lvFileListRN1.Items.Clear()
        For i As Integer = 0 To iPageTotal - 1
            lvFileListRN1.Items.Add(aNew(i))
        Next
        MessageBox.Show("文件名批量调整成功。", "提示" + _logoString, MessageBoxButtons.OK, MessageBoxIcon.Information)

    End Sub

    Public Function _extractFileName(ByVal path As String) As Object
        If path.Trim() = "" Then
            Return ""
        End If

        ' 找至后一个"\"或"/"位置
        If path.LastIndexOfAny({"\"c, "/"c}) < 0 Then
            Return path.Trim()
        End If

        Return path.Substring(path.LastIndexOfAny({"\"c, "/"c}) + 1)

    End Function

    Public Function _extractFilePath(ByVal path As String) As Object
        If path.Trim() = "" Then
            Return ""
        End If

        ' 找至后一个"\"或"/"位置
        If path.LastIndexOfAny({"\"c, "/"c}) < 0 Then
            Return path.Trim()
        End If

        ' Mid is 1-based, so a length of LastIndexOf drops the final separator, e.g. "C:\z\a.jpg" gives
        ' "C:\z".
        Return Mid(path, 1, path.LastIndexOfAny({"\"c, "/"c}))

    End Function


#End Region

#Region "8.软件打包"
    Private Sub btnPacking1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPacking1.Click
        Dim sCmd As String
        ' The packer gets one quoted argument of fields split by "|", in a fixed order: magazine
        ' folder, an empty second field, the swf name, then fixed values.
        sCmd = """" + editZineDir1.Text + "|"
        sCmd = sCmd + "|"
        sCmd = sCmd + "torbeto.swf|"
        sCmd = sCmd + "4|"
        sCmd = sCmd + "1|"
        sCmd = sCmd + "1|"
        sCmd = sCmd + "1"""

        System.Diagnostics.Process.Start(Application.StartupPath + "\MYPACKER.EXE", sCmd)
    End Sub
#End Region

End Class
