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

    ''' <summary>
    ''' Runs the action and answers what it opens over the window: each message box with the answer,
    ''' the file dialog with the file (or several, each in quotes). Returns the messages shown.
    ''' </summary>
    Function Answering(ByVal action As Action, Optional ByVal answer As DialogResult = DialogResult.OK, Optional ByVal dialog As FileDialog = Nothing, Optional ByVal file As String = Nothing) As List(Of String)
        Dim messages As New List(Of String)
        Dim answered As New HashSet(Of Form)
        Using timer As New Timer With {.Interval = 100}
            AddHandler timer.Tick,
                Sub()
                    timer.Stop()
                    For Each box As Form In Application.OpenForms.Cast(Of Form)().Where(Function(f) f.Visible And f.GetType().Name = "MessageBoxForm").ToList()
                        If answered.Add(box) Then
                            messages.Add(CStr(PrivateField(box, "msgbox_text")))
                            box.DialogResult = answer
                        End If
                    Next
                    If dialog IsNot Nothing AndAlso CType(PrivateField(dialog, "form", GetType(CommonDialog)), Form).Visible Then
                        CType(PrivateField(dialog, "fileNameComboBox", GetType(FileDialog)), ComboBox).Text = file
                        CType(PrivateField(dialog, "openSaveButton", GetType(FileDialog)), Button).PerformClick()
                    End If
                    timer.Start()
                End Sub
            timer.Start()
            action()
        End Using
        Return messages
    End Function

    Private Function PrivateField(ByVal owner As Object, ByVal name As String, Optional ByVal type As Type = Nothing) As Object
        Return If(type, owner.GetType()).GetField(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(owner)
    End Function

    ''' <summary>Clicks a link of a link label as the mouse does.</summary>
    Sub ClickLink(ByVal link As LinkLabel)
        GetType(LinkLabel).GetMethod("OnLinkClicked", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(link, {New LinkLabelLinkClickedEventArgs(link.Links(0))})
    End Sub

    ''' <summary>Raises an event of the control as the mouse or the keyboard does, by its On method.</summary>
    Sub Raise(ByVal control As Control, ByVal method As String)
        GetType(Control).GetMethod(method, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(control, {EventArgs.Empty})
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

''' <summary>
''' Puts programs named like the outside ones that the program starts at the front of PATH, or where
''' given: each only writes its name and what it was given to a log.
''' </summary>
Class Recorder
    Implements IDisposable

    Private ReadOnly dir As String = NewDir()
    Private ReadOnly log As String = Path.Combine(dir, "log.txt")
    Private ReadOnly oldPath As String = Environment.GetEnvironmentVariable("PATH")

    Public Sub New()
        For Each name In {"explorer.exe", "notepad.exe", "xdg-open"}
            Place(Path.Combine(dir, name))
        Next
        Environment.SetEnvironmentVariable("PATH", dir & ":" & oldPath)
    End Sub

    Public Sub Place(ByVal file As String)
        System.IO.File.WriteAllText(file, "#!/bin/sh" & vbLf & "echo ""$(basename ""$0"") $*"" >> '" & log & "'" & vbLf)
        Process.Start("chmod", "+x " & file).WaitForExit()
    End Sub

    ''' <summary>Waits for the count of calls and returns them.</summary>
    Public Function Calls(ByVal count As Integer) As String()
        WaitUntil(Function() System.IO.File.Exists(log) AndAlso System.IO.File.ReadAllLines(log).Length >= count, 20)
        Return System.IO.File.ReadAllLines(log).Select(Function(line) line.Trim()).ToArray()
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Environment.SetEnvironmentVariable("PATH", oldPath)
    End Sub

End Class
