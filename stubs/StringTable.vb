''' <summary>
''' Stand-in for the table of hidden strings that the shipped build carried. It decodes nothing and
''' holds no text: every lookup returns its own number in invariant digits, so that different
''' hidden strings stay different. Two numbers are handed to framework calls that refuse any other
''' form, and get a blank of that form built from the number: a file-dialog filter and an address.
''' </summary>
Friend NotInheritable Class StringTable

    Private Sub New()
    End Sub

    Public Shared Function LookupString(ByVal id As Integer) As String
        Dim text As String = id.ToString(Globalization.CultureInfo.InvariantCulture)
        Select Case id
            Case 31841
                ' Used as a FileDialog.Filter, which must read "text|pattern".
                Return text & "|*.*"
            Case 9872
                ' Handed to WebRequest.Create, which needs an absolute address.
                Return "http://localhost/" & text
            Case Else
                Return text
        End Select
    End Function

End Class
