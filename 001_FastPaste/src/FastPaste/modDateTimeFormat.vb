Imports System.Globalization

Namespace FastPaste
Public Module modDateTimeFormat

    ''' <summary>
    ''' The user's short time format, for example "HH:mm" or "h:mm tt".
    ''' </summary>
    Public Function GetShortTimeStringFormat() As String
        Return CultureInfo.CurrentCulture.DateTimeFormat.ShortTimePattern
    End Function

End Module
End Namespace
