' Writes Content to the file at Path, either replacing the file or, with Append set, adding to its
' end. Failures become an error message box owned by the given control and a False result.
Imports System.IO
Imports System.Security

Namespace FastPaste.UI.Actions
Public Class WriteTextFile
    Private _owner As Control

    Public Property Path As String = Nothing
    Public Property Content As String = Nothing
    ''' <summary>
    ''' False replaces any existing contents and True adds Content after them; in both cases
    ''' WriteAllText creates a missing file.
    ''' </summary>
    Public Property Append As Boolean = False

    Public Sub New(Optional ByRef owner As Control = Nothing)
        _owner = owner
    End Sub

    Public Function Invoke() As Boolean
        Try
            My.Computer.FileSystem.WriteAllText(Me.Path, Me.Content, Me.Append)
            Return True
        Catch ex As NotSupportedException
            MessageBox.Show(_owner, Global.UI.Properties.Resources.EXCEPTION_MSG_FILE_NOT_SUPPORTED,
                            Global.UI.Properties.Resources.GENERIC_EXCEPTION_TITLE, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Catch ex As PathTooLongException
            MessageBox.Show(_owner, Global.UI.Properties.Resources.EXCEPTION_MSG_PATH_TOO_LONG,
                            Global.UI.Properties.Resources.GENERIC_EXCEPTION_TITLE, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Catch ex As IOException
            MessageBox.Show(_owner, Global.UI.Properties.Resources.EXCEPTION_MSG_FILE_IO,
                            Global.UI.Properties.Resources.EXCEPTION_TITLE_IO, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Catch ex As SecurityException
            MessageBox.Show(_owner, Global.UI.Properties.Resources.EXCEPTION_MSG_NO_FILE_ACCESS_PERMISSION,
                            Global.UI.Properties.Resources.EXCEPTION_TITLE_NO_FILE_ACCESS_PERMISSION, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Catch ex As Exception
            MessageBox.Show(_owner, Global.UI.Properties.Resources.EXCEPTION_MSG_GENERIC,
                            Global.UI.Properties.Resources.EXCEPTION_TITLE_GENERIC, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        ' This line is reached only after an error message has been shown.
        Return False
    End Function

End Class
End Namespace
