' Stand-in for MYPACKER.EXE, which packs a magazine into one EXE: packs the folder named in the first
' '|' field of its argument into one file, a zip beside that folder.
Module MyPacker

    Sub Run(ByVal args As String())
        Dim dir As String = LocalPath(args(0).Split("|"c)(0)).TrimEnd(Path.DirectorySeparatorChar)
        System.IO.File.Delete(dir & ".zip")
        IO.Compression.ZipFile.CreateFromDirectory(dir, dir & ".zip")
    End Sub

End Module
