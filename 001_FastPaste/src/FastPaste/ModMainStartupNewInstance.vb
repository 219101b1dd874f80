Option Explicit On
Option Strict On


Namespace FastPaste
''' <summary>
''' Provides startup methods for new application instances.
''' </summary>
Public MustInherit Class modMainStartupNewInstance

    ''' <summary>
    ''' Gets if the application startup process has already began.
    ''' </summary>
    Public Shared ReadOnly Property Started() As Boolean
        Get
            Return m_Started
        End Get
    End Property
    Private Shared m_Started As Boolean = False


    ''' <summary>
    ''' Initializes the application. This should only be called if this instance owns the application mutex.
    ''' </summary>
    ''' <remarks>Importantly, this sub should be called from the main UI thread.</remarks>
    Public Shared Sub StartNewInstance()
        ' Tell everyone we've started
        If m_Started Then
            ' A second call only reports the failure and returns, so startup never runs twice.
            modMain.TraceListener.Fail("Important startup code has executed more than once.")
            Return
        End If

        m_Started = True

        ' Start listening for messages
        modMessageListener.Initialize()
        modWaitCursor.ShowWaitCursor(False)

        ' ------------------- Determine if this is the first application start (used in other startup procedures) -------------------

        modMain.FPInfo.FirstStart = My.Settings.Application_IsFirstStart

        ' ------------------- Early startup code -------------------

        ' Start licensing services
        If modFeatureManager.FeatureManager.GetFeatureEnabled(eFeature.Licensing) Then
            LicenseManager.CheckRegistryKey()
        End If

        ' Use the trial edition if this copy is not registered
        If Not LicenseManager.CurrentCustomer.Registered Then modMain.FPInfo.Edition = My.Settings.TrialEdition


        ' Show the splash screen unless we're starting minimized
        If Not modMain.FPInfo.StartupParams.Minimized Then

            ' Initialize splash screen
            modMain.frmSplashInstance = New FastPaste.UI.SplashScreenForm
            modMain.frmSplashInstance.Show()
            modMain.frmSplashInstance.Refresh()
            NativeWindowApi.PutOnTop(modMain.frmSplashInstance)
            NativeWindowApi.Activate(modMain.frmSplashInstance)
            modMain.frmSplashInstance.Refresh()

            ' Do not set the splash form to nothing here, it is closed further below
        End If


        ' ------------------- Initialize error handling -------------------

        ' Remember if we exited ok last time, and set the flag to false this time,
        ' since if we exit ok this time, it is set to True again on shutdown
        Dim exitedOk = My.Settings.Application_ExitedOk
        ' The previous value is read first and handed on. The flag becomes True again only in
        ' OnApplicationShutdown, so a crash leaves it False for the next start.
        My.Settings.Application_ExitedOk = False
        modError.Initialize(exitedOk)


        ' ---------------------------------------------------------------------
        '                       AUTOSTART
        ' ---------------------------------------------------------------------

        Dim startupCommand As String = """" & My.Paths.ApplicationPath & """"
        ' The path is quoted so that a path containing spaces stays one command. The current
        ' autostart option is passed on.
        StartupRegistry.TrySetStartup("FastPaste", startupCommand, True, My.Settings.Options_Autostart)

        ' ---------------------------------------------------------------------
        '                       Finished early startup stuff: save Settings
        ' ---------------------------------------------------------------------

        My.Settings.Application_ExitedOk = False

        ' Done with first start
        My.Settings.Application_IsFirstStart = False

        ' BTW, save the settings
        My.Settings.Save()


        ' FirstStart was read before IsFirstStart was cleared, so it still describes this start.
        If modMain.FPInfo.FirstStart = True Then
            LicenseManager.UpdateTrialUsage()
        End If


        ' ---------------------------------------------------------------------
        '                       Create main form instance
        ' ---------------------------------------------------------------------

        If modMain.frmSplashInstance IsNot Nothing Then modMain.frmSplashInstance.Refresh()

        ' ----- instance main form -----
        modMain.frmMainInstance = New FastPaste.UI.MainForm

        ' ----- Import the settings of an older version -----
        SettingsImporter.ImportSettings(modMain.frmMainInstance)


        ' ---------------------------------------------------------------------
        '                       Show splash screen
        ' ---------------------------------------------------------------------

        ' Wait until the projects are opened, but no longer than 3 seconds

        Dim workerDone As Boolean = False
        ' Polls in 100 ms steps for at most 3000 ms, which is at most 30 passes.
        Dim splashTimerInterval As Integer = 100
        Dim splashTimerTotal As Integer = 0
        Const timeToWait As Integer = 3000

        Dim onProjectsOpened = Sub(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) workerDone = True
        ' Attached before the wait, so a completion during the loop sets workerDone.
        AddHandler modMain.frmMainInstance.OpenProjectBackgroundWorker.RunWorkerCompleted, onProjectsOpened

        modMain.frmMainInstance.OpenStartupProject()

        Do Until workerDone OrElse splashTimerTotal >= timeToWait
            System.Threading.Thread.Sleep(splashTimerInterval)
            splashTimerTotal += splashTimerInterval
            ' RunWorkerCompleted is raised on this UI thread, so the event only arrives while
            ' messages are processed here. This also repaints the splash screen.
            Application.DoEvents()
        Loop

        ' Removed so that later completions no longer touch the local flag.
        RemoveHandler modMain.frmMainInstance.OpenProjectBackgroundWorker.RunWorkerCompleted, onProjectsOpened

        If modMain.frmSplashInstance IsNot Nothing Then
            modMain.frmSplashInstance.Close()
            modMain.frmSplashInstance = Nothing
        End If

        ' Remove the wait cursor
        modWaitCursor.RemoveWaitCursor()

        ' Check the trial, unless it's the first start without a license registry key
        If modFeatureManager.FeatureManager.GetFeatureEnabled(eFeature.Licensing) Then

            ' And evaluates both operands. The trial check is skipped only when this is the first
            ' start and the registry key is missing.
            If Not (modMain.FPInfo.FirstStart And LicenseManager.RegistryKeyMissing) Then

                If LicenseManager.IsTrialLimited() Then

                    ' Exit if the user doesn't continue from the trial dialog
                    If Not LicenseManager.ShowTrialDialog(True) Then
                        ' Returns before the message loop, so OnApplicationShutdown does not run
                        ' and Application_ExitedOk stays False.
                        modMainExit.ExitApplication()
                        Return
                    End If

                End If
            End If
        End If


        modMain.frmMainInstance.OnLicenseChanged()


        ' ---------------------------------------------------------------------
        '                            Show main form
        ' ---------------------------------------------------------------------

        If Not modMain.FPInfo.StartupParams.Minimized Then
            ' In a minimized start the form is created but not shown.
            modMain.frmMainInstance.Show()
        End If


        ' Start the message loop. The application runs in this loop until a shutdown method is called.
        Application.Run()


        ' If we get here, it is because we've hit the application.exit method and are ready to terminate
        modMainExit.OnApplicationShutdown()

    End Sub


End Class

End Namespace
