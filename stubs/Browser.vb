' Stand-in for the web browser, started as xdg-open: shows the address it is given.
Module Browser

    Sub Run(ByVal args As String())
        ShowText("Browser", args(0))
    End Sub

End Module
