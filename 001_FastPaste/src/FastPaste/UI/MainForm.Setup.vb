Imports System.ComponentModel
Imports System.IO
Imports System.Text
Imports DevExpress.XtraBars
Imports FastPaste.Model
Imports FastPaste.Utils
Imports FastPaste.UI.Actions
Imports Tellenia.Utils

Namespace FastPaste.UI
Partial Public Class MainForm
    Inherits AbstractForm
    Implements INotifyPropertyChanged

#Region "Controls"

    Friend WithEvents ToLowercaseBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ToUppercaseBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents CapitalizeBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents MakeSentencesBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents HelpBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents WizardBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents CheckForUpdatesBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ContactSupportBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents WebsiteBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents SwiftToDoListWebsiteBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BlogBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents TwitterBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents GooglePlusBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents FacebookBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents AboutBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents AutoButtonBarCheckItem As DevExpress.XtraBars.BarCheckItem
    Friend WithEvents ImageAndTextButtonBarCheckItem As DevExpress.XtraBars.BarCheckItem
    Friend WithEvents ImageButtonBarCheckItem As DevExpress.XtraBars.BarCheckItem
    Friend WithEvents TextButtonBarCheckItem As DevExpress.XtraBars.BarCheckItem
    Friend WithEvents ShowNumbersBarCheckItem As DevExpress.XtraBars.BarCheckItem
    Friend WithEvents ProgressLabel As System.Windows.Forms.Label
    Friend WithEvents NoneToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpProvider As System.Windows.Forms.HelpProvider
    Friend WithEvents MySaveFileDialog As System.Windows.Forms.SaveFileDialog
    Friend WithEvents MyOpenFileDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents MyBarManager As DevExpress.XtraBars.BarManager
    Friend WithEvents MyToolBar As DevExpress.XtraBars.Bar
    Friend WithEvents PinToolBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents NewProjectToolBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents OpenProjectToolBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents SaveProjectToolBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents QuickProjectsToolBarStaticItem As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents LoadDefaultProjectBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ConfigureQuickProjectsBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents HelpToolBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents WebsiteToolBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents MyMenuBar As DevExpress.XtraBars.Bar
    Friend WithEvents FileBarSubItem As DevExpress.XtraBars.BarSubItem
    Friend WithEvents NewProjectBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents OpenProjectBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RecentProjectsBarSubItem As DevExpress.XtraBars.BarSubItem
    Friend WithEvents BarMdiChildrenListItem1 As DevExpress.XtraBars.BarMdiChildrenListItem
    Friend WithEvents SecurityOptionsBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents PortableDeployBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents HideToSystemTrayBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ExitBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarSubItem1 As DevExpress.XtraBars.BarSubItem
    Friend WithEvents AlwaysOnTopBarCheckItem As DevExpress.XtraBars.BarCheckItem
    Friend WithEvents EnableMoveModeBarCheckItem As DevExpress.XtraBars.BarCheckItem
    Friend WithEvents OptionsBarSubItem As DevExpress.XtraBars.BarSubItem
    Friend WithEvents PreferencesBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents HideOnCopyBarCheckItem As DevExpress.XtraBars.BarCheckItem
    Friend WithEvents MinimzeOnCopyBarCheckItem As DevExpress.XtraBars.BarCheckItem
    Friend WithEvents ShowOnCopyBarCheckItem As DevExpress.XtraBars.BarCheckItem
    Friend WithEvents AutopasteOnCopyButton As DevExpress.XtraBars.BarCheckItem
    Friend WithEvents AutopasteOnGlobalHotkey As DevExpress.XtraBars.BarCheckItem
    Friend WithEvents ClipboardBarSubItem As DevExpress.XtraBars.BarSubItem
    Friend WithEvents CopyDateTimeBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents CopyTimeBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents CopyDateBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RemoveDiacriticsBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ReverseTextBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ClearClipboardBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents MyStatusBar As DevExpress.XtraBars.Bar
    Friend WithEvents BarStaticItem1 As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents LastActiveWindowBarStaticItem As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents BarEditItem1 As DevExpress.XtraBars.BarEditItem
    Friend WithEvents RepositoryItemRadioGroup1 As DevExpress.XtraEditors.Repository.RepositoryItemRadioGroup
    Friend WithEvents ShowContextBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents HideContextBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ToolsContextBarSubItem As DevExpress.XtraBars.BarSubItem
    Friend WithEvents ToLowercaseContextBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ToUppercaseContextBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents CapitalizeContextBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents MakeSentencesContextBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents CopyDateTimeContextBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents CopyTimeContextBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents CopyDateContextBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RemoveDiacriticsContextBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ReverseTextContextBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ClearClipboardContextBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents PreferencesContextBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ExitContextBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RepositoryItemMRUEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemMRUEdit
    Friend WithEvents RepositoryItemComboBox2 As DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    Friend WithEvents DeployFolderBrowserDialog As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents MyContextPopupMenu As DevExpress.XtraBars.PopupMenu
    Friend WithEvents MyAlertControl As DevExpress.XtraBars.Alerter.AlertControl

