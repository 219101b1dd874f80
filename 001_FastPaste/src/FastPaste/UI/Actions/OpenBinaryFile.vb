' Opens the file at Path for reading and returns the open stream. Any failure becomes an error
' message box owned by the given control and a Nothing result. Callers set Path, call Invoke,
' check for Nothing and close the stream themselves.
Imports System.IO
Imports System.Security

Namespace FastPaste.UI.Actions
Public Class OpenBinaryFile
    ''' <summary>
    ''' This is the owner for the error boxes; Nothing leaves them without an owner window.
    ''' </summary>
    Private _owner As Control

    Public Property Path As String = Nothing

    Public Sub New(Optional ByRef owner As Control = Nothing)
        _owner = owner
    End Sub

    Public Function Invoke() As FileStream
        Try
            ' An unset Path makes FileInfo throw, and the generic handler catches it.
            Dim file As New FileInfo(Path)
            Return file.OpenRead()
        Catch ex As FileNotFoundException
            MessageBox.Show(_owner, Global.UI.Properties.Resources.EXCEPTION_MSG_FILE_NOT_FOUND,
                            Global.UI.Properties.Resources.EXCEPTION_TITLE_FILE_NOT_FOUND, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Catch ex As NotSupportedException
            MessageBox.Show(_owner, Global.UI.Properties.Resources.EXCEPTION_MSG_FILE_NOT_SUPPORTED,
                            Global.UI.Properties.Resources.GENERIC_EXCEPTION_TITLE, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Catch ex As PathTooLongException
            MessageBox.Show(_owner, Global.UI.Properties.Resources.EXCEPTION_MSG_PATH_TOO_LONG,
                            Global.UI.Properties.Resources.GENERIC_EXCEPTION_TITLE, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Catch ex As OutOfMemoryException
            MessageBox.Show(_owner, Global.UI.Properties.Resources.EXCEPTION_MSG_OUT_OF_MEMORY,
                            Global.UI.Properties.Resources.EXCEPTION_TITLE_OUT_OF_MEMORY, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Catch ex As IOException
            MessageBox.Show(_owner, Global.UI.Properties.Resources.EXCEPTION_MSG_IO,
                            Global.UI.Properties.Resources.EXCEPTION_TITLE_IO, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Catch ex As SecurityException
            MessageBox.Show(_owner, Global.UI.Properties.Resources.EXCEPTION_MSG_NO_FILE_ACCESS_PERMISSION,
                            Global.UI.Properties.Resources.EXCEPTION_TITLE_NO_FILE_ACCESS_PERMISSION, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Catch ex As Exception
            MessageBox.Show(_owner, Global.UI.Properties.Resources.EXCEPTION_MSG_GENERIC,
                            Global.UI.Properties.Resources.EXCEPTION_TITLE_GENERIC, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        ' This line is reached only after an error message has been shown.
        Return Nothing
    End Function

End Class
End Namespace
