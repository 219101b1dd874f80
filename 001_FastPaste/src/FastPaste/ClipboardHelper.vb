Namespace FastPaste
''' <summary>
''' Text and data on the system clipboard.
''' </summary>
Public MustInherit Class ClipboardHelper

    ''' <summary>
    ''' The clipboard text, or Nothing when it holds none.
    ''' </summary>
    Public Shared Function GetText() As String
        If Not Clipboard.ContainsText() Then Return Nothing
        Return Clipboard.GetText()
    End Function

    ''' <summary>
    ''' Puts the text on the clipboard; an empty text clears it. False when the clipboard could not
    ''' be opened.
    ''' </summary>
    Public Shared Function CopyText(ByVal text As String) As Boolean
        Try
            If String.IsNullOrEmpty(text) Then
                Clipboard.Clear()
            Else
                Clipboard.SetText(text)
            End If
            Return True
        Catch ex As Runtime.InteropServices.ExternalException
            Trace.WriteLine(ex.ToString)
            Return False
        End Try
    End Function

    Public Shared Sub ClearText()
        Clipboard.Clear()
    End Sub

    ''' <summary>
    ''' Clears the clipboard.
    ''' </summary>
    Public Shared Sub Clear()
        ClearText()
    End Sub

    ''' <summary>
    ''' Puts the data on the clipboard, where it stays after the program exits.
    ''' </summary>
    Public Shared Sub SetDataObject(ByVal data As DataObject)
        Clipboard.SetDataObject(data, True)
    End Sub

End Class
End Namespace
