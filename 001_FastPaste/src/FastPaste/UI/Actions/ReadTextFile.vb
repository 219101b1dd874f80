' Reads the whole file at Path into one string. Any failure shows an error message box owned by
' the given control and returns Nothing. Set Path, call Invoke, then check the result.
Imports System.IO
Imports System.Security

Namespace FastPaste.UI.Actions
Public Class ReadTextFile
    Private _owner As Control

    Public Property Path As String = Nothing

    Public Sub New(Optional ByRef owner As Control = Nothing)
        _owner = owner
    End Sub

    Public Function Invoke() As String
        Try
            ' The entire file is loaded into memory, so a very large file can end in the
            ' out-of-memory message instead of a partial result.
            Return My.Computer.FileSystem.ReadAllText(Path)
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

        ' Nothing means failure, while an empty file gives an empty string; VB string comparison
        ' treats these two as equal, so test the result with Is Nothing.
        Return Nothing
    End Function

End Class
End Namespace
