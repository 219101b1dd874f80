' Manages the clip projects (Savepoint objects) behind the main window: opening, creating and
' saving them, and the dialogs, status messages, title bar and license items that depend on them.
' OpenProject turns a path into a FileInfo, switches the window to a loading state and hands the
' file to OpenProjectBackgroundWorker. LoadProjectInBackground then builds or opens the Savepoint,
' sends any decryption prompt or error to the UI thread, sets CurrentProject and reports progress
' 100 with the project. OnProjectLoadProgress fills and binds the 30 clip slots, and
' OnProjectLoadCompleted restores the window or starts a new empty project. _isStartupOpen carries
' the startup flag from OpenProject to both handlers.
Imports FastPaste.Model
Imports FastPaste.Utils
Imports System.IO
Imports System.ComponentModel

Namespace FastPaste.UI
Partial Public Class MainForm
    Inherits AbstractForm
    Implements System.ComponentModel.INotifyPropertyChanged

#Region "Controls"

    Friend WithEvents NotifyIcon As System.Windows.Forms.NotifyIcon
    Private WithEvents LastWindowTimer As System.Windows.Forms.Timer
    Private WithEvents StatusTimer As System.Windows.Forms.Timer
    Friend WithEvents MyMruManager As MruList
    Private WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Private WithEvents BuyNowBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Private WithEvents EnterLicenseBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Private WithEvents SaveBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Private WithEvents SaveAsBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Private WithEvents MakeProjectDefaultBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Private WithEvents ExportHotkeysBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Private WithEvents StatusBarStaticItem As DevExpress.XtraBars.BarStaticItem
    Private WithEvents BuyNowToolBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ClipTable As FastPaste.UI.Controls.ClipGrid
    Private WithEvents OneColumnLayoutBarCheckItem As DevExpress.XtraBars.BarCheckItem
    Private WithEvents TwoColumnLayoutBarCheckItem As DevExpress.XtraBars.BarCheckItem
    Private WithEvents ThreeColumnLayoutBarCheckItem As DevExpress.XtraBars.BarCheckItem
    ''' <summary>
    ''' Runs LoadProjectInBackground; OpenProject passes it the FileInfo to load, or Nothing for a
    ''' new project, as its DoWork argument.
    ''' </summary>
    Friend WithEvents OpenProjectBackgroundWorker As System.ComponentModel.BackgroundWorker
    ''' <summary>
    ''' Made visible in place of ClipTable while a project loads, and hidden again in
    ''' OnProjectLoadCompleted.
    ''' </summary>
    Private WithEvents ProgressPanel As System.Windows.Forms.Panel
    Friend WithEvents ProcessingProgressBar As System.Windows.Forms.ProgressBar
    Friend WithEvents RepositoryItemComboBox1 As DevExpress.XtraEditors.Repository.RepositoryItemComboBox

#End Region

#Region "Private Constants"

    ''' <summary>
    ''' OpenProject polls the busy worker every 100 ms and gives up once the count passes this
    ''' value, so it waits 31 sleeps, about 3.1 seconds.
    ''' </summary>
    Private Const MaxWaitIterations As Integer = 30 'sometimes to save load etc it takes a while befor the project is ready for adding to the MRU list, so wait for as log as possible for the save thread to end

#End Region

#Region "Private Variables"

    Private _isForceClose As Boolean
    Private _hotkeyRegistrarPrimary As HotkeyRegistrar
    Private _hotkeyRegistrarSecondary As HotkeyRegistrar
    ''' <summary>
    ''' Set by OpenProject and read by the progress and completed handlers. While True, status
    ''' messages are shown without a tray notification. It is cleared when a load completes.
    ''' </summary>
    Private _isStartupOpen As Boolean

#End Region

