Imports System.IO

Namespace ConvertPDF

    Public Class PDFConvert

        ''' <summary>
        ''' Renders one page of the PDF with Ghostscript into a new temporary TIFF file and returns
        ''' its path. A page that can't be rendered gives a path that does not exist. False gives
        ''' the colour TIFF that the page analysis reads; True a grey one.
        ''' </summary>
        Public Shared Function ConvertPdfToTiff(ByVal pdfFile As String, ByVal page As Integer, ByVal grayScale As Boolean) As String
            Dim tiffFile As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".tif")
            Dim device As String = If(grayScale, "tiffgray", "tiff24nc")
            Dim psi As New ProcessStartInfo("gs", "-q -dNOPAUSE -dBATCH -dSAFER -sDEVICE=" & device & " -r150 -dFirstPage=" & page & " -dLastPage=" & page & " -sOutputFile=""" & tiffFile & """ """ & pdfFile & """")
            psi.UseShellExecute = False
            psi.CreateNoWindow = True
            Try
                Using p As Process = Process.Start(psi)
                    p.WaitForExit()
                    If p.ExitCode <> 0 Then ImageUtil.DeleteFile(tiffFile)
                End Using
            Catch ex As System.ComponentModel.Win32Exception
                ' No Ghostscript: the page counts as not rendered.
            End Try
            Return tiffFile
        End Function

    End Class

End Namespace
