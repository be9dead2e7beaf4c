' Drives the program's windows as a user does: shows them, pumps their messages, answers their
' message boxes.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Module FormDriver

    ''' <summary>Opens the main window as the program does: its default instance, shown.</summary>
    Function OpenMainForm() As TorbetoForm
        Dim form As TorbetoForm = Global.VELDETIX.My.MyProject.Forms.TorbetoForm
        form.Show()
        Application.DoEvents()
        Return form
    End Function

    Sub CloseAll()
        Global.VELDETIX.My.MyProject.Forms.TorbetoForm.Close()
        Global.VELDETIX.My.MyProject.Forms.TorbetoForm.Dispose()
        Application.DoEvents()
    End Sub

    ''' <summary>Pumps the window's messages until the condition holds.</summary>
    Sub WaitUntil(ByVal condition As Func(Of Boolean), Optional ByVal seconds As Integer = 60)
        Dim limit As Date = Date.Now.AddSeconds(seconds)
        While Not condition() And Date.Now < limit
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        End While
        Assert.True(condition(), "timed out")
    End Sub

End Module

Module Conversion

    ''' <summary>
    ''' Fills the PDF file (or JPG folder) and the output folder, lets setup set the rest, presses 开始
    ''' and waits until the window gives its controls back.
    ''' </summary>
    Sub Convert(ByVal form As TorbetoForm, ByVal input As String, ByVal outDir As String, Optional ByVal setup As Action = Nothing)
        form.editPDFFile1.Text = input
        form.editZineDir1.Text = outDir
        If setup IsNot Nothing Then setup()
        form.btnStart1.PerformClick()
        Assert.False(form.btnStart1.Enabled)
        WaitUntil(Function() form.btnStart1.Enabled)
    End Sub

End Module