#End Region

#Region "Native Methods"

    ''' <summary>
    ''' The title of the last active window, shown in the status bar.
    ''' </summary>
    <Runtime.InteropServices.DllImport("user32", EntryPoint:="GetWindowTextW", CharSet:=Runtime.InteropServices.CharSet.Unicode)> _
    Private Shared Function GetWindowText(ByVal hWnd As IntPtr, ByVal text As StringBuilder, ByVal maxCount As Integer) As Integer
    End Function

#End Region

#Region "Private Constants"

    ''' <summary>
    ''' Each application hotkey setting has an Enabled setting of the same name with this suffix.
    ''' </summary>
    Private Const EnabledSuffix As String = "Enabled"
    Private Const QuickProjectCount As Integer = 10

#End Region

#Region "Private Variables"

    Private _currentProject As Savepoint
    Private _applicationBar As Tellenia.Interop.ApplicationBar
    Private ReadOnly _quickProjectButtons As New List(Of BarButtonItem)
    Private _settingsWatcher As SettingsWatcher

    ''' <summary>
    ''' A window state that MainFormActions.Show restores once in place of LastWindowState. Normal
    ''' means LastWindowState is used.
    ''' </summary>
    Friend PendingWindowState As FormWindowState = FormWindowState.Normal

#End Region

