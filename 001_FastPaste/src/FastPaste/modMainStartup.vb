Option Explicit On
Option Strict On


Namespace FastPaste
''' <summary>
''' Provides the startup methods that Sub Main calls.
''' </summary>
Public MustInherit Class modMainStartup

    ''' <summary>
    ''' Reads the command line as Environment.GetCommandLineArgs gives it, with the program's own
    ''' path first. "-minimized", or the older "nowindow" with or without the flag prefix, starts in
    ''' the tray. The first argument that is not a flag names the project file to open; other flags
    ''' are ignored.
    ''' </summary>
    Public Shared Function ProcessCommandLineArgs(ByVal args As String()) As modMain.stProgramStartupParams
        Dim params As New modMain.stProgramStartupParams

        If args Is Nothing Then Return params

        For index As Integer = 1 To args.Length - 1
            Dim arg As String = args(index).Trim()

            If arg.Length = 0 Then Continue For

            If String.Equals(arg, modMain.cnsMinimizedArgument, StringComparison.OrdinalIgnoreCase) _
                OrElse String.Equals(arg, modMain.cnsLegacyMinimizedArgument, StringComparison.OrdinalIgnoreCase) _
                OrElse String.Equals(arg, modMain.cnsCommandLineFlagPrefix & modMain.cnsLegacyMinimizedArgument, StringComparison.OrdinalIgnoreCase) Then
                params.Minimized = True
            ElseIf Not arg.StartsWith(modMain.cnsCommandLineFlagPrefix, StringComparison.Ordinal) AndAlso params.DatabaseFile Is Nothing Then
                params.DatabaseFile = arg
            End If
        Next

        Return params
    End Function

    ''' <summary>
    ''' Runs the application until it exits.
    ''' </summary>
    Public Shared Sub RunApplication()
        modMainStartupNewInstance.StartNewInstance()
    End Sub

End Class

End Namespace
