Option Explicit On
Option Strict On


Namespace FastPaste
''' <summary>
''' Provides application cleanup methods.
''' </summary>
Public MustInherit Class modMainExit

    ''' <summary>
    ''' Exits the application.
    ''' </summary>
    Public Shared Sub ExitApplication()
        ' Ends the message loop, so Application.Run in StartNewInstance returns and shutdown
        ' cleanup runs.
        Application.Exit()
    End Sub

    ''' <summary>
    ''' Called by the startup process to cleanup resources when the application exits normally.
    ''' </summary>
    Public Shared Sub OnApplicationShutdown()
        ' Application exited normally. This flag is set to false on application startup, right after reading its state
        My.Settings.Application_ExitedOk = True
        ' Saved before the process is killed below. The next start reads this flag to tell whether
        ' this run ended normally.
        My.Settings.Save()

        ' Don't listen for (and respond to) messages
        modMessageListener.Shutdown()

        ' Delete any temp files created for various reasons.
        modTempFiles.DeleteTempFiles()

        ' Force a garbage collection
        GC.Collect()

        ' End process - some threads may keep the process alive
        System.Diagnostics.Process.GetCurrentProcess.Kill()
    End Sub
End Class
End Namespace