#Region "Constructor"

    Public Sub New()
        ' The clip tiles reach this form through Instance and bind their hotkeys on the secondary
        ' registrar as soon as they get their items.
        modMain.frmMainInstance = Me
        _hotkeyRegistrarPrimary = New HotkeyRegistrar(Me)
        _hotkeyRegistrarSecondary = New HotkeyRegistrar(Me)

        InitializeComponent()

        Actions = New MainFormActions(Me)

        ' Project loading and status
        AddHandler OpenProjectBackgroundWorker.DoWork, AddressOf LoadProjectInBackground
        AddHandler OpenProjectBackgroundWorker.ProgressChanged, AddressOf OnProjectLoadProgress
        AddHandler OpenProjectBackgroundWorker.RunWorkerCompleted, AddressOf OnProjectLoadCompleted
        AddHandler StatusTimer.Tick, AddressOf OnStatusTimerTick

        ' File menu and toolbar
        AddHandler NewProjectBarButtonItem.ItemClick, Sub(sender, e) Actions.NewProject()
        AddHandler NewProjectToolBarButtonItem.ItemClick, Sub(sender, e) Actions.NewProject()
        AddHandler OpenProjectBarButtonItem.ItemClick, Sub(sender, e) Actions.OpenProject()
        AddHandler OpenProjectToolBarButtonItem.ItemClick, Sub(sender, e) Actions.OpenProject()
        AddHandler RecentProjectsBarSubItem.Popup, AddressOf UpdateRecentProjectsMenu
        AddHandler SaveBarButtonItem.ItemClick, Sub(sender, e) Actions.Save()
        AddHandler SaveProjectToolBarButtonItem.ItemClick, Sub(sender, e) Actions.Save()
        AddHandler SaveAsBarButtonItem.ItemClick, Sub(sender, e) Actions.SaveAs()
        AddHandler MakeProjectDefaultBarButtonItem.ItemClick, Sub(sender, e) Actions.MakeProjectDefault()
        AddHandler SecurityOptionsBarButtonItem.ItemClick, Sub(sender, e) ManageProjectEncryption()
        AddHandler ExportHotkeysBarButtonItem.ItemClick, Sub(sender, e) ShowExportForm()
        AddHandler PortableDeployBarButtonItem.ItemClick, Sub(sender, e) Actions.Deploy()
        AddHandler HideToSystemTrayBarButtonItem.ItemClick, Sub(sender, e) Actions.Hide()
        AddHandler ExitBarButtonItem.ItemClick, Sub(sender, e) Close(True)
        AddHandler PinToolBarButtonItem.ItemClick, Sub(sender, e) AlwaysOnTopBarCheckItem.Checked = Not AlwaysOnTopBarCheckItem.Checked
        AddHandler LoadDefaultProjectBarButtonItem.ItemClick, Sub(sender, e) Actions.OpenDefaultProject()
        AddHandler ConfigureQuickProjectsBarButtonItem.ItemClick, Sub(sender, e) ShowOptionsForm(OptionsForm._projectsToolStripButtonName)

        ' Window menu (the other items are bound to their settings in BindSettings)
        AddHandler OneColumnLayoutBarCheckItem.ItemClick, AddressOf OnColumnLayoutItemClick
        AddHandler TwoColumnLayoutBarCheckItem.ItemClick, AddressOf OnColumnLayoutItemClick
        AddHandler ThreeColumnLayoutBarCheckItem.ItemClick, AddressOf OnColumnLayoutItemClick

        ' Options menu
        AddHandler PreferencesBarButtonItem.ItemClick, Sub(sender, e) ShowOptionsForm()
        AddHandler PreferencesContextBarButtonItem.ItemClick, Sub(sender, e) ShowOptionsForm()

        ' Clipboard menu, the tray's Tools and the paste menu
        With ClipboardActions.Instance()
            AddHandler ToLowercaseBarButtonItem.ItemClick, Sub(sender, e) .ToLowerCase()
            AddHandler ToLowercaseContextBarButtonItem.ItemClick, Sub(sender, e) .ToLowerCase()
            AddHandler ToUppercaseBarButtonItem.ItemClick, Sub(sender, e) .ToUpperCase()
            AddHandler ToUppercaseContextBarButtonItem.ItemClick, Sub(sender, e) .ToUpperCase()
            AddHandler CapitalizeBarButtonItem.ItemClick, Sub(sender, e) .ToTitleCase()
            AddHandler CapitalizeContextBarButtonItem.ItemClick, Sub(sender, e) .ToTitleCase()
            AddHandler MakeSentencesBarButtonItem.ItemClick, Sub(sender, e) .ToSentenceCase()
            AddHandler MakeSentencesContextBarButtonItem.ItemClick, Sub(sender, e) .ToSentenceCase()
            AddHandler CopyDateTimeBarButtonItem.ItemClick, Sub(sender, e) .CopyCurrentDateTimeToClipboard()
            AddHandler CopyDateTimeContextBarButtonItem.ItemClick, Sub(sender, e) .CopyCurrentDateTimeToClipboard()
            AddHandler CopyTimeBarButtonItem.ItemClick, Sub(sender, e) .CopyCurrentTimeToClipboard()
            AddHandler CopyTimeContextBarButtonItem.ItemClick, Sub(sender, e) .CopyCurrentTimeToClipboard()
            AddHandler CopyDateBarButtonItem.ItemClick, Sub(sender, e) .CopyCurrentDateToClipboard()
            AddHandler CopyDateContextBarButtonItem.ItemClick, Sub(sender, e) .CopyCurrentDateToClipboard()
            AddHandler RemoveDiacriticsBarButtonItem.ItemClick, Sub(sender, e) .RemoveDiacritics()
            AddHandler RemoveDiacriticsContextBarButtonItem.ItemClick, Sub(sender, e) .RemoveDiacritics()
            AddHandler ReverseTextBarButtonItem.ItemClick, Sub(sender, e) .ReverseText()
            AddHandler ReverseTextContextBarButtonItem.ItemClick, Sub(sender, e) .ReverseText()
            AddHandler ClearClipboardBarButtonItem.ItemClick, Sub(sender, e) .Clear()
            AddHandler ClearClipboardContextBarButtonItem.ItemClick, Sub(sender, e) .Clear()
            AddHandler ClearClipboardPasteBarButtonItem.ItemClick, Sub(sender, e) .Clear()
        End With

        ' Help menu and toolbar
        AddHandler HelpBarButtonItem.ItemClick, Sub(sender, e) ShowHelpForm(Me)
        AddHandler HelpToolBarButtonItem.ItemClick, Sub(sender, e) ShowHelpForm(Me)
        AddHandler WizardBarButtonItem.ItemClick, Sub(sender, e) ShowQuickGuide()
        AddHandler BuyNowBarButtonItem.ItemClick, Sub(sender, e) FeatureManager.LaunchBuyURL(True)
        AddHandler BuyNowToolBarButtonItem.ItemClick, Sub(sender, e) FeatureManager.LaunchBuyURL(True)
        AddHandler EnterLicenseBarButtonItem.ItemClick, Sub(sender, e) ShowUnlockForm()
        ' There is no update checker: the download page shows the latest version.
        AddHandler CheckForUpdatesBarButtonItem.ItemClick, Sub(sender, e) SystemBrowser.OpenUrl(TelleniaWeb.URL_FP_Download)
        AddHandler ContactSupportBarButtonItem.ItemClick, Sub(sender, e) ShowContactForm(Me)
        AddHandler WebsiteBarButtonItem.ItemClick, Sub(sender, e) SystemBrowser.OpenUrl(TelleniaWeb.URL_FP_Homepage)
        AddHandler WebsiteToolBarButtonItem.ItemClick, Sub(sender, e) SystemBrowser.OpenUrl(TelleniaWeb.URL_FP_Homepage)
        AddHandler SwiftToDoListWebsiteBarButtonItem.ItemClick, Sub(sender, e) SystemBrowser.OpenUrl(TelleniaWeb.URL_STDL)
        AddHandler BlogBarButtonItem.ItemClick, Sub(sender, e) SystemBrowser.OpenUrl(TelleniaWeb.URL_Blog)
        AddHandler TwitterBarButtonItem.ItemClick, Sub(sender, e) SystemBrowser.OpenUrl(TelleniaWeb.URL_Twitter)
        AddHandler GooglePlusBarButtonItem.ItemClick, Sub(sender, e) SystemBrowser.OpenUrl(TelleniaWeb.URL_STDL_GooglePlus)
        AddHandler FacebookBarButtonItem.ItemClick, Sub(sender, e) SystemBrowser.OpenUrl(TelleniaWeb.URL_STDL_Facebook)
        AddHandler AboutBarButtonItem.ItemClick, Sub(sender, e) ShowAboutForm()

        ' Tray menu and paste menu
        AddHandler ShowContextBarButtonItem.ItemClick, Sub(sender, e) Actions.Show()
        AddHandler HideContextBarButtonItem.ItemClick, Sub(sender, e) Actions.Hide()
        AddHandler ExitContextBarButtonItem.ItemClick, Sub(sender, e) Close(True)
        AddHandler ClipsContextBarSubItem.Popup, AddressOf UpdateClipsContextMenu
        AddHandler MyPastePopupMenu.BeforePopup, AddressOf UpdatePastePopupMenu

        ' A licence entered anywhere shows in the title and in the buy and licence items.
        AddHandler LicenseManager.LicenseChanged, AddressOf OnLicenseChanged

        BindSettings()

        LastActiveWindowBarStaticItem.Caption = String.Empty
        CreateQuickProjectButtons()
        ' The recent list is read once here, and written back whenever a project is added to it.
        MyMruManager.Load()
        ApplyHotkeySettings()
    End Sub