#Region "Public Methods"

    ''' <summary>
    ''' Closes the window and exits the application, but only if SaveChanges(False) returns True;
    ''' otherwise nothing changes and the window stays open.
    ''' </summary>
    Public Overloads Sub Close(force As Boolean)
        'Try to close the project now
        If Not Actions.SaveChanges(False) Then
            Exit Sub
        End If
        ' Set only once the close goes on, so a cancelled save prompt leaves the next close asking.
        _isForceClose = force

        ' Stops LastWindowTimer so it raises no more ticks while the form closes and the
        ' application exits.
        LastWindowTimer.Enabled = False
        Close()
        ExitApplication()
    End Sub

    ''' <summary>
    ''' Shows form that has caused the problems with hotkeys
    ''' </summary>
    Public Function ShowClipDetailForm(form As ClipDetailForm) As DialogResult

        ' Both registrars are turned off for the whole modal session and turned on again only
        ' after ShowDialog returns, whatever result the dialog gives.
        _hotkeyRegistrarPrimary.DisableAll()
        _hotkeyRegistrarSecondary.DisableAll()

        Dim ret As DialogResult = form.ShowDialog(Me)

        _hotkeyRegistrarPrimary.EnableAll()

        _hotkeyRegistrarSecondary.EnableAll()

        Return ret
    End Function

    Public Sub ShowAboutForm()
        Using frm As New AboutForm
            frm.ShowDialog(Me)
        End Using
        ' Runs after the modal dialog returns, whatever its result, so license-dependent items are
        ' brought up to date with the state the dialog left behind.
        OnLicenseChanged()
    End Sub

    Public Sub ShowExportForm()
        ' Export needs a current project. Without one, the user gets an information message and no
        ' export form opens.
        If Not IsProjectOpened Then
            MessageBox.Show(Me, My.Resources.No_opened_project_can_be_closed_, My.Resources.No_Opened_Project, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        Using frm As New ExportForm
            frm.Project = CurrentProject
            frm.ShowDialog(Me)
        End Using
    End Sub

    ''' <summary>
    ''' Shows help form
    ''' </summary>
    Public Sub ShowHelpForm(frmOwner As Form)
        HelpLauncher.ShowHelp(Me, "")
    End Sub

    Private Sub ShowQuickGuide()
        ' Shown modeless and not disposed here, so the guide stays open beside the main window
        ' until the user closes it.
        Dim frm As New QuickGuide
        frm.Show()
    End Sub

    Private Sub ShowUnlockForm()
        Using frm As New UnlockForm
            frm.ShowDialog(Me)
        End Using
        ' As with the About form, license-dependent items are refreshed once the unlock dialog
        ' closes.
        OnLicenseChanged()
    End Sub

    ''' <summary>
    ''' Shows contact info
    ''' </summary>
    Public Sub ShowContactForm(frmOwner As Form)
        Using frm As New ContactForm
            frm.ShowDialog(frmOwner)
        End Using
    End Sub

    Private Sub ManageProjectEncryption()
        ' Without the encryption feature, no dialog opens. Registered customers are offered the
        ' upgrade page and unregistered ones the buy page, each only if they answer Yes.
        If Not FeatureManager.GetFeatureEnabled(eFeature.Encryption) Then
            If LicenseManager.CurrentCustomer.Registered Then
                If MsgBox(My.Resources.The_current_version_of, MsgBoxStyle.Question Or MsgBoxStyle.YesNo, FeatureManager.GetApplicationName(False, False)) = MsgBoxResult.Yes Then
                    FeatureManager.LaunchUpgradeToHigherEditionURL()
                End If
            Else
                If MsgBox(My.Resources.The_trial_version_does_not_su, MsgBoxStyle.Question Or MsgBoxStyle.YesNo, FeatureManager.GetApplicationName(False, False)) = MsgBoxResult.Yes Then
                    FeatureManager.LaunchBuyURL(True)
                End If
            End If
            Exit Sub
        End If

        Using frm As New EncryptProjectForm
            frm.ShowDialog(Me)
            ' Saving happens only when the project already has a file, because a project that has
            ' never been saved has no path to write the encrypted or decrypted form to.
            If frm.ProjectEncrypted Then
                If CurrentProject.File IsNot Nothing Then
                    Actions.Save()

                    MessageBox.Show(Me, My.Resources.The_project + CurrentProject.File.Name + My.Resources.was_successfully_encrypted__You_, My.Resources.Project_Encryption_Successful, MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            ElseIf frm.ProjectDecrypted Then
                If CurrentProject.File IsNot Nothing Then
                    MainForm.Instance.Actions.Save()
                    MessageBox.Show(Me, My.Resources.The_project + CurrentProject.File.Name + My.Resources.was_successfully_decrypted_, My.Resources.Project_Decryption_Successful, MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            End If
        End Using


    End Sub

    ''' <summary>
    ''' Decryption needs a visible owner window. If the main form is hidden or not visible to the
    ''' user, it is shown for the prompt. Afterwards its previous WindowState is put back first and
    ''' then its Visible flag, so a form that was hidden in the tray goes back there.
    ''' </summary>
    Private Function PromptDecryptSavepoint(sp As Savepoint) As DialogResult
        Using frm As New DecryptSavepointForm
            frm.Project = sp
            Dim currentVisibleState As Boolean = Me.Visible
            Dim currentWindowState As FormWindowState = Me.WindowState
            Dim wasVisibleToUser As Boolean = IsVisibleToUser
            If Not wasVisibleToUser Then
                Actions.Show()
            End If
            Dim ret As DialogResult = frm.ShowDialog(Me)
            If Not wasVisibleToUser Then
                Me.WindowState = currentWindowState
                Me.Visible = currentVisibleState
            End If
            Return ret
        End Using
    End Function

    Public Sub ShowStatus(message As String, Optional allowNotification As Boolean = False)
        ' The alert caption is looked up from the string table. The rest of the work goes through
        ' a delegate, so callers on any thread can report status.
        ShowAlertStatus(StringTable.LookupString(18670), message)
        Dim d As VoidCallback = Sub() OnShowStatus(message, allowNotification)
        ' Invoke is synchronous, so when ShowStatus is called from a worker thread the caller
        ' waits until OnShowStatus has run on the UI thread.
        If Me.InvokeRequired Then
            Me.Invoke(d)
        Else
            d.Invoke()
        End If
    End Sub

    Public Sub ShowAlertStatus(caption As String, message As String)
    End Sub

    Public Sub ShowNotification(message As String)
        ' The balloon uses a 3000 ms timeout and the application's ProductName as its title.
        NotifyIcon.ShowBalloonTip(3000, ProductName, message, ToolTipIcon.Info)
    End Sub

    Public Sub DismissBalloon()
        ' Reissues the balloon request with a zero timeout, which DismissBalloon relies on to
        ' clear a balloon that is showing.
        NotifyIcon.ShowBalloonTip(0)
    End Sub

    Private Sub OnStatusTimerTick(sender As Object, e As EventArgs)
        ' One-shot: the timer turns itself off on its first tick and puts the status bar caption
        ' back to its resting text.
        StatusTimer.Enabled = False
        StatusBarStaticItem.Caption = My.Resources.Gathering_Hotkey
    End Sub

    ''' <summary>
    ''' Returns the result of CurrentProject.Save(Nothing). The title bar is refreshed after success
    ''' and after failure alike.
    ''' </summary>
    Public Function SaveProject() As Boolean
        ' The MRU entry, the dirty flag and the status are updated only when Save succeeds.
        Dim saved As Boolean = CurrentProject.Save(Nothing)
        If saved Then
            MyMruManager.Add(CurrentProject.File.FullName)
            MyMruManager.Save()
            CurrentProject.IsDirty = False
            ShowStatus(My.Resources.The_project_was_saved_suc, False)
        End If
        Me.RefreshTitleBar()

        Return saved
    End Function

    Public Sub NewProject(Optional isFormStartup As Boolean = False)
        OpenProject(Nothing, isFormStartup)
    End Sub

    Public Sub OpenProject(path As String, Optional isFormStartup As Boolean = False)
        Const isWaitCursor As Boolean = False

        ' The window enters its loading state before anything else: wait cursor, progress panel
        ' instead of the grid, and a disabled top bar. OnProjectLoadCompleted undoes each of
        ' these.
        ShowWaitCursor(isWaitCursor)
        Cursor = Cursors.WaitCursor
        ProgressPanel.Visible = True
        ClipTable.Visible = False
        Me.barDockControlTop.Enabled = False

        Dim file As FileInfo = Nothing
        If Not String.IsNullOrEmpty(path) Then
            ' Relative paths are resolved against the application directory, not the process
            ' working directory. For example, "clips\work" becomes the full path of "clips\work"
            ' under My.Paths.ApplicationDirectory.
            If IsRelativePath(path) Then
                path = Global.System.IO.Path.GetFullPath(Global.System.IO.Path.Combine(My.Paths.ApplicationDirectory, path))
            End If
            file = New FileInfo(path)
        End If

        Dim waitCount As Integer = 0
        ' A worker cannot be started while it is busy. DoEvents lets its pending progress and
        ' completion events run on this thread while the loop waits. If it is still busy after
        ' MaxWaitIterations, the method returns without starting a new load.
        While OpenProjectBackgroundWorker.IsBusy
            System.Threading.Thread.Sleep(100)
            Application.DoEvents()
            waitCount += 1
            If waitCount > MaxWaitIterations Then
                Exit Sub
            End If
        End While

        ' A leading space goes before the file name so the status reads "Opening name..."; for a
        ' new project the name part is empty.
        Dim fileName As String = If(file Is Nothing, "", My.Resources.space_caracter + file.Name)

        Me._isStartupOpen = isFormStartup
        ' Tray notifications are allowed for opens the user asks for, but not for the open done at
        ' startup.
        ShowStatus(My.Resources.Opening + fileName + My.Resources.ellipses_caracter, Not isFormStartup)
        OpenProjectBackgroundWorker.RunWorkerAsync(file)
    End Sub

    ''' <summary>
    ''' Only a volume separator (":" on Windows) marks a path as absolute, so "C:\data\p" is kept as
    ''' it is and "data\p" is treated as relative. Rooted paths without a drive letter also count as
    ''' relative, but Path.Combine returns them unchanged.
    ''' </summary>
    Private Function IsRelativePath(path As String) As Boolean
        If String.IsNullOrEmpty(path) Then Return False
        If path.Contains(Global.System.IO.Path.VolumeSeparatorChar) Then Return False
        Return True
    End Function

    Public Sub OpenDefaultProject(Optional isFormStartup As Boolean = False)
        ' When no default project path is returned, an empty new project is opened instead.
        Dim path As String = Savepoint.GetDefaultProjectPath()
        If path IsNot Nothing Then
            OpenProject(path, isFormStartup)
        Else
            NewProject(isFormStartup)
        End If
    End Sub

#End Region

#Region "Private Methods"

    ''' <summary>
    ''' Makes sure the current project has a ClipItem in each of the 30 slots, 0 to 29, before the
    ''' grid and hotkeys use them. Existing items are left as they are.
    ''' </summary>
    Private Sub InitializeProjectItems()
        Dim project As Savepoint = CurrentProject
        If project Is Nothing Then Exit Sub
        ' Thirty slots match each grid layout offered: 1x30, 2x15 and 3x10.
        For counter As Integer = 0 To 29
            If Not project.HasItem(counter) Then
                project(counter) = New ClipItem
            End If
        Next
        ConfigureClipTable()
        OnLicenseChanged()

        Dim hasProject As Boolean = False
        If project IsNot Nothing Then hasProject = True
        Dim hasFile As Boolean = False
        If hasProject AndAlso project.File IsNot Nothing AndAlso project.File.Exists Then hasFile = True

        SaveBarButtonItem.Enabled = hasProject
        SaveAsBarButtonItem.Enabled = hasProject
        ExportHotkeysBarButtonItem.Enabled = hasProject

        ' Making a project the default needs a file that exists on disk. The other project
        ' commands only need a project.
        MakeProjectDefaultBarButtonItem.Enabled = hasFile

        ' Hotkeys are bound last, after every slot holds an item and the grid shows the items.
        BindClipHotkeys()
    End Sub

    ''' <summary>
    ''' Runs on the worker thread. Any UI work (the decryption prompt, error message, conversion
    ''' notice) is sent to the UI thread through Invoke, and the loaded project reaches the UI
    ''' through ReportProgress.
    ''' </summary>
    Private Sub LoadProjectInBackground(sender As Object, e As DoWorkEventArgs)

        ' Reports 0 first so the progress bar starts from empty for each load.
        OpenProjectBackgroundWorker.ReportProgress(0)

        Dim file As FileInfo = DirectCast(e.Argument, FileInfo)

        Dim project As Savepoint = Nothing
        Dim defaultProjectOpening As Boolean = False
        If file Is Nothing Then
            project = New Savepoint
        Else
            project = Savepoint.Open(file)
        End If

        ' When Open returns Nothing, a placeholder Savepoint is tied to the file. If that file is
        ' the default project, loading goes on with the empty placeholder; otherwise project
        ' becomes Nothing and the error path below runs.
        If project Is Nothing Then
            project = New Savepoint
            project.File = file

            If Savepoint.IsDefaultProject(project) Then
                defaultProjectOpening = True
            Else
                project = Nothing
            End If
        End If

        If project IsNot Nothing AndAlso project.UsesCryptography AndAlso project.IsEncrypted Then
            ' The prompt must run on the UI thread, so the lambda is called through Invoke and its
            ' Boolean result is unboxed. If the user cancels, the method returns without setting
            ' CurrentProject or reporting 100. For example, a cancelled prompt at startup leaves
            ' CurrentProject Nothing, so OnProjectLoadCompleted starts a new empty project.
            Dim confirm As ResultProvider(Of Boolean) = Function() Me.PromptDecryptSavepoint(project) = DialogResult.OK
            If Me.InvokeRequired Then
                If Not CBool(Me.Invoke(confirm)) Then
                    Exit Sub
                End If
            Else
                If Not confirm.Invoke() Then
                    Exit Sub
                End If
            End If
        End If

        If project Is Nothing Then
            If defaultProjectOpening Then
                Exit Sub
            Else
                Dim errorText As String = My.Resources.The_default_project + file.Name
                ' When the file is missing from disk, the message is rebuilt from two string-table
                ' entries around the file's full path.
                If file IsNot Nothing AndAlso Not file.Exists Then
                    errorText = StringTable.LookupString(3297) + file.FullName + StringTable.LookupString(3303)
                End If
                Dim showError As VoidCallback = Sub()
                                                    MessageBox.Show(Me, errorText, My.Resources.Default_Project_Not_Found, MessageBoxButtons.OK, MessageBoxIcon.Error)
                                                    ShowStatus(My.Resources.Error_Opening_Project, False)
                                                End Sub
                If Me.InvokeRequired Then
                    Me.Invoke(showError)
                Else
                    showError.Invoke()
                End If
                Exit Sub
            End If
        End If

        ' A freshly loaded project starts clean, and its path goes to the top of the recent-files
        ' list, which is saved at once.
        project.IsDirty = False
        If project.File IsNot Nothing Then
            MyMruManager.Add(project.File.FullName)
            MyMruManager.Save()
        End If

        ' Projects in the older FastPaste_2 format are saved again straight away. A failed save is
        ' ignored so that loading can go on, and the conversion notice is shown on the UI thread
        ' either way.
        If project.Version = SavePointVerisons.FastPaste_2 Then
            Dim d As New VoidCallback(AddressOf ShowConversionMessage)
            Try
                project.Save(Nothing)
            Catch

            End Try
            If Me.InvokeRequired Then
                Me.Invoke(d)
            Else
                d.Invoke()
            End If
        End If

        ' CurrentProject is set here before the report. The report with the project as its user
        ' state is what makes the progress handler fill the slots and announce the open.
        CurrentProject = project
        OpenProjectBackgroundWorker.ReportProgress(100, project)

    End Sub

    ''' <summary>
    ''' Runs on the UI thread after the worker finishes. If no project was set, for example after a
    ''' failed or cancelled open, a new empty project is loaded, and that load's own completion
    ''' restores the window.
    ''' </summary>
    Private Sub OnProjectLoadCompleted(sender As Object, e As RunWorkerCompletedEventArgs)

        If CurrentProject Is Nothing Then
            NewProject(Me._isStartupOpen)
            Exit Sub
        Else
            ClipTable.Visible = True
        End If

        ProgressPanel.Visible = False
        Me.barDockControlTop.Enabled = True

        RemoveWaitCursor()
        Me.Cursor = Cursors.Default
        ' Clearing the flag here means later opens allow notifications again unless they pass
        ' isFormStartup themselves.
        Me._isStartupOpen = False

        ClipTable.Focus()

    End Sub

    Private Sub OnProjectLoadProgress(sender As Object, e As System.ComponentModel.ProgressChangedEventArgs)

        Me.ProcessingProgressBar.Value = e.ProgressPercentage
        Refresh()

        ' Only the final report carries a Savepoint, so the slots are filled and the status is
        ' shown once per load, not for the 0 report.
        If TypeOf e.UserState Is Savepoint Then
            InitializeProjectItems()

            If CurrentProject.File Is Nothing Then
                ShowStatus(My.Resources.The_new_project_is_open, Not Me._isStartupOpen)
            Else
                ShowStatus(My.Resources.The_project + CurrentProject.Name + My.Resources.was_successfully_opened, Not Me._isStartupOpen)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Does the same open, fallback and decryption steps as LoadProjectInBackground, but
    ''' synchronously on the calling thread. Unlike that method, it calls PromptDecryptSavepoint
    ''' directly, sets CurrentProject before checking for failure, and shows the FastPaste_2 notice
    ''' without saving the project again.
    ''' </summary>
    Private Sub OpenProjectFile(file As FileInfo)

        Dim project As Savepoint = Nothing
        Dim defaultProjectOpening As Boolean = False

        If file Is Nothing Then
            project = New Savepoint
        Else
            project = Savepoint.Open(file)
        End If

        If project Is Nothing Then
            project = New Savepoint
            project.File = file

            If Savepoint.IsDefaultProject(project) Then
                defaultProjectOpening = True
            Else
                project = Nothing
            End If
        End If

        If project IsNot Nothing AndAlso project.UsesCryptography AndAlso project.IsEncrypted Then
            Dim result As DialogResult = PromptDecryptSavepoint(project)
            ' When decryption is declined, the current project is left unchanged and only a status
            ' message reports it.
            If result <> DialogResult.OK Then
                'show message, the project is not open
                ShowStatus(My.Resources.The_project_was_not_decrypte)
                Exit Sub
            End If
        End If

        ' Set before the null check, so a failed open clears the current project.
        ' InitializeProjectItems returns at once when the project is Nothing.
        CurrentProject = project
        InitializeProjectItems()

        If project Is Nothing Then
            If defaultProjectOpening Then
                Exit Sub
            Else
                MessageBox.Show(Me, My.Resources.The_default_project + file.Name, My.Resources.Default_Project_Not_Found, MessageBoxButtons.OK, MessageBoxIcon.Error)
                ShowStatus(My.Resources.Error_Opening_Project)
                Exit Sub
            End If
        Else
            project.IsDirty = False
            If project.File IsNot Nothing Then
                MyMruManager.Add(project.File.FullName)
            End If

            If project.Version = SavePointVerisons.FastPaste_2 Then
                MessageBox.Show(Me, My.Resources.This_project_is_created_with, My.Resources.Project_Conversion_Warning, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End If

        If CurrentProject.File Is Nothing Then
            ShowStatus(My.Resources.The_new_project_is_open)
        Else
            ShowStatus(My.Resources.The_project_was_loaded_succ)
        End If

    End Sub

    ''' <summary>
    ''' Redraw and layout are suspended while rows, columns, numbering and items change, so the grid
    ''' repaints once afterwards instead of after each property change.
    ''' </summary>
    Private Sub ConfigureClipTable()
        RedrawHelper.DisableRedraw(ClipTable)
        With ClipTable
            .SuspendLayout()
            .ShowNumbers = My.Settings.Options_ClipGrid_ShowNumbers
            ClipTable.Rows = CInt(My.Settings.Options_ClipGrid_Rows)
            ClipTable.Columns = CInt(My.Settings.Options_ClipGrid_Columns)
            ' Without a current project, the grid keeps whatever items it already had.
            If CurrentProject IsNot Nothing Then
                ClipTable.Items = CurrentProject.Items
            End If
        End With
        ClipTable.ResumeLayout(True)
        RedrawHelper.EnableRedraw(ClipTable)
        ClipTable.Refresh()
    End Sub

    ''' <summary>
    ''' Adds one menu entry per non-empty clip. Each entry gets its own handler instance holding
    ''' that clip, so a click copies the right item.
    ''' </summary>
    Private Sub AddRecentClipMenuItems(mic As ToolStripItemCollection)
        If Not IsProjectOpened Then Exit Sub
        For Each item As ClipItem In CurrentProject.Items
            If item.IsEmpty Then Continue For
            Dim s As String = String.Format(My.Resources.DISPLAY_FORMAT, item.Sequence, item.GetDisplayName().Replace(Environment.NewLine, " "))
            Const strLen As Integer = 50

            ' Labels over 50 characters are cut to 47 and given the ellipsis resource. For
            ' example, a 60-character label keeps its first 47 characters.
            If s.Length > strLen Then s = s.Substring(0, strLen - 3) + My.Resources.ellipses_caracter
            Dim handler As New ClipCopyPasteHandler(Nothing) With {.Item = item}
            Dim mi As New ToolStripMenuItem(s, My.Resources.Copy_16, AddressOf handler.OnCopyPasteClick)
            mic.Add(mi)
        Next
    End Sub

    ''' <summary>
    ''' Bar-item version of the clip list. It returns True only if at least one non-empty clip was
    ''' added, so False means the list stayed empty.
    ''' </summary>
    Private Function AddRecentClipBarItems(mic As DevExpress.XtraBars.BarItemLinkCollection) As Boolean
        If Not IsProjectOpened Then Return False
        Dim retVal As Boolean = False
        For Each item As ClipItem In CurrentProject.Items
            If item.IsEmpty Then Continue For
            Dim s As String = String.Format(My.Resources.DISPLAY_FORMAT, item.Sequence, item.GetDisplayName().Replace(Environment.NewLine, " "))
            Const strLen As Integer = 50
            If s.Length > strLen Then s = s.Substring(0, strLen - 3) + My.Resources.ellipses_caracter
            Dim bi As New DevExpress.XtraBars.BarButtonItem()
            bi.Caption = s
            bi.Glyph = My.Resources.Copy_16
            Dim handler As New ClipPasteItemHandler(Nothing) With {.Item = item}
            AddHandler bi.ItemClick, AddressOf handler.OnPasteClick
            mic.Add(bi)
            retVal = True
        Next
        Return retVal
    End Function

    ''' <summary>
    ''' Builds the title from the application name and the bracketed project name. License details
    ''' are added only for registered customers with the licensing feature on: the company or
    ''' personal name for non-anonymous licenses, the license description, a non-commercial tag, and
    ''' expiry text.
    ''' </summary>
    Public Sub RefreshTitleBar()
        Dim applicationName As String = FeatureManager.GetApplicationName(False, False)

        Dim newTitle As String = applicationName
        Dim projectName As String = String.Empty
        Dim project As Savepoint = CurrentProject
        If project IsNot Nothing Then projectName = My.Resources.start_invariant__project + CurrentProject.Name + My.Resources.invariant__end
        If Not String.IsNullOrEmpty(projectName) Then
            newTitle += My.Resources.dash + projectName
        End If
        If LicenseManager.CurrentCustomer.Registered AndAlso FeatureManager.GetFeatureEnabled(eFeature.Licensing) Then
            If LicenseManager.CurrentCustomer.AnonymousLicense = False Then
                If LicenseManager.CurrentCustomer.CompanyLicense Then
                    newTitle += My.Resources.dash + LicenseManager.CurrentCustomer.CompanyName
                Else
                    newTitle += My.Resources.dash + LicenseManager.CurrentCustomer.FirstName + My.Resources.space_caracter + LicenseManager.CurrentCustomer.LastName
                End If
            End If

            newTitle += My.Resources.start_invariant__project + LicenseManager.GetLicenseDescription(True) + My.Resources.invariant__end
            If LicenseManager.CurrentCustomer.CommercialUse = False Then
                newTitle += My.Resources.start_invariant__Non_Commercial_use_only
            End If

            If LicenseManager.CurrentCustomer.ExpiringLicense Then
                Dim daysToGo As Integer = LicenseManager.GetDaysToExpiration(LicenseManager.CurrentCustomer)
                ' Expiry text depends on the day count. At 0 or below, or at exactly 1, a fixed
                ' text is added. From 2 to 45 the count is included, so 10 appends "10". Above 45,
                ' nothing is added.
                If daysToGo <= 0 Then
                    newTitle += My.Resources.start_invariant__License_Expired__invariant__end
                ElseIf daysToGo = 1 Then
                    newTitle += My.Resources.start_invariant__License_expired_1_day_ago_invariant__end
                ElseIf daysToGo <= 45 Then
                    newTitle += My.Resources.start_invariant__License_expired + CStr(LicenseManager.GetDaysToExpiration(LicenseManager.CurrentCustomer)) + My.Resources.day_s__ago_invariant__end
                End If
            End If
        End If
        Text = newTitle
    End Sub

    Private Sub UpdateLicenseBarItems()
        Dim registered As Boolean = LicenseManager.CurrentCustomer.Registered
        ' Buy buttons are hidden only for registered licenses that do not expire. An expiring
        ' license keeps them visible even when registered.
        If registered AndAlso Not LicenseManager.CurrentCustomer.ExpiringLicense Then
            Me.BuyNowBarButtonItem.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
            Me.BuyNowToolBarButtonItem.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
            Me.EnterLicenseBarButtonItem.Caption = My.Resources.Cha_nge_License
        Else
            Me.BuyNowBarButtonItem.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
            Me.BuyNowToolBarButtonItem.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
            Me.EnterLicenseBarButtonItem.Caption = My.Resources.Enter_L_icense
        End If
    End Sub

    Private Sub OnColumnLayoutItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs)
        ShowWaitCursor(False)
        ' Each layout keeps 30 cells in total: one column of 30, two of 15, or three of 10. This
        ' matches the 30 slots InitializeProjectItems creates. An unknown sender leaves the
        ' settings as they are but still saves them.
        If sender Is OneColumnLayoutBarCheckItem Then
            My.Settings.Options_ClipGrid_Columns = 1
            My.Settings.Options_ClipGrid_Rows = 30
        ElseIf sender Is TwoColumnLayoutBarCheckItem Then
            My.Settings.Options_ClipGrid_Columns = 2
            My.Settings.Options_ClipGrid_Rows = 15
        ElseIf sender Is ThreeColumnLayoutBarCheckItem Then
            My.Settings.Options_ClipGrid_Columns = 3
            My.Settings.Options_ClipGrid_Rows = 10
        End If
        My.Settings.Save()
        RemoveWaitCursor()
    End Sub

#End Region

End Class
End Namespace
