Friend Class FileNameCompare
    Implements IComparer

    ''' <summary>
    ''' Sorts by the number in the file name when both names have one, so page2 comes before
    ''' page12. Otherwise the full paths are compared as strings, ignoring case.
    ''' </summary>
    Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
        Dim name1 As String = _extractFileName(CType(x, String))
        Dim name2 As String = _extractFileName(CType(y, String))

        Dim xIdx As Decimal
        Dim yIdx As Decimal

        xIdx = Me.GetFNumber(name1)
        yIdx = Me.GetFNumber(name2)

        If (xIdx > 0 And yIdx > 0) Then
            Return xIdx.CompareTo(yIdx)
        End If

        Return System.String.Compare(CType(x, String), CType(y, String), True)

    End Function

    Public Function GetFNumber(ByVal str As String) As Decimal

        GetFNumber = 0
        ' Keeps only digits and dots, so "v2_p3.jpg" gives "23." and then 23. A name that
        ' leaves two dots, such as "1.2.jpg", fails the pattern and scores 0.
        str = System.Text.RegularExpressions.Regex.Replace(str, "[^\d.\d]", "") '把除非数字的字符替换成空

        If System.Text.RegularExpressions.Regex.IsMatch(str, "^[+-]?\d*[.]?\d*$") AndAlso IsNumeric(str) Then
            GetFNumber = Decimal.Parse(str)
        End If

    End Function

    ''' <summary>
    ''' Returns the text after the last '\' or '/'; a blank path gives "".
    ''' </summary>
    Public Function _extractFileName(ByVal path As String) As Object
        If (path.Trim() = "") Then
            Return ""
        End If

        Dim idx As Integer = path.LastIndexOfAny({"\"c, "/"c})
        If (idx < 0) Then
            Return path.Trim()
        End If

        Return path.Substring(idx + 1)
    End Function

End Class
