' Stand-in for Windows' explorer.exe: lists the folder it is given.
Module Explorer

    Sub Run(ByVal args As String())
        Dim dir As String = LocalPath(args(0))
        ShowText(dir, String.Join(Environment.NewLine, Directory.GetFileSystemEntries(dir).Select(Function(e) Path.GetFileName(e))))
    End Sub

End Module
