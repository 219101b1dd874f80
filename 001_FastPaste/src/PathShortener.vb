''' <summary>
''' Fits paths into a display length.
''' </summary>
Public MustInherit Class PathShortener

    Private Const Ellipsis As String = "..."

    ''' <summary>
    ''' A path longer than maxLength keeps its root and as many of its last parts as fit, with "..."
    ''' between: "C:\Users\me\Documents\Projects\Work.fp" at 30 gives "C:\...\Projects\Work.fp". A
    ''' file name that does not fit alone keeps its end.
    ''' </summary>
    Public Shared Function Shorten(ByVal path As String, ByVal maxLength As Integer) As String
        If path Is Nothing OrElse path.Length <= maxLength Then Return path

        Dim separator As Char = If(path.IndexOf("\"c) >= 0, "\"c, IO.Path.DirectorySeparatorChar)
        Dim parts As String() = path.Split(separator)
        Dim head As String = parts(0) & separator & Ellipsis
        Dim tail As String = String.Empty
        For i As Integer = parts.Length - 1 To 1 Step -1
            Dim candidate As String = separator & parts(i) & tail
            If head.Length + candidate.Length > maxLength Then Exit For
            tail = candidate
        Next
        If tail.Length > 0 Then Return head & tail

        Dim fileName As String = parts(parts.Length - 1)
        Return Ellipsis & fileName.Substring(Math.Max(0, fileName.Length - (maxLength - Ellipsis.Length)))
    End Function

End Class