#End Region

#Region "Properties"

    Public Shared ReadOnly Property Instance As MainForm
        Get
            Return modMain.frmMainInstance
        End Get
    End Property

    ''' <summary>
    ''' The setting names of the application hotkeys.
    ''' </summary>
    Public Shared ReadOnly Property ShortcutList As IEnumerable(Of String)
        Get
            Return New String() {SettingKeys.ShowHideHotkey, SettingKeys.GlobalMenuHotkey, SettingKeys.PasteMenuHotkey, SettingKeys.PasteNextHotkey, SettingKeys.PastePreviousHotkey}
        End Get
    End Property

    Public ReadOnly Property Actions As MainFormActions

    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged

    ''' <summary>
    ''' The load worker sets it on its own thread, so PropertyChanged can be raised there.
    ''' </summary>
    Public Property CurrentProject As Savepoint
        Get
            Return _currentProject
        End Get
        Set(value As Savepoint)
            _currentProject = value
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(NameOf(CurrentProject)))
        End Set
    End Property

    Public ReadOnly Property IsProjectOpened As Boolean
        Get
            Return CurrentProject IsNot Nothing
        End Get
    End Property

    ''' <summary>
    ''' The last active window of another program, which clips are pasted into. Nothing until
    ''' LastWindowTimer has seen one.
    ''' </summary>
    Public Property LastActiveWindow As WindowHandle

    ''' <summary>
    ''' True while the active window is one of this program's windows.
    ''' </summary>
    Public ReadOnly Property IsActiveWindowMe As Boolean
        Get
            Dim foreground As WindowHandle = WindowHandle.GetForeground()
            Return foreground IsNot Nothing AndAlso IsOwnWindow(foreground.Handle)
        End Get
    End Property

    Public ReadOnly Property IsVisibleToUser As Boolean
        Get
            Return Visible AndAlso WindowState <> FormWindowState.Minimized
        End Get
    End Property

#End Region

#Region "Startup and Licence"

    ''' <summary>
    ''' The first project load, on the load worker: the project named on the command line, else the
    ''' default project.
    ''' </summary>
    Public Sub OpenStartupProject()
        Dim startupFile As String = modMain.FPInfo.StartupParams.DatabaseFile
        If String.IsNullOrEmpty(startupFile) Then
            OpenDefaultProject(True)
        Else
            OpenProject(startupFile, True)
        End If
    End Sub

    Public Sub OnLicenseChanged()
        UpdateLicenseBarItems()
        RefreshTitleBar()
    End Sub

    Private Sub ExitApplication()
        modMainExit.ExitApplication()
    End Sub

#End Region

#Region "Settings"

    ''' <summary>
    ''' The menus' check items show their settings and save them at once. The watcher reacts to
    ''' saved changes, whether they come from these items or from the options dialog.
    ''' </summary>
    Private Sub BindSettings()
        With SettingsBinder.Default
            .Bind(SettingKeys.ClipGridButtonStyle, New Dictionary(Of Object, BarCheckItem) From {
                      {Options.ButtonStyle.Auto, AutoButtonBarCheckItem},
                      {Options.ButtonStyle.ImageAndText, ImageAndTextButtonBarCheckItem},
                      {Options.ButtonStyle.Image, ImageButtonBarCheckItem},
                      {Options.ButtonStyle.Text, TextButtonBarCheckItem}}, True)
            .Bind(SettingKeys.ClipGridShowNumbers, ShowNumbersBarCheckItem, True)
            .Bind(SettingKeys.MakeTopmost, AlwaysOnTopBarCheckItem, True)
            .Bind(SettingKeys.ClipGridMoveModeEnabled, EnableMoveModeBarCheckItem, True)
            .Bind(SettingKeys.AfterPasteAction, New Dictionary(Of Object, BarCheckItem) From {
                      {Options.AfterPasteActions.Hide, HideOnCopyBarCheckItem},
                      {Options.AfterPasteActions.Minimize, MinimzeOnCopyBarCheckItem},
                      {Options.AfterPasteActions.Show, ShowOnCopyBarCheckItem}}, True)
            .Bind(SettingKeys.EnableAutopaste, AutopasteOnCopyButton, True)
            .Bind(SettingKeys.EnableAutopasteForHotkeys, AutopasteOnGlobalHotkey, True)
        End With

        _settingsWatcher = New SettingsWatcher(My.Settings)
        With _settingsWatcher
            .SettingChanged(SettingKeys.ClipGridRows, AddressOf OnGridSettingsChanged)
            .SettingChanged(SettingKeys.ClipGridColumns, AddressOf OnGridSettingsChanged)
            .SettingChanged(SettingKeys.ClipGridColumns, Sub(sender, args) UpdateColumnLayoutItems())
            .SettingChanged(SettingKeys.ClipGridShowNumbers, AddressOf OnShowNumbersChanged)
            .SettingChanged(SettingKeys.ClipGridButtonStyle, AddressOf OnLayoutSettingsChanged)
            .SettingChanged(SettingKeys.MakeTopmost, Sub(sender, args) TopMost = CBool(args.NewValue))
            .SettingChanged(SettingKeys.EnableDocking, Sub(sender, args) ApplyDocking())
            .SettingChanged(SettingKeys.DockStyle, Sub(sender, args) ApplyDocking())

            ' The same start command as at program start.
            Dim autostartHandler As New SettingChangeHandler With {.StartCommand = """" & My.Paths.ApplicationPath & """"}
            .SettingChanged(SettingKeys.Autostart, AddressOf autostartHandler.OnSettingChanged)

            For Each hotkeyName As String In ShortcutList
                .SettingChanged(hotkeyName, AddressOf OnReloadSettingsChanged)
                .SettingChanged(hotkeyName & EnabledSuffix, AddressOf OnReloadSettingsChanged)
            Next
            For index As Integer = 1 To QuickProjectCount
                .SettingChanged(ShortcutKeys.BuildSettingKey(index), AddressOf OnReloadSettingsChanged)
            Next
        End With

        TopMost = CBool(My.Settings(SettingKeys.MakeTopmost))
        ApplyGridLayout()
        UpdateColumnLayoutItems()
    End Sub

    Private Sub UpdateColumnLayoutItems()
        Dim columns As Integer = CInt(My.Settings.Options_ClipGrid_Columns)
        OneColumnLayoutBarCheckItem.Checked = (columns = 1)
        TwoColumnLayoutBarCheckItem.Checked = (columns = 2)
        ThreeColumnLayoutBarCheckItem.Checked = (columns = 3)
    End Sub

    ''' <summary>
    ''' Lays the grid out for its rows and columns once both are set, and applies the button style.
    ''' Auto gives image and text buttons while the tiles are wide (one or two columns) and image
    ''' buttons in three columns.
    ''' </summary>
    Private Sub ApplyGridLayout()
        ClipTable.Reconfigure()
        Select Case CType(My.Settings(SettingKeys.ClipGridButtonStyle), Options.ButtonStyle)
            Case Options.ButtonStyle.Image
                ClipTable.ButtonStyle = Tellenia.Forms.Controls.ButtonStyle.Image
            Case Options.ButtonStyle.Text
                ClipTable.ButtonStyle = Tellenia.Forms.Controls.ButtonStyle.Text
            Case Options.ButtonStyle.Auto
                If ClipTable.Columns >= 3 Then
                    ClipTable.ButtonStyle = Tellenia.Forms.Controls.ButtonStyle.Image
                Else
                    ClipTable.ButtonStyle = Tellenia.Forms.Controls.ButtonStyle.ImageAndText
                End If
            Case Else
                ClipTable.ButtonStyle = Tellenia.Forms.Controls.ButtonStyle.ImageAndText
        End Select
    End Sub

    ''' <summary>
    ''' The application bar needs the window handle and would be moved by the start position, so
    ''' this first runs once the window is shown. Turning docking off gives the window its own place
    ''' back.
    ''' </summary>
    Private Sub ApplyDocking()
        If CBool(My.Settings(SettingKeys.EnableDocking)) Then
            If _applicationBar Is Nothing Then _applicationBar = New Tellenia.Interop.ApplicationBar(Me)
            _applicationBar.Dock = CType(My.Settings(SettingKeys.DockStyle), Tellenia.Interop.DockStyle)
            _applicationBar.Register()
        ElseIf _applicationBar IsNot Nothing Then
            _applicationBar.Unregister()
        End If
    End Sub

    Private Sub ShowOptionsForm(Optional preselectedTab As String = Nothing)
        Using frm As New OptionsForm(preselectedTab)
            frm.ShowDialog(Me)
        End Using
    End Sub

#End Region

#Region "Hotkeys"

    ''' <summary>
    ''' The primary registrar holds the application hotkeys and the quick-project hotkeys. The
    ''' quick-project toolbar buttons follow the same settings.
    ''' </summary>
    Private Sub ApplyHotkeySettings()
        RegisterApplicationHotkey(SettingKeys.ShowHideHotkey, AddressOf OnShowHideHotkey)
        RegisterApplicationHotkey(SettingKeys.GlobalMenuHotkey, AddressOf OnGlobalMenuHotkey)
        RegisterApplicationHotkey(SettingKeys.PasteMenuHotkey, AddressOf OnPasteMenuHotkey)
        RegisterApplicationHotkey(SettingKeys.PasteNextHotkey, AddressOf OnPasteNextHotkey)
        RegisterApplicationHotkey(SettingKeys.PastePreviousHotkey, AddressOf OnPastePreviousHotkey)

        For index As Integer = 1 To QuickProjectCount
            Dim hotkeyName As String = ShortcutKeys.BuildSettingKey(index)
            Dim projectFile As String = ShortcutKeys.GetSettingValue(index)
            Dim hasProject As Boolean = Not String.IsNullOrEmpty(projectFile)

            _hotkeyRegistrarPrimary.Unregister(hotkeyName, True)
            If hasProject Then
                Dim handler As New QuickLoadHotkeyHandler(Nothing) With {.Owner = Me, .HotkeyIndex = index}
                _hotkeyRegistrarPrimary.Pressed(hotkeyName, AddressOf handler.OnQuickLoadHotkey)
                RegisterHotkey(_hotkeyRegistrarPrimary, hotkeyName, ShortcutKeys.GetKeyInfo(index))
            End If

            With _quickProjectButtons(index - 1)
                .Caption = If(hasProject, Path.GetFileNameWithoutExtension(projectFile), String.Empty)
                .Hint = projectFile
                .Visibility = If(hasProject, BarItemVisibility.Always, BarItemVisibility.Never)
            End With
        Next
    End Sub

    Private Sub RegisterApplicationHotkey(hotkeyName As String, handler As HotkeyPressedEventHandler)
        _hotkeyRegistrarPrimary.Unregister(hotkeyName, True)
        If Not CBool(My.Settings(hotkeyName & EnabledSuffix)) Then Exit Sub
        _hotkeyRegistrarPrimary.Pressed(hotkeyName, handler)
        RegisterHotkey(_hotkeyRegistrarPrimary, hotkeyName, TryCast(My.Settings(hotkeyName), KeyInfo))
    End Sub

    ''' <summary>
    ''' A missing or empty key registers nothing.
    ''' </summary>
    Private Shared Sub RegisterHotkey(registrar As HotkeyRegistrar, hotkeyName As String, key As KeyInfo)
        If key Is Nothing OrElse key.IsEmpty Then Exit Sub
        registrar.Register(hotkeyName, key)
    End Sub

    ''' <summary>
    ''' Binds the clip's hotkey on the secondary registrar under the clip's number, in place of what
    ''' that number had before. An empty clip gets no hotkey.
    ''' </summary>
    Public Sub BindClipHotkey(item As ClipItem)
        If item Is Nothing Then Exit Sub
        Dim hotkeyName As String = item.Sequence.ToString()
        _hotkeyRegistrarSecondary.Unregister(hotkeyName, True)
        If item.IsEmpty Then Exit Sub

        Dim handler As New ClipItemHotkeyHandler With {.Item = item, .Owner = Me}
        _hotkeyRegistrarSecondary.Pressed(hotkeyName, AddressOf handler.OnClipItemHotkey)
        RegisterHotkey(_hotkeyRegistrarSecondary, hotkeyName, ClipItemShortcuts.GetShortcut(item))
    End Sub

    Private Sub BindClipHotkeys()
        For Each item As ClipItem In CurrentProject.Items
            BindClipHotkey(item)
        Next
    End Sub

    Friend Sub Hotkey_ClipItem(sender As Object, e As HotkeyPressedEventArgs, item As ClipItem)
        ClipActions.Instance().CopyAndPaste(item, True)
        e.Handled = True
    End Sub

    Friend Sub Hotkey_QuickLoadProject(sender As Object, e As HotkeyPressedEventArgs, index As Integer)
        Dim opener As New RecentProjectOpener(Nothing) With {.Owner = Me, .ProjectIndex = index}
        opener.OpenProject()
        e.Handled = True
    End Sub

    Private Sub OnShowHideHotkey(sender As Object, e As HotkeyPressedEventArgs)
        Actions.Toggle()
        e.Handled = True
    End Sub

    Private Sub OnGlobalMenuHotkey(sender As Object, e As HotkeyPressedEventArgs)
        MyContextPopupMenu.ShowPopup(Control.MousePosition)
        e.Handled = True
    End Sub

    Private Sub OnPasteMenuHotkey(sender As Object, e As HotkeyPressedEventArgs)
        MyPastePopupMenu.ShowPopup(Control.MousePosition)
        e.Handled = True
    End Sub

    Private Sub OnPasteNextHotkey(sender As Object, e As HotkeyPressedEventArgs)
        PasteNeighbourClip(1)
        e.Handled = True
    End Sub

    Private Sub OnPastePreviousHotkey(sender As Object, e As HotkeyPressedEventArgs)
        PasteNeighbourClip(-1)
        e.Handled = True
    End Sub

    ''' <summary>
    ''' Pastes the first non-empty clip after (1) or before (-1) the selected one, going round the
    ''' list. With no clip selected, next starts at the first clip and previous at the last.
    ''' </summary>
    Private Sub PasteNeighbourClip(direction As Integer)
        If Not IsProjectOpened Then Exit Sub
        Dim items As IList(Of ClipItem) = CurrentProject.Items
        Dim index As Integer = items.IndexOf(ClipTable.SelectedClip)
        If index < 0 AndAlso direction < 0 Then index = items.Count
        For count As Integer = 1 To items.Count
            index = (index + direction + items.Count) Mod items.Count
            If Not items(index).IsEmpty Then
                ClipActions.Instance().CopyAndPaste(items(index), True)
                Exit Sub
            End If
        Next
    End Sub

