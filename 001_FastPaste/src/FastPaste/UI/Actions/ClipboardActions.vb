' Applies text transforms to the clipboard and puts date and time stamps on it, all through
' ClipboardHelper. Each transform reads the clipboard text, changes it, writes the result back
' with CopyText and returns CopyText's success flag. The single shared object is reached through
' Instance.
Namespace FastPaste.UI.Actions
Public Class ClipboardActions

    Private Shared _instance As ClipboardActions

    ''' <summary>
    ''' Creates the object on the first call and returns that same object on every later call; the
    ''' private constructor leaves this as the only way to get one.
    ''' </summary>
    Public Shared Function Instance() As ClipboardActions
        If _instance Is Nothing Then
            _instance = New ClipboardActions
        End If
        Return _instance
    End Function

    Private Sub New()

    End Sub

    Public Function ToLowerCase() As Boolean
        Dim val As String = ClipboardHelper.GetText()

        ' VB treats Nothing as an empty string when comparing strings, so a missing and an empty
        ' clipboard text both skip the conversion and are written back unchanged.
        If val <> Nothing Then val = val.ToLower()

        Return ClipboardHelper.CopyText(val)
    End Function

    Public Function ToUpperCase() As Boolean
        Dim val As String = ClipboardHelper.GetText()

        If val <> Nothing Then val = val.ToUpper()

        Return ClipboardHelper.CopyText(val)
    End Function


    Public Function ToTitleCase() As Boolean
        Dim val As String = ClipboardHelper.GetText()

        If val <> Nothing Then val = RegistryGuard.ToTitleCase(val, Nothing)

        Return ClipboardHelper.CopyText(val)
    End Function

    Public Function ToSentenceCase() As Boolean
        Dim val As String = ClipboardHelper.GetText()

        ' Whether existing capitals are kept is read from the user setting on every call.
        If val <> Nothing Then val = RegistryGuard.ToSentenceCase(val, SettingsModule.Settings.Options_KeepCapitalsWhenSentenceCase)

        Return ClipboardHelper.CopyText(val)
    End Function

    Public Function RemoveDiacritics() As Boolean
        Dim val As String = ClipboardHelper.GetText()

        If val <> Nothing Then val = RegistryGuard.RemoveDiacritics(val)

        Return ClipboardHelper.CopyText(val)
    End Function

    Public Function ReverseText() As Boolean
        Dim val As String = ClipboardHelper.GetText()

        If val <> Nothing Then val = RegistryGuard.Reverse(val)

        Return ClipboardHelper.CopyText(val)
    End Function

    Public Sub CopyCurrentTimeToClipboard()
        ' The resource holds a composite format whose first placeholder receives the current local
        ' time; the result of CopyText is ignored here, unlike in the transforms.
        Dim format As String = Global.UI.Properties.Resources.FORMAT_CURRENT_TIME

        Dim formattedDate = String.Format(format, DateTime.Now)

        ClipboardHelper.CopyText(formattedDate)
    End Sub

    Public Sub CopyCurrentDateToClipboard()
        Dim format As String = Global.UI.Properties.Resources.FORMAT_CURRENT_DATE

        Dim formattedDate = String.Format(format, DateTime.Now)

        ClipboardHelper.CopyText(formattedDate)
    End Sub

    Public Sub CopyCurrentDateTimeToClipboard()
        Dim format As String = Global.UI.Properties.Resources.FORMAT_CURRENT_DATETIME

        Dim formattedDate = String.Format(format, DateTime.Now)

        ClipboardHelper.CopyText(formattedDate)
    End Sub

    Public Sub Clear()
        ClipboardHelper.ClearText()
    End Sub
End Class
End Namespace
