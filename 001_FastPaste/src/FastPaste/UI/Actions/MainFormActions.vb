' Runs the main window's project, window and deployment commands for one MainForm. Commands that
' replace or open a project first call SaveChanges, which returns True to go on and False to
' abort. SaveChanges falls through to Save, and Save falls through to SaveAs when the project has
' no file yet, so a cancelled save dialog cancels the original command. Window commands move the
' form between normal, minimized and hidden-to-tray states. Deploy copies the application to a
' chosen folder only when portable mode and the feature allow it.
Imports System.IO
Imports FastPaste.Model
Imports FastPaste.Utils

Namespace FastPaste.UI.Actions
Public Class MainFormActions

    ''' <summary>
    ''' This is the form whose project, dialogs and window every command acts on; the constructor
    ''' sets it once.
    ''' </summary>
    Private Property TargetForm As MainForm

    Public Sub New(ByVal targetForm As MainForm)
        Me.TargetForm = targetForm
    End Sub

    ''' <summary>
    ''' Creates a new project
    ''' </summary>
    ''' <param name="force">Whether to skip save changes checks</param>
    Public Sub NewProject(Optional ByVal force As Boolean = False)
        ' With force set, unsaved changes are dropped without asking.
        If Not force AndAlso Not SaveChanges() Then Exit Sub
        TargetForm.NewProject(False)
    End Sub

    ''' <summary>
    ''' Opens a project
    ''' </summary>
    Public Sub OpenProject()
        ' The save check runs before the file dialog opens, so if the dialog is then cancelled the
        ' changes may already be saved while the old project stays open.
        If Not SaveChanges() Then Exit Sub

        Select Case TargetForm.MyOpenFileDialog.ShowDialog(TargetForm)
            Case Windows.Forms.DialogResult.OK
                TargetForm.OpenProject(TargetForm.MyOpenFileDialog.FileName, False)
        End Select
    End Sub

    ''' <summary>
    ''' Deletes a project
    ''' </summary>
    Public Sub DeleteProject(Optional ByVal project As Savepoint = Nothing)
        ' Without an argument the current project is deleted; a project that was never saved, or
        ' whose file is already gone, is left alone.
        If project Is Nothing Then
            project = TargetForm.CurrentProject
        End If

        If project.File Is Nothing Then Exit Sub
        If Not project.File.Exists Then Exit Sub

        Dim confirm = MessageBox.Show(TargetForm, Global.UI.Properties.Resources.MSG_PROMPT_OPEN_FILE_DELETE,
                                      Global.UI.Properties.Resources.MSGBOX_TITLE_QUESTION, MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        Select Case confirm
            Case Windows.Forms.DialogResult.Yes
                ' The path is taken off the recent-files list before the file itself is removed.
                TargetForm.MyMruManager.Remove(project.File.FullName)

                project.File.Delete()
                ' Clearing the flag keeps SaveChanges from offering to save a project whose file
                ' no longer exists.
                project.IsDirty = False

                ' Only the deleted current project is replaced; another one leaves the open project as it is.
                If project Is TargetForm.CurrentProject Then NewProject(True)
        End Select
    End Sub

    ''' <summary>
    ''' Sets the current project as default
    ''' </summary>
    Public Sub MakeProjectDefault()
        ' A project never saved has no file to point the default at.
        If Not TargetForm.IsProjectOpened OrElse TargetForm.CurrentProject.File Is Nothing Then Exit Sub

        Dim confirm = MessageBox.Show(TargetForm, Global.UI.Properties.Resources.MSG_PROMPT_MAKE_DEFAULT_PROJECT,
                                      Global.UI.Properties.Resources.MSGBOX_TITLE_QUESTION, MessageBoxButtons.YesNo, MessageBoxIcon.Question)

        Select Case confirm
            Case Windows.Forms.DialogResult.Yes
                ' The full path is stored, and Save writes the settings out at once.
                SettingsModule.Settings.QuickLoad_DefaultProject = TargetForm.CurrentProject.File.FullName

                SettingsModule.Settings.Save()
        End Select
    End Sub

    ''' <summary>
    ''' Opens a project from a file path
    ''' </summary>
    ''' <param name="file">Path to the Project file</param>
    Public Sub OpenProjectFromFile(ByVal file As String)
        If Not SaveChanges() Then Exit Sub

        TargetForm.OpenProject(file, False)
    End Sub

    ''' <summary>
    ''' Opens the default Project
    ''' </summary>
    Public Sub OpenDefaultProject()
        If Not SaveChanges() Then Exit Sub

        TargetForm.OpenDefaultProject(False)
    End Sub

    ''' <summary>
    ''' Asks the user whether to save the changes and performs the action
    ''' </summary>
    ''' <param name="isAutosave">Whether this is an automatic save</param>
    Public Function SaveChanges(Optional ByVal isAutosave As Boolean = False) As Boolean
        If Not TargetForm.IsProjectOpened Then Return True
        If Not TargetForm.CurrentProject.IsDirty Then Return True
        ' An autosave never asks where to save: with autosave on, a project that has no file makes
        ' this return False without prompting or saving.
        If isAutosave AndAlso (SettingsModule.Settings.Options_AutosaveProjects AndAlso TargetForm.CurrentProject.File Is Nothing) Then Return False

        Dim confirm As DialogResult = Windows.Forms.DialogResult.None

        ' With autosave on and a file known, the answer is taken as Yes and the save happens
        ' silently. Otherwise the user picks Yes to save, No to discard and go on, or Cancel to
        ' abort.
        If SettingsModule.Settings.Options_AutosaveProjects AndAlso TargetForm.CurrentProject.File IsNot Nothing Then
            confirm = Windows.Forms.DialogResult.Yes
        Else
            confirm = MessageBox.Show(TargetForm, Global.UI.Properties.Resources.MSG_PROMPT_SAVE_CHANGES, Global.UI.Properties.Resources.MSGBOX_TITLE_SAVE_CHANGES, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
        End If

        Select Case confirm
            Case Windows.Forms.DialogResult.Yes
                Return Save()
            Case Windows.Forms.DialogResult.Cancel
                Return False
            ' No lets the caller proceed without saving, so the changes are lost.
            Case Else
                Return True
        End Select
    End Function

    ''' <summary>
    ''' Saves the current project
    ''' </summary>
    Public Function Save() As Boolean
        If Not TargetForm.IsProjectOpened Then
            Dim message As String = Global.UI.Properties.Resources.EXCEPTION_MSG_NO_PROJECT_OPEN
            ' Calling this with no project open is a usage error; it is reported through
            ' Trace.Fail and nothing is saved.
            Trace.Fail(message)
            Return False
        End If

        With TargetForm.CurrentProject
            If .File Is Nothing Then
                Return SaveAs()
            End If

            Return TargetForm.SaveProject()
        End With
    End Function

    ''' <summary>
    ''' Asks the user where to save and saves the current project
    ''' </summary>
    Public Function SaveAs() As Boolean
        If Not TargetForm.IsProjectOpened Then
            Dim message As String = Global.UI.Properties.Resources.EXCEPTION_MSG_NO_PROJECT_OPEN
            Trace.Fail(message)
            Return False
        End If

        With TargetForm.CurrentProject
            If .File IsNot Nothing Then
                ' The dialog starts in the current file's folder; for example, a project saved as
                ' C:\Work\notes opens the dialog in C:\Work.
                TargetForm.MySaveFileDialog.InitialDirectory = .File.Directory.FullName
            End If

            Select Case TargetForm.MySaveFileDialog.ShowDialog(TargetForm)
                Case Windows.Forms.DialogResult.OK
                    ' The chosen file is given to the project before SaveProject runs; cancelling
                    ' keeps the previous file and returns False.
                    .File = New FileInfo(TargetForm.MySaveFileDialog.FileName)
                    Return TargetForm.SaveProject()
                Case Else
                    Return False
            End Select
        End With
    End Function

    Public Sub Minimize()
        ' When the setting is on, minimizing hides the window behind the tray icon instead of
        ' minimizing it.
        If SettingsModule.Settings.Options_HideWhenMinimized Then
            Me.Hide()
        Else
            TargetForm.WindowState = FormWindowState.Minimized
        End If
    End Sub

    Public Sub Hide()
        TargetForm.Hide()

        ' The tray icon is made visible so the hidden window can still be reached.
        TargetForm.NotifyIcon.Visible = True
    End Sub

    Public Sub Show()
        ' While the splash form exists, it is the form brought forward, and the main form is
        ' neither shown nor restored.
        Dim frmToShow As Form = frmSplashInstance
        If frmSplashInstance Is Nothing Then
            TargetForm.Show()

            Select Case TargetForm.WindowState
                Case FormWindowState.Minimized
                    ' A value of PendingWindowState other than Normal is applied once and then reset to Normal;
                    ' otherwise LastWindowState is restored.
                    If TargetForm.PendingWindowState = FormWindowState.Normal Then
                        TargetForm.WindowState = TargetForm.LastWindowState
                    Else
                        TargetForm.WindowState = TargetForm.PendingWindowState
                        TargetForm.PendingWindowState = FormWindowState.Normal
                    End If
            End Select

            frmToShow = TargetForm
        End If

        ' If a modal dialog is open over the form, that dialog is brought forward instead, so
        ' input goes to the window that blocks the rest.
        Dim frmActiveDialog As Form = modWindowInfo.FindActiveModalForm(frmToShow)

        If frmActiveDialog IsNot Nothing Then
            NativeWindowApi.SetForegroundWindow(frmActiveDialog)
        Else
            NativeWindowApi.SetForegroundWindow(frmToShow)
        End If
    End Sub

    Public Sub Toggle()
        ' A minimized or hidden window is shown, and a visible window that is not minimized is
        ' hidden, so repeated calls alternate.
        Select Case TargetForm.WindowState
            Case FormWindowState.Minimized
                Show()
            Case Else
                If Not TargetForm.Visible Then
                    Show()
                Else
                    Hide()
                End If
        End Select
    End Sub

    Public Sub Deploy()
        ' An installed copy refuses to deploy; only portable mode goes on.
        If Not IsPortableMode() Then
            MsgBox(Global.UI.Properties.Resources.MSG_NO_DEPLOY_WHEN_INSTALLED,
                   MsgBoxStyle.Information, FeatureManager.GetApplicationName(False, False))
            Exit Sub
        End If

        ' Without the feature the user is offered the purchase page, and nothing is deployed
        ' whatever the answer.
        If Not FeatureManager.GetFeatureEnabled(eFeature.DeployableToUSB) Then
            If MsgBox(Global.UI.Properties.Resources.MSG_BUY_DEPLOY, MsgBoxStyle.Question Or MsgBoxStyle.YesNo,
                      FeatureManager.GetApplicationName(False, False)) = MsgBoxResult.Yes Then
                Call FeatureManager.LaunchBuyURL(False)
            End If

            Exit Sub
        End If

        Select Case TargetForm.DeployFolderBrowserDialog.ShowDialog(TargetForm)
            Case Windows.Forms.DialogResult.OK
                ' The application goes into a subfolder named after the assembly; for example,
                ' choosing E:\Tools gives E:\Tools\<assembly name>.
                ApplicationDeployer.DeployToDirectory(Path.Combine(TargetForm.DeployFolderBrowserDialog.SelectedPath, My.Application.Info.AssemblyName))
        End Select
    End Sub


End Class
End Namespace
