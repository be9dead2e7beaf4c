' Stand-in for Windows' notepad.exe: shows the file it is given.
Module Notepad

    Sub Run(ByVal args As String())
        Dim file As String = LocalPath(args(0))
        ShowText(Path.GetFileName(file), System.IO.File.ReadAllText(file))
    End Sub

End Module
