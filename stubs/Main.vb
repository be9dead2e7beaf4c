' Stand-ins for the outside programs that VELDETIX starts, which can't be had here (see README).
' One program does the plain work of the one whose name it was started under.
Module Main

    Sub Main(ByVal args As String())
        Select Case Path.GetFileNameWithoutExtension(LocalPath(Reflection.Assembly.GetEntryAssembly().Location)).ToLower()
            Case "play" : Play.Run()
            Case "explorer" : Explorer.Run(args)
            Case "notepad" : Notepad.Run(args)
            Case "mypacker" : MyPacker.Run(args)
            Case "xdg-open" : Browser.Run(args)
        End Select
    End Sub

    ''' <summary>Shows the text in a window of its own.</summary>
    Sub ShowText(ByVal title As String, ByVal text As String)
        Dim form As New Form With {.Text = title, .Width = 640, .Height = 480}
        form.Controls.Add(New TextBox With {.Multiline = True, .ReadOnly = True, .ScrollBars = ScrollBars.Both, .Dock = DockStyle.Fill, .Text = text})
        Application.Run(form)
    End Sub

    ''' <summary>The path with the '\' that VELDETIX writes turned into this machine's separator.</summary>
    Function LocalPath(ByVal p As String) As String
        Return p.Replace("\"c, Path.DirectorySeparatorChar)
    End Function

End Module