#End Region

#Region "Menus"

    ''' <summary>
    ''' One toolbar button per quick-project slot, after the "Quick projects:" label. ApplyHotkeySettings
    ''' shows the buttons of the slots that hold a project.
    ''' </summary>
    Private Sub CreateQuickProjectButtons()
        Dim position As Integer = MyToolBar.ItemLinks.TakeWhile(Function(link) link.Item IsNot QuickProjectsToolBarStaticItem).Count() + 1
        For index As Integer = 1 To QuickProjectCount
            Dim button As New BarButtonItem()
            button.Visibility = BarItemVisibility.Never
            Dim opener As New RecentProjectOpener(Nothing) With {.Owner = Me, .ProjectIndex = index}
            AddHandler button.ItemClick, AddressOf opener.OnOpenProjectClick
            _quickProjectButtons.Add(button)
            MyToolBar.ItemLinks.Insert(position, button)
            position += 1
        Next
    End Sub

    ''' <summary>
    ''' The recent projects are rebuilt from MyMruManager as the File menu opens; the submenu is
    ''' disabled while the list is empty.
    ''' </summary>
    Private Sub UpdateRecentProjectsMenu(sender As Object, e As CancelEventArgs)
        With RecentProjectsBarSubItem
            .BeginUpdate()
            .ItemLinks.Clear()
            For Each projectFile As String In MyMruManager.Items
                Dim item As New BarButtonItem()
                item.Caption = MyMruManager.GetDisplayName(projectFile)
                Dim closure As New MenuClickClosure(Nothing) With {.ProjectFile = projectFile, .Owner = Me}
                AddHandler item.ItemClick, AddressOf closure.OnMenuItemClick
                .ItemLinks.Add(item)
            Next
            .Enabled = .ItemLinks.Count > 0
            .EndUpdate()
        End With
    End Sub

    Friend Sub OnRecentProjectSelected(sender As Object, target As FileTarget) Handles MyMruManager.ItemSelected
        Actions.OpenProjectFromFile(target.File)
    End Sub

