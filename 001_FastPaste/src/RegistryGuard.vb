Imports System.Globalization
Imports System.Text

''' <summary>
''' Text helpers for the clipboard tools, the HTML export and the MRU list.
''' </summary>
Public MustInherit Class RegistryGuard

    Public Shared Function IsNullOrEmpty(ByVal value As String) As Boolean
        Return String.IsNullOrEmpty(value)
    End Function

    ''' <summary>
    ''' A text longer than maxLength is cut so that, with the ellipsis added, it is maxLength long.
    ''' </summary>
    Public Shared Function ShortText(ByVal value As String, ByVal maxLength As Integer, ByVal ellipsis As String) As String
        If value Is Nothing OrElse value.Length <= maxLength Then Return value
        Return value.Substring(0, Math.Max(0, maxLength - ellipsis.Length)) & ellipsis
    End Function

    Public Shared Function HtmlEncode(ByVal value As String) As String
        Return Net.WebUtility.HtmlEncode(value)
    End Function

    ''' <summary>
    ''' Every word starts with a capital and goes on in lower case. Nothing as culture uses the
    ''' current culture.
    ''' </summary>
    Public Shared Function ToTitleCase(ByVal value As String, ByVal culture As CultureInfo) As String
        If culture Is Nothing Then culture = CultureInfo.CurrentCulture
        Return culture.TextInfo.ToTitleCase(value.ToLower(culture))
    End Function

    ''' <summary>
    ''' The first letter of the text and of every sentence (after ".", "!" or "?" and white space)
    ''' becomes a capital; the other letters become lower case unless keepCapitals is set.
    ''' </summary>
    Public Shared Function ToSentenceCase(ByVal value As String, ByVal keepCapitals As Boolean) As String
        Dim result As New StringBuilder(value.Length)
        Dim sentenceStart As Boolean = True
        Dim endMarkSeen As Boolean = False
        For Each ch As Char In value
            If Char.IsLetterOrDigit(ch) Then
                If sentenceStart Then
                    ch = Char.ToUpper(ch, CultureInfo.CurrentCulture)
                    sentenceStart = False
                ElseIf Not keepCapitals Then
                    ch = Char.ToLower(ch, CultureInfo.CurrentCulture)
                End If
                endMarkSeen = False
            ElseIf ch = "."c OrElse ch = "!"c OrElse ch = "?"c Then
                endMarkSeen = True
            ElseIf Char.IsWhiteSpace(ch) AndAlso endMarkSeen Then
                sentenceStart = True
            End If
            result.Append(ch)
        Next
        Return result.ToString()
    End Function

    ''' <summary>
    ''' Letters lose their accents: "Crème brûlée" becomes "Creme brulee".
    ''' </summary>
    Public Shared Function RemoveDiacritics(ByVal value As String) As String
        Dim result As New StringBuilder(value.Length)
        For Each ch As Char In value.Normalize(NormalizationForm.FormD)
            If CharUnicodeInfo.GetUnicodeCategory(ch) <> UnicodeCategory.NonSpacingMark Then result.Append(ch)
        Next
        Return result.ToString().Normalize(NormalizationForm.FormC)
    End Function

    ''' <summary>
    ''' The text backwards; a letter with combining accents stays one character.
    ''' </summary>
    Public Shared Function Reverse(ByVal value As String) As String
        Return StrReverse(value)
    End Function

End Class
