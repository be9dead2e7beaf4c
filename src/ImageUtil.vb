Imports iTextSharp.text.pdf

Public Class ImageUtil

    ''' <summary>
    ''' Returns the number of pages of the PDF file.
    ''' </summary>
    Public Shared Function GetImageFrameCount(ByVal file As String) As Integer
        Dim reader As New PdfReader(file)
        Try
            Return reader.NumberOfPages
        Finally
            reader.Close()
        End Try
    End Function

    Public Shared Sub DeleteFile(ByVal file As String)
        If System.IO.File.Exists(file) Then
            System.IO.File.Delete(file)
        End If
    End Sub

End Class
