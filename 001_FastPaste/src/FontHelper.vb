Option Explicit On
Option Strict On

''' <summary>
''' Provides font helper functions.
''' </summary>
Friend Module FontHelper


#Region " Fonts "

    ''' <summary>
    ''' Loads a font. If the requested style of the font does not exist, the other of regular and bold style is tried, then the italic style. If none of these is available, a fallback font is used instead.
    ''' </summary>
    ''' <param name="FontName">The name of the font to load.</param>
    ''' <param name="Size">The size of the font to load.</param>
    ''' <param name="Bold">True to load the bold style of the font.</param>
Public Function CreateFont(ByVal FontName As String, ByVal Size As Single, Optional ByVal Bold As Boolean = False) As Font
    ' Styles are tried in a fixed order: the requested one, the other of regular and bold, then
    ' italic. Each level catches only ArgumentException, so any other exception goes straight to
    ' the caller.
    Try
        If Bold Then
            CreateFont = New Font(FontName, Size, FontStyle.Bold)
        Else
            CreateFont = New Font(FontName, Size, FontStyle.Regular)
        End If

    Catch ex As ArgumentException
        Try
            If Bold Then
                CreateFont = New Font(FontName, Size, FontStyle.Regular)
            Else
                CreateFont = New Font(FontName, Size, FontStyle.Bold)
            End If

        Catch ex2 As ArgumentException

            Try
                CreateFont = New Font(FontName, Size, FontStyle.Italic)
            Catch ex3 As ArgumentException
                ' The last attempt is not guarded; if the fallback font also fails, the
                ' ArgumentException reaches the caller.
                CreateFont = New Font(StringTable.LookupString(18823), Size, FontStyle.Regular)

            End Try

        End Try
    End Try

End Function

''' <summary>
''' Checks if the specified font is installed on the system.
''' </summary>
''' <param name="FontName">Font name to check.</param>
Public Function IsFontInstalled(ByVal FontName As String) As Boolean
    Using f As Font = New Font(FontName, 9)

    ' A name that is not installed yields a font with a substituted family, so the names differ.
    ' The comparison ignores case and surrounding whitespace.
    Return (f.Name.ToLowerInvariant.Trim = FontName.ToLowerInvariant.Trim)
    End Using
End Function

#End Region


End Module