#End Region

#Region "Status"

    Private Sub OnShowStatus(message As String, allowNotification As Boolean)
        Dim state As New StatusMessageState With {.Message = message, .ShowInTray = allowNotification, .Owner = Me}
        state.ShowStatusNotification()
    End Sub

    ''' <summary>
    ''' A newly active window of another program becomes LastActiveWindow, and its title shows in
    ''' the status bar. The program's own windows are passed over.
    ''' </summary>
    Private Sub OnLastWindowTimerTick(sender As Object, e As EventArgs) Handles LastWindowTimer.Tick
        Dim foreground As WindowHandle = WindowHandle.GetForeground()
        If foreground Is Nothing OrElse IsOwnWindow(foreground.Handle) Then Exit Sub
        If LastActiveWindow IsNot Nothing AndAlso LastActiveWindow.Handle = foreground.Handle Then Exit Sub

        LastActiveWindow = foreground
        Dim title As New StringBuilder(256)
        GetWindowText(foreground.Handle, title, title.Capacity)
        LastActiveWindowBarStaticItem.Caption = title.ToString()
    End Sub

    Private Function IsOwnWindow(handle As IntPtr) As Boolean
        Return ContainsFormHandle(handle.ToInt32(), Application.OpenForms.Cast(Of Form)().ToArray())
    End Function

