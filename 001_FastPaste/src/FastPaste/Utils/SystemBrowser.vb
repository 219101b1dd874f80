Option Strict On
Option Explicit On
Imports System.Diagnostics

Namespace FastPaste.Utils

    Public Module SystemBrowser

        ''' <summary>
        ''' Open the given URL in the default system browser
        ''' </summary>
        ''' <param name="url">http-link to open in a browser</param>
        ''' <remarks></remarks>
        Public Sub OpenUrl(url As String)
            ' If the shell cannot open the URL directly, a prefixed command is tried next. If that
            ' also fails, only a message is shown.
            Try
                Process.Start(url)
            Catch e1 As Exception
                Try
                    Process.Start(StringTable.LookupString(4242) & url)
                Catch
                    MessageBox.Show("Failed to start web browser: " & url)
                End Try
            End Try
        End Sub

    End Module

End Namespace
