Imports System.Xml
Imports iTextSharp.text.pdf
Imports System.util

Public Class iTextSharpUtil

    ''' <summary>
    ''' Appends the PDF's bookmarks under the document's root as nested item elements, each with its
    ''' title and its page counted in the magazine's pages: the PDF page firstPageStart is page 1.
    ''' Steps pb once per bookmark, on the thread of its window.
    ''' </summary>
    Public Shared Sub BuildBookmarkXMLFromPDF(ByVal pdfFile As String, ByVal doc As XmlDocument, ByVal firstPageStart As Integer, ByVal pb As ProgressBar)
        Dim reader As New PdfReader(pdfFile)
        Try
            Dim bookmarks As IList(Of INullValueDictionary(Of String, Object)) = SimpleBookmark.GetBookmark(reader)
            If bookmarks IsNot Nothing Then
                _appendBookmarks(bookmarks, doc.DocumentElement, firstPageStart, pb)
            End If
        Finally
            reader.Close()
        End Try
    End Sub

    Private Shared Sub _appendBookmarks(ByVal bookmarks As IList(Of INullValueDictionary(Of String, Object)), ByVal parent As XmlElement, ByVal firstPageStart As Integer, ByVal pb As ProgressBar)
        For Each bookmark As INullValueDictionary(Of String, Object) In bookmarks
            Dim item As XmlElement = parent.OwnerDocument.CreateElement("item")
            item.SetAttribute("title", CStr(bookmark("Title")))
            ' "Page" reads like "3 XYZ 0 792 0": the PDF page comes first.
            Dim page As String = CStr(bookmark("Page"))
            If page <> "" Then
                item.SetAttribute("page", CStr(CInt(page.Split(" "c)(0)) - firstPageStart + 1))
            End If
            parent.AppendChild(item)
            pb.Invoke(New MethodInvoker(AddressOf pb.PerformStep))

            Dim kids As IList(Of INullValueDictionary(Of String, Object)) = bookmark("Kids")
            If kids IsNot Nothing Then
                _appendBookmarks(kids, item, firstPageStart, pb)
            End If
        Next
    End Sub

End Class
