Imports System.Drawing
Imports System.Drawing.Imaging

' Input made for the tests: PDFs drawn by Ghostscript, JPG pages, scratch folders.
Module TestData

    ''' <summary>
    ''' A PDF of the given pages, 420 x 595 points each, white but for a box 300 x 435 points at 60, 80,
    ''' red on its left half and blue on its right, with the page number; from 5 pages on, four bookmarks, two nested.
    ''' </summary>
    Function MakePdf(ByVal dir As String, ByVal pages As Integer) As String
        Dim ps As String = Path.Combine(dir, "in.ps")
        Dim pdf As String = Path.Combine(dir, "in.pdf")
        Dim bookmarks As String = If(pages < 5, "", "[/Count 2 /Title (Part A) /Page 2 /OUT pdfmark [/Title (Chapter 1) /Page 3 /OUT pdfmark " &
                                                  "[/Title (Chapter 2) /Page 4 /OUT pdfmark [/Title (Part B) /Page 5 /OUT pdfmark")
        File.WriteAllText(ps, String.Join(vbLf,
            "%!PS", "<< /PageSize [420 595] >> setpagedevice", bookmarks,
            "1 1 " & pages & " { /n exch def",
            "0.8 0.1 0.1 setrgbcolor 60 80 150 435 rectfill 0.1 0.1 0.8 setrgbcolor 210 80 150 435 rectfill",
            "1 1 1 setrgbcolor /Helvetica findfont 60 scalefont setfont 180 280 moveto n 3 string cvs show",
            "showpage } for"))
        Process.Start("gs", "-q -dNOPAUSE -dBATCH -dSAFER -sDEVICE=pdfwrite -sOutputFile=" & pdf & " " & ps).WaitForExit()
        Return pdf
    End Function

    ''' <summary>A JPG page of one colour.</summary>
    Sub MakeJpg(ByVal file As String, ByVal width As Integer, ByVal height As Integer, ByVal colour As Color)
        Using bmp As New Bitmap(width, height), g As Graphics = Graphics.FromImage(bmp)
            g.Clear(colour)
            bmp.Save(file, ImageFormat.Jpeg)
        End Using
    End Sub

    ''' <summary>A new empty folder, with the path as Mono's dialogs give it.</summary>
    Function NewDir() As String
        Dim dir As String = Path.Combine(Path.GetTempPath(), "veldetix-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(dir)
        Return dir
    End Function

    Function ImageSize(ByVal file As String) As Size
        Using img As Image = Image.FromFile(file)
            Return img.Size
        End Using
    End Function

    Function PixelAt(ByVal file As String, ByVal x As Integer, ByVal y As Integer) As Color
        Using bmp As New Bitmap(file)
            Return bmp.GetPixel(x, y)
        End Using
    End Function

End Module