#End Region

#Region "Window"

    Private Sub OnTrayIconClick(sender As Object, e As MouseEventArgs) Handles NotifyIcon.MouseClick
        Select Case e.Button
            Case MouseButtons.Left
                Actions.Toggle()
            Case MouseButtons.Right
                MyContextPopupMenu.ShowPopup(Control.MousePosition)
        End Select
    End Sub

    Private Sub OnFormShown(sender As Object, e As EventArgs) Handles Me.Shown
        ApplyDocking()
    End Sub

    ' Mono raises Resize while it shows a window hidden minimized, before MainFormActions.Show restores
    ' it; hiding it there left the window on screen marked hidden, its bars undrawn.
    Private _isShowing As Boolean

    Protected Overrides Sub SetVisibleCore(value As Boolean)
        _isShowing = value
        MyBase.SetVisibleCore(value)
        _isShowing = False
    End Sub

    Private Sub OnFormResize(sender As Object, e As EventArgs) Handles Me.Resize
        If Not _isShowing AndAlso WindowState = FormWindowState.Minimized AndAlso CBool(My.Settings(SettingKeys.HideWhenMinimized)) Then
            Actions.Hide()
        End If
    End Sub

    Protected Overrides Sub OnExtraKeyDown(e As KeyEventArgs)
        If e.KeyCode = Keys.Escape AndAlso CBool(My.Settings(SettingKeys.HideOnEsc)) Then
            Actions.Hide()
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Closing the window hides it when the option says so. Otherwise the window closes through
    ''' Close(force), which asks about unsaved changes and ends the program; that close passes here.
    ''' </summary>
    Private Sub OnFormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If _isForceClose Then Exit Sub
        e.Cancel = True
        If e.CloseReason = CloseReason.UserClosing AndAlso CBool(My.Settings(SettingKeys.HideWhenClosed)) Then
            Actions.Hide()
        Else
            BeginInvoke(New VoidCallback(Sub() Close(True)))
        End If
    End Sub

#End Region

End Class
End Namespace
