Imports Microsoft.Win32

Namespace FastPaste
''' <summary>
''' Starting the program when the user logs on, through the Run key of the registry.
''' </summary>
Public MustInherit Class StartupRegistry

    Private Const RunKeyPath As String = "Software\Microsoft\Windows\CurrentVersion\Run"

    ''' <summary>
    ''' With enable, the command is stored under appName in the Run key of the current user (or,
    ''' without currentUser, of the machine); without it the value is removed. False when the
    ''' registry could not be changed.
    ''' </summary>
    Public Shared Function TrySetStartup(ByVal appName As String, ByVal command As String, ByVal currentUser As Boolean, ByVal enable As Boolean) As Boolean
        Try
            Dim hive As RegistryKey = If(currentUser, Registry.CurrentUser, Registry.LocalMachine)
            Using runKey As RegistryKey = hive.CreateSubKey(RunKeyPath)
                If enable Then
                    runKey.SetValue(appName, command)
                Else
                    runKey.DeleteValue(appName, False)
                End If
            End Using
            Return True
        Catch ex As Exception
            Trace.WriteLine(ex.ToString)
            Return False
        End Try
    End Function

End Class
End Namespace
