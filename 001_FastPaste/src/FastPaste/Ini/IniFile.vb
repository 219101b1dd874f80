' Wraps one INI file path and reads or writes its entries through the Win32 profile-string
' functions, so each call goes straight to the file. The typed readers build on ReadValue and fall
' back to the caller's default when the text is missing or does not parse.
Imports System.Runtime.InteropServices
Imports System.IO
Imports System.Text

Namespace FastPaste.Ini
Public Class IniFile
        Public path As String
        Private Declare Function WritePrivateProfileString Lib "kernel32" Alias "WritePrivateProfileString" (ByVal Section As String, ByVal Key As String, ByVal Value As String, ByVal FilePath As String) As Long
        Private Declare Function GetPrivateProfileString Lib "kernel32" Alias "GetPrivateProfileString" (ByVal Section As String, ByVal Key As String, ByVal [Default] As String, ByVal RetVal As StringBuilder, ByVal Size As Integer, ByVal FilePath As String) As Integer
        Public Sub New(ByVal INIPath As String)
            path = INIPath
        End Sub
        Public Sub WriteValue(ByVal Section As String, ByVal Key As String, ByVal Value As String)
            WritePrivateProfileString(Section, Key, Value, path)
        End Sub
        Public Function ReadValue(ByVal Section As String, ByVal Key As String) As String
            ' The buffer holds 255 characters, so a longer stored value comes back cut short; a
            ' missing key yields the empty default, which the typed readers then reject.
            Dim StringBuilder As New StringBuilder(255)
            Dim i As Integer = GetPrivateProfileString(Section, Key, "", StringBuilder, 255, path)
            Return StringBuilder.ToString()
        End Function

        Public Function ReadBoolean(section As String, key As String, Optional [default] As Boolean = False) As Boolean
            Dim result As Boolean = [default]
            If Not Boolean.TryParse(ReadValue(section, key), result) Then
                ' TryParse sets result to False when it fails, so the default is put back here;
                ' e.g. "yes" or "1" returns [default], while "true" in any letter case parses.
                result = [default]
            End If
            Return result
        End Function

        Public Function ReadInteger(section As String, key As String, Optional [default] As Integer = 0) As Integer
            Dim result As Int32 = [default]
            If Not Int32.TryParse(ReadValue(section, key), result) Then
                result = [default]
            End If
            Return result
        End Function
End Class
End Namespace
