Imports Tellenia.Forms.Controls
Imports System.ComponentModel
Imports FastPaste.UI.Controls
Imports System.IO
Imports DevExpress.XtraBars

Namespace FastPaste.UI

    Partial Public Class MainForm
        Inherits AbstractForm

        '''<summary>
        ''' Required method for Designer support - do not modify
        ''' the contents of this method with the code editor.
        '''</summary>
        <System.Diagnostics.DebuggerStepThrough()>
        Private Sub InitializeComponent()
            Dim GuidanceBarSubItem As DevExpress.XtraBars.BarSubItem
            Dim HelpAboutBarSubItem As DevExpress.XtraBars.BarSubItem
            Dim ClipTableLayoutBarSubItem As DevExpress.XtraBars.BarSubItem
            Dim ClipViewBarSubItem As DevExpress.XtraBars.BarSubItem
            Dim TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
            Dim FlowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel
            Dim Panel1 As System.Windows.Forms.Panel
            Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainForm))
            Dim WebsiteLinksBarSubItem As DevExpress.XtraBars.BarSubItem
            Me.ToLowercaseBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
            Me.ToUppercaseBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
            Me.CapitalizeBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
            Me.MakeSentencesBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
            Me.HelpBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
            Me.WizardBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
            Me.BuyNowBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
            Me.EnterLicenseBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
            Me.CheckForUpdatesBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
            Me.ContactSupportBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
            Me.WebsiteBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
            Me.SwiftToDoListWebsiteBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
            Me.BlogBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
            Me.TwitterBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
            Me.GooglePlusBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
            Me.FacebookBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
            Me.AboutBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
            Me.OneColumnLayoutBarCheckItem = New DevExpress.XtraBars.BarCheckItem()
            Me.TwoColumnLayoutBarCheckItem = New DevExpress.XtraBars.BarCheckItem()
            Me.ThreeColumnLayoutBarCheckItem = New DevExpress.XtraBars.BarCheckItem()
            Me.AutoButtonBarCheckItem = New DevExpress.XtraBars.BarCheckItem()
            Me.ImageAndTextButtonBarCheckItem = New DevExpress.XtraBars.BarCheckItem()
            Me.ImageButtonBarCheckItem = New DevExpress.XtraBars.BarCheckItem()
            Me.TextButtonBarCheckItem = New DevExpress.XtraBars.BarCheckItem()
            Me.ShowNumbersBarCheckItem = New DevExpress.XtraBars.BarCheckItem()
            Me.ProgressLabel = New System.Windows.Forms.Label()
            Me.ProcessingProgressBar = New System.Windows.Forms.ProgressBar()
            Me.ClipTable = New FastPaste.UI.Controls.ClipGrid()
            Me.NoneToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
            Me.NotifyIcon = New System.Windows.Forms.NotifyIcon()
            Me.HelpProvider = New System.Windows.Forms.HelpProvider()
            Me.MySaveFileDialog = New System.Windows.Forms.SaveFileDialog()
            Me.MyOpenFileDialog = New System.Windows.Forms.OpenFileDialog()
            Me.MyMruManager = New MruList()
            Me.LastWindowTimer = New System.Windows.Forms.Timer()
            Me.StatusTimer = New System.Windows.Forms.Timer()
            Me.MyBarManager = New DevExpress.XtraBars.BarManager()
            Me.MyToolBar = New DevExpress.XtraBars.Bar()
            Me.PinToolBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
            Me.NewProjectToolBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
            Me.OpenProjectToolBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
            Me.SaveProjectToolBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
            Me.QuickProjectsToolBarStaticItem = New DevExpress.XtraBars.BarStaticItem()
            Me.LoadDefaultProjectBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
            Me.ConfigureQuickProjectsBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
            Me.HelpToolBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
            Me.WebsiteToolBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
            Me.BuyNowToolBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
            Me.MyMenuBar = New DevExpress.XtraBars.Bar()
            Me.FileBarSubItem = New DevExpress.XtraBars.BarSubItem()
            Me.NewProjectBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
            Me.OpenProjectBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
            Me.RecentProjectsBarSubItem = New DevExpress.XtraBars.BarSubItem()
            Me.BarMdiChildrenListItem1 = New DevExpress.XtraBars.BarMdiChildrenListItem()
            Me.SaveBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
            Me.SaveAsBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
            Me.MakeProjectDefaultBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
            Me.SecurityOptionsBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
            Me.ExportHotkeysBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
            Me.PortableDeployBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
            Me.HideToSystemTrayBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
            Me.ExitBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
            Me.BarSubItem1 = New DevExpress.XtraBars.BarSubItem()
            Me.AlwaysOnTopBarCheckItem = New DevExpress.XtraBars.BarCheckItem()
            Me.EnableMoveModeBarCheckItem = New DevExpress.XtraBars.BarCheckItem()
            Me.OptionsBarSubItem = New DevExpress.XtraBars.BarSubItem()
            Me.PreferencesBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
            Me.HideOnCopyBarCheckItem = New DevExpress.XtraBars.BarCheckItem()
            Me.MinimzeOnCopyBarCheckItem = New DevExpress.XtraBars.BarCheckItem()
            Me.ShowOnCopyBarCheckItem = New DevExpress.XtraBars.BarCheckItem()
            Me.AutopasteOnCopyButton = New DevExpress.XtraBars.BarCheckItem()
            Me.AutopasteOnGlobalHotkey = New DevExpress.XtraBars.BarCheckItem()
            Me.ClipboardBarSubItem = New DevExpress.XtraBars.BarSubItem()
            Me.CopyDateTimeBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
            Me.CopyTimeBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
            Me.CopyDateBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
            Me.RemoveDiacriticsBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
            Me.ReverseTextBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
            Me.ClearClipboardBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
            Me.MyStatusBar = New DevExpress.XtraBars.Bar()
            Me.BarStaticItem1 = New DevExpress.XtraBars.BarStaticItem()
            Me.LastActiveWindowBarStaticItem = New DevExpress.XtraBars.BarStaticItem()
            Me.StatusBarStaticItem = New DevExpress.XtraBars.BarStaticItem()
            Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
            Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
            Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
            Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
            Me.BarEditItem1 = New DevExpress.XtraBars.BarEditItem()
            Me.RepositoryItemRadioGroup1 = New DevExpress.XtraEditors.Repository.RepositoryItemRadioGroup()
            Me.ShowContextBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
            Me.HideContextBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
            Me.ToolsContextBarSubItem = New DevExpress.XtraBars.BarSubItem()
            Me.ToLowercaseContextBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
            Me.ToUppercaseContextBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
            Me.CapitalizeContextBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
            Me.MakeSentencesContextBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
            Me.CopyDateTimeContextBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
            Me.CopyTimeContextBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
            Me.CopyDateContextBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
            Me.RemoveDiacriticsContextBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
            Me.ReverseTextContextBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
            Me.ClearClipboardContextBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
            Me.ClipsContextBarSubItem = New DevExpress.XtraBars.BarSubItem()
            Me.PreferencesContextBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
            Me.ExitContextBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
            Me.ClearClipboardPasteBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
            Me.RepositoryItemComboBox1 = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox()
            Me.RepositoryItemMRUEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemMRUEdit()
            Me.RepositoryItemComboBox2 = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox()
            Me.OpenProjectBackgroundWorker = New System.ComponentModel.BackgroundWorker()
            Me.ProgressPanel = New System.Windows.Forms.Panel()
            Me.DeployFolderBrowserDialog = New System.Windows.Forms.FolderBrowserDialog()
            Me.MyContextPopupMenu = New DevExpress.XtraBars.PopupMenu()
            Me.MyPastePopupMenu = New DevExpress.XtraBars.PopupMenu()
            Me.MyAlertControl = New DevExpress.XtraBars.Alerter.AlertControl()
            GuidanceBarSubItem = New DevExpress.XtraBars.BarSubItem()
            HelpAboutBarSubItem = New DevExpress.XtraBars.BarSubItem()
            WebsiteLinksBarSubItem = New DevExpress.XtraBars.BarSubItem()
            ClipTableLayoutBarSubItem = New DevExpress.XtraBars.BarSubItem()
            ClipViewBarSubItem = New DevExpress.XtraBars.BarSubItem()
            TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
            FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
            Panel1 = New System.Windows.Forms.Panel()
            TableLayoutPanel1.SuspendLayout()
            FlowLayoutPanel1.SuspendLayout()
            Panel1.SuspendLayout()
            DirectCast(Me.MyBarManager, System.ComponentModel.ISupportInitialize).BeginInit()
            DirectCast(Me.RepositoryItemRadioGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
            DirectCast(Me.RepositoryItemComboBox1, System.ComponentModel.ISupportInitialize).BeginInit()
            DirectCast(Me.RepositoryItemMRUEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
            DirectCast(Me.RepositoryItemComboBox2, System.ComponentModel.ISupportInitialize).BeginInit()
            Me.ProgressPanel.SuspendLayout()
            DirectCast(Me.MyContextPopupMenu, System.ComponentModel.ISupportInitialize).BeginInit()
            DirectCast(Me.MyPastePopupMenu, System.ComponentModel.ISupportInitialize).BeginInit()
            Me.SuspendLayout()
            '
            'GuidanceBarSubItem
            '
            GuidanceBarSubItem.Caption = "Guidance"
            GuidanceBarSubItem.Id = 4
            GuidanceBarSubItem.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.ToLowercaseBarButtonItem), New DevExpress.XtraBars.LinkPersistInfo(Me.ToUppercaseBarButtonItem), New DevExpress.XtraBars.LinkPersistInfo(Me.CapitalizeBarButtonItem), New DevExpress.XtraBars.LinkPersistInfo(Me.MakeSentencesBarButtonItem, True)})
            GuidanceBarSubItem.Name = "GuidanceBarSubItem"
            '
            'ToLowercaseBarButtonItem
            '
            Me.ToLowercaseBarButtonItem.Caption = "To lowercase (aeiou)"
            Me.ToLowercaseBarButtonItem.Id = 11
            Me.ToLowercaseBarButtonItem.Name = "ToLowercaseBarButtonItem"
            '
            'ToUppercaseBarButtonItem
            '
            Me.ToUppercaseBarButtonItem.Caption = "To uppercase (AEIOU)"
            Me.ToUppercaseBarButtonItem.Id = 12
            Me.ToUppercaseBarButtonItem.Name = "ToUppercaseBarButtonItem"
            '
            'CapitalizeBarButtonItem
            '
            Me.CapitalizeBarButtonItem.Caption = "Capitalize (Aeiou)"
            Me.CapitalizeBarButtonItem.Id = 13
            Me.CapitalizeBarButtonItem.Name = "CapitalizeBarButtonItem"
            '
            'MakeSentencesBarButtonItem
            '
            Me.MakeSentencesBarButtonItem.Caption = "Make sentences"
            Me.MakeSentencesBarButtonItem.Id = 14
            Me.MakeSentencesBarButtonItem.Name = "MakeSentencesBarButtonItem"
            '
            'HelpAboutBarSubItem
            '
            HelpAboutBarSubItem.Caption = "Help and information"
            HelpAboutBarSubItem.Id = 3
            HelpAboutBarSubItem.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.HelpBarButtonItem), New DevExpress.XtraBars.LinkPersistInfo(Me.WizardBarButtonItem), New DevExpress.XtraBars.LinkPersistInfo(Me.BuyNowBarButtonItem, True), New DevExpress.XtraBars.LinkPersistInfo(Me.EnterLicenseBarButtonItem), New DevExpress.XtraBars.LinkPersistInfo(Me.CheckForUpdatesBarButtonItem, True), New DevExpress.XtraBars.LinkPersistInfo(Me.ContactSupportBarButtonItem, True), New DevExpress.XtraBars.LinkPersistInfo(WebsiteLinksBarSubItem), New DevExpress.XtraBars.LinkPersistInfo(Me.AboutBarButtonItem, True)})
            HelpAboutBarSubItem.Name = "HelpAboutBarSubItem"
            '
            'HelpBarButtonItem
            '
            Me.HelpBarButtonItem.Caption = "Help and information"
            Me.HelpBarButtonItem.Glyph = My.Resources.Resources.Help_Blue_16
            Me.HelpBarButtonItem.Id = 15
            Me.HelpBarButtonItem.ItemShortcut = New DevExpress.XtraBars.BarShortcut(System.Windows.Forms.Keys.F1)
            Me.HelpBarButtonItem.Name = "HelpBarButtonItem"
            '
            'WizardBarButtonItem
            '
            Me.WizardBarButtonItem.Caption = "Wizard"
            Me.WizardBarButtonItem.Glyph = My.Resources.Resources.Help_Blue_16
            Me.WizardBarButtonItem.Id = 16
            Me.WizardBarButtonItem.Name = "WizardBarButtonItem"
            '
            'BuyNowBarButtonItem
            '
            Me.BuyNowBarButtonItem.Caption = "Buy Now"
            Me.BuyNowBarButtonItem.Glyph = My.Resources.Resources.Credit_Cards_16
            Me.BuyNowBarButtonItem.Id = 17
            Me.BuyNowBarButtonItem.Name = "BuyNowBarButtonItem"
            '
            'EnterLicenseBarButtonItem
            '
            Me.EnterLicenseBarButtonItem.Caption = "Enter license"
            Me.EnterLicenseBarButtonItem.Glyph = My.Resources.Resources.Unlocked_16
            Me.EnterLicenseBarButtonItem.Id = 18
            Me.EnterLicenseBarButtonItem.Name = "EnterLicenseBarButtonItem"
            '
            'CheckForUpdatesBarButtonItem
            '
            Me.CheckForUpdatesBarButtonItem.Caption = "Check for updates"
            Me.CheckForUpdatesBarButtonItem.Glyph = My.Resources.Resources.Check_For_Updates_16
            Me.CheckForUpdatesBarButtonItem.Id = 78
            Me.CheckForUpdatesBarButtonItem.Name = "CheckForUpdatesBarButtonItem"
            '
            'ContactSupportBarButtonItem
            '
            Me.ContactSupportBarButtonItem.Caption = "Contact support"
            Me.ContactSupportBarButtonItem.Glyph = My.Resources.Resources.Mail_16
            Me.ContactSupportBarButtonItem.Id = 19
            Me.ContactSupportBarButtonItem.Name = "ContactSupportBarButtonItem"
            '
            'WebsiteLinksBarSubItem
            '
            WebsiteLinksBarSubItem.Caption = "Websites"
            WebsiteLinksBarSubItem.Id = 20
            WebsiteLinksBarSubItem.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.WebsiteBarButtonItem), New DevExpress.XtraBars.LinkPersistInfo(Me.SwiftToDoListWebsiteBarButtonItem), New DevExpress.XtraBars.LinkPersistInfo(Me.BlogBarButtonItem), New DevExpress.XtraBars.LinkPersistInfo(Me.TwitterBarButtonItem, True), New DevExpress.XtraBars.LinkPersistInfo(Me.GooglePlusBarButtonItem), New DevExpress.XtraBars.LinkPersistInfo(Me.FacebookBarButtonItem, True)})
            WebsiteLinksBarSubItem.Name = "WebsiteLinksBarSubItem"
            '
            'WebsiteBarButtonItem
            '
            Me.WebsiteBarButtonItem.Caption = "Project website"
            Me.WebsiteBarButtonItem.Glyph = My.Resources.Resources.WWW_16
            Me.WebsiteBarButtonItem.Id = 22
            Me.WebsiteBarButtonItem.Name = "WebsiteBarButtonItem"
            '
            'SwiftToDoListWebsiteBarButtonItem
            '
            Me.SwiftToDoListWebsiteBarButtonItem.Caption = "planner.example"
            Me.SwiftToDoListWebsiteBarButtonItem.Glyph = My.Resources.Resources.WWW_16
            Me.SwiftToDoListWebsiteBarButtonItem.Id = 100
            Me.SwiftToDoListWebsiteBarButtonItem.Name = "SwiftToDoListWebsiteBarButtonItem"
            '
            'BlogBarButtonItem
            '
            Me.BlogBarButtonItem.Caption = "Project blog"
            Me.BlogBarButtonItem.Glyph = My.Resources.Resources.News_Blue_16_n_p
            Me.BlogBarButtonItem.Id = 24
            Me.BlogBarButtonItem.Name = "BlogBarButtonItem"
            '
            'TwitterBarButtonItem
            '
            Me.TwitterBarButtonItem.Caption = "Twitter"
            Me.TwitterBarButtonItem.Glyph = My.Resources.Resources.Twitter_16
            Me.TwitterBarButtonItem.Id = 25
            Me.TwitterBarButtonItem.Name = "TwitterBarButtonItem"
            '
            'GooglePlusBarButtonItem
            '
            Me.GooglePlusBarButtonItem.Caption = "Google+"
            Me.GooglePlusBarButtonItem.Glyph = My.Resources.Resources.Google_Plus_16
            Me.GooglePlusBarButtonItem.Id = 102
            Me.GooglePlusBarButtonItem.Name = "GooglePlusBarButtonItem"
            '
            'FacebookBarButtonItem
            '
            Me.FacebookBarButtonItem.Caption = "Facebook"
            Me.FacebookBarButtonItem.Glyph = My.Resources.Resources.FaceBook_16
            Me.FacebookBarButtonItem.Id = 101
            Me.FacebookBarButtonItem.Name = "FacebookBarButtonItem"
            '
            'AboutBarButtonItem
            '
            Me.AboutBarButtonItem.Caption = "About FastPaste"
            Me.AboutBarButtonItem.Glyph = My.Resources.Resources.Info_16
            Me.AboutBarButtonItem.Id = 21
            Me.AboutBarButtonItem.Name = "AboutBarButtonItem"
            '
            'ClipTableLayoutBarSubItem
            '
            ClipTableLayoutBarSubItem.Caption = "Clip table layout"
            ClipTableLayoutBarSubItem.Id = 65
            ClipTableLayoutBarSubItem.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.OneColumnLayoutBarCheckItem), New DevExpress.XtraBars.LinkPersistInfo(Me.TwoColumnLayoutBarCheckItem), New DevExpress.XtraBars.LinkPersistInfo(Me.ThreeColumnLayoutBarCheckItem)})
            ClipTableLayoutBarSubItem.Name = "ClipTableLayoutBarSubItem"
            '
            'OneColumnLayoutBarCheckItem
            '
            Me.OneColumnLayoutBarCheckItem.Caption = "One column"
            Me.OneColumnLayoutBarCheckItem.GroupIndex = 2
            Me.OneColumnLayoutBarCheckItem.Id = 66
            Me.OneColumnLayoutBarCheckItem.Name = "OneColumnLayoutBarCheckItem"
            '
            'TwoColumnLayoutBarCheckItem
            '
            Me.TwoColumnLayoutBarCheckItem.Caption = "Two columns"
            Me.TwoColumnLayoutBarCheckItem.GroupIndex = 2
            Me.TwoColumnLayoutBarCheckItem.Id = 67
            Me.TwoColumnLayoutBarCheckItem.Name = "TwoColumnLayoutBarCheckItem"
            '
            'ThreeColumnLayoutBarCheckItem
            '
            Me.ThreeColumnLayoutBarCheckItem.Caption = "Three columns"
            Me.ThreeColumnLayoutBarCheckItem.GroupIndex = 2
            Me.ThreeColumnLayoutBarCheckItem.Id = 68
            Me.ThreeColumnLayoutBarCheckItem.Name = "ThreeColumnLayoutBarCheckItem"
            '
            'ClipViewBarSubItem
            '
            ClipViewBarSubItem.Caption = "Clip view"
            ClipViewBarSubItem.Id = 69
            ClipViewBarSubItem.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.AutoButtonBarCheckItem), New DevExpress.XtraBars.LinkPersistInfo(Me.ImageAndTextButtonBarCheckItem), New DevExpress.XtraBars.LinkPersistInfo(Me.ImageButtonBarCheckItem), New DevExpress.XtraBars.LinkPersistInfo(Me.TextButtonBarCheckItem), New DevExpress.XtraBars.LinkPersistInfo(Me.ShowNumbersBarCheckItem, True)})
            ClipViewBarSubItem.Name = "ClipViewBarSubItem"
            '
            'AutoButtonBarCheckItem
            '
            Me.AutoButtonBarCheckItem.Caption = "Auto button"
            Me.AutoButtonBarCheckItem.GroupIndex = 1
            Me.AutoButtonBarCheckItem.Id = 70
            Me.AutoButtonBarCheckItem.Name = "AutoButtonBarCheckItem"
            '
            'ImageAndTextButtonBarCheckItem
            '
            Me.ImageAndTextButtonBarCheckItem.Caption = "Image and text"
            Me.ImageAndTextButtonBarCheckItem.GroupIndex = 1
            Me.ImageAndTextButtonBarCheckItem.Id = 71
            Me.ImageAndTextButtonBarCheckItem.Name = "ImageAndTextButtonBarCheckItem"
            '
            'ImageButtonBarCheckItem
            '
            Me.ImageButtonBarCheckItem.Caption = "Image"
            Me.ImageButtonBarCheckItem.GroupIndex = 1
            Me.ImageButtonBarCheckItem.Id = 72
            Me.ImageButtonBarCheckItem.Name = "ImageButtonBarCheckItem"
            '
            'TextButtonBarCheckItem
            '
            Me.TextButtonBarCheckItem.Caption = "Text"
            Me.TextButtonBarCheckItem.GroupIndex = 1
            Me.TextButtonBarCheckItem.Id = 73
            Me.TextButtonBarCheckItem.Name = "TextButtonBarCheckItem"
            '
            'ShowNumbersBarCheckItem
            '
            Me.ShowNumbersBarCheckItem.Caption = "Show numbers"
            Me.ShowNumbersBarCheckItem.Id = 74
            Me.ShowNumbersBarCheckItem.Name = "ShowNumbersBarCheckItem"
            '
            'TableLayoutPanel1
            '
            TableLayoutPanel1.AutoSize = True
            TableLayoutPanel1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
            TableLayoutPanel1.ColumnCount = 3
            TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
            TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
            TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
            TableLayoutPanel1.Controls.Add(FlowLayoutPanel1, 1, 1)
            TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
            TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
            TableLayoutPanel1.Name = "TableLayoutPanel1"
            TableLayoutPanel1.RowCount = 3
            TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
            TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
            TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
            TableLayoutPanel1.Size = New System.Drawing.Size(584, 484)
            TableLayoutPanel1.TabIndex = 2
            '
            'FlowLayoutPanel1
            '
            FlowLayoutPanel1.AutoSize = True
            FlowLayoutPanel1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
            FlowLayoutPanel1.Controls.Add(Me.ProgressLabel)
            FlowLayoutPanel1.Controls.Add(Me.ProcessingProgressBar)
            FlowLayoutPanel1.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
            FlowLayoutPanel1.Location = New System.Drawing.Point(139, 219)
            FlowLayoutPanel1.Name = "LoadingFlowLayoutPanel"
            FlowLayoutPanel1.Size = New System.Drawing.Size(306, 45)
            FlowLayoutPanel1.TabIndex = 0
            '
            'ProgressLabel
            '
            Me.ProgressLabel.Anchor = System.Windows.Forms.AnchorStyles.Left
            Me.ProgressLabel.AutoSize = True
            Me.ProgressLabel.Location = New System.Drawing.Point(3, 3)
            Me.ProgressLabel.Margin = New System.Windows.Forms.Padding(3)
            Me.ProgressLabel.Name = "ProgressLabel"
            Me.ProgressLabel.Size = New System.Drawing.Size(90, 13)
            Me.ProgressLabel.TabIndex = 0
            Me.ProgressLabel.Text = "Opening project..."
            '
            'ProcessingProgressBar
            '
            Me.ProcessingProgressBar.Anchor = System.Windows.Forms.AnchorStyles.None
            Me.ProcessingProgressBar.Location = New System.Drawing.Point(3, 22)
            Me.ProcessingProgressBar.MarqueeAnimationSpeed = 25
            Me.ProcessingProgressBar.Name = "BusyProgressBar"
            Me.ProcessingProgressBar.Size = New System.Drawing.Size(300, 20)
            Me.ProcessingProgressBar.Style = System.Windows.Forms.ProgressBarStyle.Marquee
            Me.ProcessingProgressBar.TabIndex = 1
            '
            'Panel1
            '
            Panel1.Controls.Add(Me.ClipTable)
            Panel1.Dock = System.Windows.Forms.DockStyle.Fill
            Panel1.Location = New System.Drawing.Point(0, 53)
            Panel1.Name = "FormContentPanel"
            Panel1.Size = New System.Drawing.Size(584, 484)
            Panel1.TabIndex = 1
            '
            'ClipTable
            '
            Me.ClipTable.AutoSize = True
            Me.ClipTable.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
            Me.ClipTable.ButtonStyle = Tellenia.Forms.Controls.ButtonStyle.ImageAndText
            Me.ClipTable.Dock = System.Windows.Forms.DockStyle.Fill
            Me.ClipTable.Location = New System.Drawing.Point(0, 0)
            Me.ClipTable.Margin = New System.Windows.Forms.Padding(0)
            Me.ClipTable.MinimumSize = New System.Drawing.Size(150, 150)
            Me.ClipTable.Name = "ClipGrid"
            Me.ClipTable.Size = New System.Drawing.Size(584, 484)
            Me.ClipTable.TabIndex = 6
            '
            'NoneToolStripMenuItem
            '
            Me.NoneToolStripMenuItem.Enabled = False
            Me.NoneToolStripMenuItem.Name = "NoneToolStripMenuItem"
            Me.NoneToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
            Me.NoneToolStripMenuItem.Text = "[None]"
            '
            'NotifyIcon
            '
            Me.NotifyIcon.BalloonTipIcon = System.Windows.Forms.ToolTipIcon.Info
            Me.NotifyIcon.BalloonTipText = StringTable.LookupString(31821)
            Me.NotifyIcon.BalloonTipTitle = "Clipboard+"
            Me.NotifyIcon.Icon = CType(resources.GetObject("NotifyIcon.Icon"), System.Drawing.Icon)
            Me.NotifyIcon.Text = "FastPaste"
            Me.NotifyIcon.Visible = True
            '
            'MySaveFileDialog
            '
            Me.MySaveFileDialog.DefaultExt = "FastPaste"
            Me.MySaveFileDialog.Filter = StringTable.LookupString(31841)
            Me.MySaveFileDialog.Title = "Save project"
            '
            'MyOpenFileDialog
            '
            Me.MyOpenFileDialog.DefaultExt = "FastPaste"
            Me.MyOpenFileDialog.Filter = StringTable.LookupString(31841)
            Me.MyOpenFileDialog.SupportMultiDottedExtensions = True
            Me.MyOpenFileDialog.Title = "Open project"
            '
            'MyMruManager
            '
            Me.MyMruManager.CurrentDirectory = Nothing
            Me.MyMruManager.MenuItem = Nothing
            Me.MyMruManager.RegistryPath = StringTable.LookupString(32204)
            '
            'LastWindowTimer
            '
            Me.LastWindowTimer.Enabled = True
            Me.LastWindowTimer.Interval = 200
            '
            'StatusTimer
            '
            Me.StatusTimer.Interval = 5000
            '
            'MyBarManager
            '
            Me.MyBarManager.AllowCustomization = False
            Me.MyBarManager.AllowMoveBarOnToolbar = False
            Me.MyBarManager.AllowQuickCustomization = False
            Me.MyBarManager.AllowShowToolbarsPopup = False
            Me.MyBarManager.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.MyToolBar, Me.MyMenuBar, Me.MyStatusBar})
            Me.MyBarManager.DockControls.Add(Me.barDockControlTop)
            Me.MyBarManager.DockControls.Add(Me.barDockControlBottom)
            Me.MyBarManager.DockControls.Add(Me.barDockControlLeft)
            Me.MyBarManager.DockControls.Add(Me.barDockControlRight)
            Me.MyBarManager.Form = Me
            Me.MyBarManager.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.FileBarSubItem, Me.ClipboardBarSubItem, Me.OptionsBarSubItem, HelpAboutBarSubItem, GuidanceBarSubItem, Me.CopyDateTimeBarButtonItem, Me.CopyTimeBarButtonItem, Me.CopyDateBarButtonItem, Me.RemoveDiacriticsBarButtonItem, Me.ReverseTextBarButtonItem, Me.ClearClipboardBarButtonItem, Me.ToLowercaseBarButtonItem, Me.ToUppercaseBarButtonItem, Me.CapitalizeBarButtonItem, Me.MakeSentencesBarButtonItem, Me.HelpBarButtonItem, Me.WizardBarButtonItem, Me.BuyNowBarButtonItem, Me.EnterLicenseBarButtonItem, Me.ContactSupportBarButtonItem, WebsiteLinksBarSubItem, Me.AboutBarButtonItem, Me.WebsiteBarButtonItem, Me.BlogBarButtonItem, Me.TwitterBarButtonItem, Me.PreferencesBarButtonItem, Me.HideOnCopyBarCheckItem, Me.MinimzeOnCopyBarCheckItem, Me.ShowOnCopyBarCheckItem, Me.AutopasteOnCopyButton, Me.NewProjectBarButtonItem, Me.OpenProjectBarButtonItem, Me.RecentProjectsBarSubItem, Me.SaveBarButtonItem, Me.SaveAsBarButtonItem, Me.MakeProjectDefaultBarButtonItem, Me.ExportHotkeysBarButtonItem, Me.HideToSystemTrayBarButtonItem, Me.ExitBarButtonItem, Me.BarStaticItem1, Me.LastActiveWindowBarStaticItem, Me.StatusBarStaticItem, Me.PinToolBarButtonItem, Me.NewProjectToolBarButtonItem, Me.OpenProjectToolBarButtonItem, Me.SaveProjectToolBarButtonItem, Me.QuickProjectsToolBarStaticItem, Me.HelpToolBarButtonItem, Me.WebsiteToolBarButtonItem, Me.BuyNowToolBarButtonItem, Me.BarMdiChildrenListItem1, Me.BarSubItem1, Me.BarEditItem1, Me.AlwaysOnTopBarCheckItem, ClipTableLayoutBarSubItem, Me.OneColumnLayoutBarCheckItem, Me.TwoColumnLayoutBarCheckItem, Me.ThreeColumnLayoutBarCheckItem, ClipViewBarSubItem, Me.AutoButtonBarCheckItem, Me.ImageAndTextButtonBarCheckItem, Me.ImageButtonBarCheckItem, Me.TextButtonBarCheckItem, Me.ShowNumbersBarCheckItem, Me.PortableDeployBarButtonItem, Me.SecurityOptionsBarButtonItem, Me.CheckForUpdatesBarButtonItem, Me.LoadDefaultProjectBarButtonItem, Me.EnableMoveModeBarCheckItem, Me.ShowContextBarButtonItem, Me.HideContextBarButtonItem, Me.ToolsContextBarSubItem, Me.ClipsContextBarSubItem, Me.PreferencesContextBarButtonItem, Me.ExitContextBarButtonItem, Me.ToLowercaseContextBarButtonItem, Me.ToUppercaseContextBarButtonItem, Me.CapitalizeContextBarButtonItem, Me.MakeSentencesContextBarButtonItem, Me.CopyDateTimeContextBarButtonItem, Me.CopyTimeContextBarButtonItem, Me.CopyDateContextBarButtonItem, Me.RemoveDiacriticsContextBarButtonItem, Me.ReverseTextContextBarButtonItem, Me.ClearClipboardContextBarButtonItem, Me.ClearClipboardPasteBarButtonItem, Me.ConfigureQuickProjectsBarButtonItem, Me.AutopasteOnGlobalHotkey, Me.SwiftToDoListWebsiteBarButtonItem, Me.FacebookBarButtonItem, Me.GooglePlusBarButtonItem})
            Me.MyBarManager.MainMenu = Me.MyMenuBar
            Me.MyBarManager.MaxItemId = 103
            Me.MyBarManager.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemComboBox1, Me.RepositoryItemMRUEdit1, Me.RepositoryItemComboBox2, Me.RepositoryItemRadioGroup1})
            Me.MyBarManager.ShowFullMenus = True
            Me.MyBarManager.StatusBar = Me.MyStatusBar
            '
            'MyToolBar
            '
            Me.MyToolBar.BarName = StringTable.LookupString(32218)
            Me.MyToolBar.DockCol = 0
            Me.MyToolBar.DockRow = 1
            Me.MyToolBar.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
            Me.MyToolBar.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.PinToolBarButtonItem), New DevExpress.XtraBars.LinkPersistInfo(Me.NewProjectToolBarButtonItem, True), New DevExpress.XtraBars.LinkPersistInfo(Me.OpenProjectToolBarButtonItem), New DevExpress.XtraBars.LinkPersistInfo(Me.SaveProjectToolBarButtonItem), New DevExpress.XtraBars.LinkPersistInfo(Me.QuickProjectsToolBarStaticItem, True), New DevExpress.XtraBars.LinkPersistInfo(Me.LoadDefaultProjectBarButtonItem), New DevExpress.XtraBars.LinkPersistInfo(Me.ConfigureQuickProjectsBarButtonItem), New DevExpress.XtraBars.LinkPersistInfo(Me.HelpToolBarButtonItem, True), New DevExpress.XtraBars.LinkPersistInfo(Me.WebsiteToolBarButtonItem), New DevExpress.XtraBars.LinkPersistInfo(Me.BuyNowToolBarButtonItem)})
            Me.MyToolBar.OptionsBar.DisableCustomization = True
            Me.MyToolBar.OptionsBar.DrawDragBorder = False
            Me.MyToolBar.OptionsBar.UseWholeRow = True
            Me.MyToolBar.Text = StringTable.LookupString(32218)
            '
            'PinToolBarButtonItem
            '
            Me.PinToolBarButtonItem.Caption = "FastPaste on top"
            Me.PinToolBarButtonItem.Glyph = My.Resources.Resources.Pin_Red_16_n_p
            Me.PinToolBarButtonItem.Id = 46
            Me.PinToolBarButtonItem.Name = "PinToolBarButtonItem"
            '
            'NewProjectToolBarButtonItem
            '
            Me.NewProjectToolBarButtonItem.Caption = "New project"
            Me.NewProjectToolBarButtonItem.Glyph = My.Resources.Resources.New_Blank_Document_16_n_p
            Me.NewProjectToolBarButtonItem.Id = 47
            Me.NewProjectToolBarButtonItem.Name = "NewProjectToolBarButtonItem"
            '
            'OpenProjectToolBarButtonItem
            '
            Me.OpenProjectToolBarButtonItem.Caption = "Open project"
            Me.OpenProjectToolBarButtonItem.Glyph = My.Resources.Resources.Open_File_or_Folder_16_n_p
            Me.OpenProjectToolBarButtonItem.Id = 48
            Me.OpenProjectToolBarButtonItem.Name = "OpenProjectToolBarButtonItem"
            '
            'SaveProjectToolBarButtonItem
            '
            Me.SaveProjectToolBarButtonItem.Caption = "Save project"
            Me.SaveProjectToolBarButtonItem.Glyph = My.Resources.Resources.Save_Blue_16_n_p
            Me.SaveProjectToolBarButtonItem.Id = 49
            Me.SaveProjectToolBarButtonItem.Name = "SaveProjectToolBarButtonItem"
            '
            'QuickProjectsToolBarStaticItem
            '
            Me.QuickProjectsToolBarStaticItem.Border = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
            Me.QuickProjectsToolBarStaticItem.Caption = "Quick projects:"
            Me.QuickProjectsToolBarStaticItem.Id = 50
            Me.QuickProjectsToolBarStaticItem.Name = "QuickProjectsToolBarStaticItem"
            Me.QuickProjectsToolBarStaticItem.TextAlignment = System.Drawing.StringAlignment.Near
            '
            'LoadDefaultProjectBarButtonItem
            '
            Me.LoadDefaultProjectBarButtonItem.Caption = "Default project"
            Me.LoadDefaultProjectBarButtonItem.Glyph = My.Resources.Resources.Favorites_Yellow_Open_16_n_p
            Me.LoadDefaultProjectBarButtonItem.Id = 77
            Me.LoadDefaultProjectBarButtonItem.Name = "LoadDefaultProjectBarButtonItem"
            '
            'ConfigureQuickProjectsBarButtonItem
            '
            Me.ConfigureQuickProjectsBarButtonItem.Caption = "Configure quick projects"
            Me.ConfigureQuickProjectsBarButtonItem.Glyph = My.Resources.Resources.Wrench_16
            Me.ConfigureQuickProjectsBarButtonItem.Id = 98
            Me.ConfigureQuickProjectsBarButtonItem.Name = "ConfigureQuickProjectsBarButtonItem"
            '
            'HelpToolBarButtonItem
            '
            Me.HelpToolBarButtonItem.Caption = "Help"
            Me.HelpToolBarButtonItem.Glyph = My.Resources.Resources.Help_Blue_16
            Me.HelpToolBarButtonItem.Id = 52
            Me.HelpToolBarButtonItem.Name = "HelpToolBarButtonItem"
            '
            'WebsiteToolBarButtonItem
            '
            Me.WebsiteToolBarButtonItem.Caption = "Website"
            Me.WebsiteToolBarButtonItem.Glyph = My.Resources.Resources.WWW_16
            Me.WebsiteToolBarButtonItem.Id = 53
            Me.WebsiteToolBarButtonItem.Name = "WebsiteToolBarButtonItem"
            '
            'BuyNowToolBarButtonItem
            '
            Me.BuyNowToolBarButtonItem.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.BuyNowToolBarButtonItem.Appearance.Options.UseFont = True
            Me.BuyNowToolBarButtonItem.Caption = "Buy Now"
            Me.BuyNowToolBarButtonItem.Glyph = My.Resources.Resources.Credit_Cards_16
            Me.BuyNowToolBarButtonItem.Id = 54
            Me.BuyNowToolBarButtonItem.Name = "BuyNowToolBarButtonItem"
            Me.BuyNowToolBarButtonItem.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
            '
            'MyMenuBar
            '
            Me.MyMenuBar.BarName = "Menu"
            Me.MyMenuBar.DockCol = 0
            Me.MyMenuBar.DockRow = 0
            Me.MyMenuBar.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
            Me.MyMenuBar.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.FileBarSubItem), New DevExpress.XtraBars.LinkPersistInfo(Me.BarSubItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.OptionsBarSubItem), New DevExpress.XtraBars.LinkPersistInfo(Me.ClipboardBarSubItem), New DevExpress.XtraBars.LinkPersistInfo(HelpAboutBarSubItem)})
            Me.MyMenuBar.OptionsBar.DrawDragBorder = False
            Me.MyMenuBar.OptionsBar.MultiLine = True
            Me.MyMenuBar.OptionsBar.UseWholeRow = True
            Me.MyMenuBar.Text = "Menu"
            '
            'FileBarSubItem
            '
            Me.FileBarSubItem.Caption = "File"
            Me.FileBarSubItem.Id = 0
            Me.FileBarSubItem.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.NewProjectBarButtonItem), New DevExpress.XtraBars.LinkPersistInfo(Me.OpenProjectBarButtonItem), New DevExpress.XtraBars.LinkPersistInfo(Me.RecentProjectsBarSubItem), New DevExpress.XtraBars.LinkPersistInfo(Me.SaveBarButtonItem, True), New DevExpress.XtraBars.LinkPersistInfo(Me.SaveAsBarButtonItem), New DevExpress.XtraBars.LinkPersistInfo(Me.MakeProjectDefaultBarButtonItem, True), New DevExpress.XtraBars.LinkPersistInfo(Me.SecurityOptionsBarButtonItem), New DevExpress.XtraBars.LinkPersistInfo(Me.ExportHotkeysBarButtonItem, True), New DevExpress.XtraBars.LinkPersistInfo(Me.PortableDeployBarButtonItem), New DevExpress.XtraBars.LinkPersistInfo(Me.HideToSystemTrayBarButtonItem, True), New DevExpress.XtraBars.LinkPersistInfo(Me.ExitBarButtonItem)})
            Me.FileBarSubItem.Name = "FileBarSubItem"
            '
            'NewProjectBarButtonItem
            '
            Me.NewProjectBarButtonItem.Caption = "New project"
            Me.NewProjectBarButtonItem.Glyph = My.Resources.Resources.New_Blank_Document_16_n_p
            Me.NewProjectBarButtonItem.Id = 32
            Me.NewProjectBarButtonItem.ItemShortcut = New DevExpress.XtraBars.BarShortcut(System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.N)
            Me.NewProjectBarButtonItem.Name = "NewProjectBarButtonItem"
            '
            'OpenProjectBarButtonItem
            '
            Me.OpenProjectBarButtonItem.Caption = "Open project"
            Me.OpenProjectBarButtonItem.Glyph = My.Resources.Resources.Open_File_or_Folder_16_n_p
            Me.OpenProjectBarButtonItem.Id = 33
            Me.OpenProjectBarButtonItem.ItemShortcut = New DevExpress.XtraBars.BarShortcut(System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O)
            Me.OpenProjectBarButtonItem.Name = "OpenProjectBarButtonItem"
            '
            'RecentProjectsBarSubItem
            '
            Me.RecentProjectsBarSubItem.Caption = "Recent projects"
            Me.RecentProjectsBarSubItem.Id = 35
            Me.RecentProjectsBarSubItem.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.BarMdiChildrenListItem1)})
            Me.RecentProjectsBarSubItem.Name = "RecentProjectsBarSubItem"
            '
            'BarMdiChildrenListItem1
            '
            Me.BarMdiChildrenListItem1.Caption = "Mdi children list"
            Me.BarMdiChildrenListItem1.Id = 58
            Me.BarMdiChildrenListItem1.Name = "BarMdiChildrenListItem1"
            '
            'SaveBarButtonItem
            '
            Me.SaveBarButtonItem.Caption = "Save project"
            Me.SaveBarButtonItem.Glyph = My.Resources.Resources.Save_Blue_16_n_p
            Me.SaveBarButtonItem.Id = 36
            Me.SaveBarButtonItem.ItemShortcut = New DevExpress.XtraBars.BarShortcut(System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S)
            Me.SaveBarButtonItem.Name = "SaveBarButtonItem"
            '
            'SaveAsBarButtonItem
            '
            Me.SaveAsBarButtonItem.Caption = "Save project as"
            Me.SaveAsBarButtonItem.Glyph = My.Resources.Resources.Save_As_16_n_p
            Me.SaveAsBarButtonItem.Id = 37
            Me.SaveAsBarButtonItem.ItemShortcut = New DevExpress.XtraBars.BarShortcut((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
                        Or System.Windows.Forms.Keys.S)
            Me.SaveAsBarButtonItem.Name = "SaveAsBarButtonItem"
            '
            'MakeProjectDefaultBarButtonItem
            '
            Me.MakeProjectDefaultBarButtonItem.Caption = "Make project default"
            Me.MakeProjectDefaultBarButtonItem.Glyph = My.Resources.Resources.Favorites_Yellow_16_n_p
            Me.MakeProjectDefaultBarButtonItem.Id = 39
            Me.MakeProjectDefaultBarButtonItem.Name = "MakeProjectDefaultBarButtonItem"
            '
            'SecurityOptionsBarButtonItem
            '
            Me.SecurityOptionsBarButtonItem.Caption = "Security"
            Me.SecurityOptionsBarButtonItem.Glyph = My.Resources.Resources.Key_16_n_p
            Me.SecurityOptionsBarButtonItem.Id = 76
            Me.SecurityOptionsBarButtonItem.Name = "SecurityOptionsBarButtonItem"
            '
            'ExportHotkeysBarButtonItem
            '
            Me.ExportHotkeysBarButtonItem.Caption = "Publish project"
            Me.ExportHotkeysBarButtonItem.Glyph = My.Resources.Resources.Next_Document_16_n_p
            Me.ExportHotkeysBarButtonItem.Id = 40
            Me.ExportHotkeysBarButtonItem.Name = "ExportHotkeysBarButtonItem"
            '
            'PortableDeployBarButtonItem
            '
            Me.PortableDeployBarButtonItem.Caption = "Portable option"
            Me.PortableDeployBarButtonItem.Glyph = My.Resources.Resources.USB_Drive_or_Device_16_n_p
            Me.PortableDeployBarButtonItem.Id = 75
            Me.PortableDeployBarButtonItem.Name = "PortableDeployBarButtonItem"
            '
            'HideToSystemTrayBarButtonItem
            '
            Me.HideToSystemTrayBarButtonItem.Caption = "Hide to system tray"
            Me.HideToSystemTrayBarButtonItem.Glyph = My.Resources.Resources.MinimizeToTray_16
            Me.HideToSystemTrayBarButtonItem.Id = 41
            Me.HideToSystemTrayBarButtonItem.Name = "HideToSystemTrayBarButtonItem"
            Me.HideToSystemTrayBarButtonItem.ShortcutKeyDisplayString = "Esc"
            '
            'ExitBarButtonItem
            '
            Me.ExitBarButtonItem.Caption = "Close FastPaste"
            Me.ExitBarButtonItem.Glyph = My.Resources.Resources.Exit_Door_Red_1_16_n_p
            Me.ExitBarButtonItem.Id = 42
            Me.ExitBarButtonItem.Name = "ExitBarButtonItem"
            Me.ExitBarButtonItem.ShortcutKeyDisplayString = "Alt+F4"
            '
            'BarSubItem1
            '
            Me.BarSubItem1.Caption = "Window"
            Me.BarSubItem1.Id = 61
            Me.BarSubItem1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(ClipTableLayoutBarSubItem), New DevExpress.XtraBars.LinkPersistInfo(ClipViewBarSubItem), New DevExpress.XtraBars.LinkPersistInfo(Me.AlwaysOnTopBarCheckItem, True), New DevExpress.XtraBars.LinkPersistInfo(Me.EnableMoveModeBarCheckItem, True)})
            Me.BarSubItem1.Name = "BarSubItem1"
            '
            'AlwaysOnTopBarCheckItem
            '
            Me.AlwaysOnTopBarCheckItem.Caption = "Always on top"
            Me.AlwaysOnTopBarCheckItem.Id = 63
            Me.AlwaysOnTopBarCheckItem.Name = "AlwaysOnTopBarCheckItem"
            '
            'EnableMoveModeBarCheckItem
            '
            Me.EnableMoveModeBarCheckItem.Caption = "Move mode"
            Me.EnableMoveModeBarCheckItem.Id = 80
            Me.EnableMoveModeBarCheckItem.Name = "EnableMoveModeBarCheckItem"
            '
            'OptionsBarSubItem
            '
            Me.OptionsBarSubItem.Caption = "Options"
            Me.OptionsBarSubItem.Id = 2
            Me.OptionsBarSubItem.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.PreferencesBarButtonItem), New DevExpress.XtraBars.LinkPersistInfo(Me.HideOnCopyBarCheckItem, True), New DevExpress.XtraBars.LinkPersistInfo(Me.MinimzeOnCopyBarCheckItem), New DevExpress.XtraBars.LinkPersistInfo(Me.ShowOnCopyBarCheckItem), New DevExpress.XtraBars.LinkPersistInfo(Me.AutopasteOnCopyButton, True), New DevExpress.XtraBars.LinkPersistInfo(Me.AutopasteOnGlobalHotkey)})
            Me.OptionsBarSubItem.Name = "OptionsBarSubItem"
            '
            'PreferencesBarButtonItem
            '
            Me.PreferencesBarButtonItem.Caption = "Preferences"
            Me.PreferencesBarButtonItem.Glyph = My.Resources.Resources.Wrench_16
            Me.PreferencesBarButtonItem.Id = 26
            Me.PreferencesBarButtonItem.Name = "PreferencesBarButtonItem"
            '
            'HideOnCopyBarCheckItem
            '
            Me.HideOnCopyBarCheckItem.Caption = "Hide on copy"
            Me.HideOnCopyBarCheckItem.Id = 27
            Me.HideOnCopyBarCheckItem.Name = "HideOnCopyBarCheckItem"
            '
            'MinimzeOnCopyBarCheckItem
            '
            Me.MinimzeOnCopyBarCheckItem.Caption = "Minimize on copy"
            Me.MinimzeOnCopyBarCheckItem.Id = 28
            Me.MinimzeOnCopyBarCheckItem.Name = "MinimzeOnCopyBarCheckItem"
            '
            'ShowOnCopyBarCheckItem
            '
            Me.ShowOnCopyBarCheckItem.Caption = "Same position on copy"
            Me.ShowOnCopyBarCheckItem.Id = 29
            Me.ShowOnCopyBarCheckItem.Name = "ShowOnCopyBarCheckItem"
            '
            'AutopasteOnCopyButton
            '
            Me.AutopasteOnCopyButton.Caption = "Autopaste on copy"
            Me.AutopasteOnCopyButton.Id = 30
            Me.AutopasteOnCopyButton.Name = "AutopasteOnCopyButton"
            '
            'AutopasteOnGlobalHotkey
            '
            Me.AutopasteOnGlobalHotkey.Caption = "Autopaste on global hotkey"
            Me.AutopasteOnGlobalHotkey.Id = 99
            Me.AutopasteOnGlobalHotkey.Name = "AutopasteOnGlobalHotkey"
            '
            'ClipboardBarSubItem
            '
            Me.ClipboardBarSubItem.Caption = "Clipboard"
            Me.ClipboardBarSubItem.Id = 1
            Me.ClipboardBarSubItem.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(GuidanceBarSubItem), New DevExpress.XtraBars.LinkPersistInfo(Me.CopyDateTimeBarButtonItem, True), New DevExpress.XtraBars.LinkPersistInfo(Me.CopyTimeBarButtonItem), New DevExpress.XtraBars.LinkPersistInfo(Me.CopyDateBarButtonItem), New DevExpress.XtraBars.LinkPersistInfo(Me.RemoveDiacriticsBarButtonItem, True), New DevExpress.XtraBars.LinkPersistInfo(Me.ReverseTextBarButtonItem), New DevExpress.XtraBars.LinkPersistInfo(Me.ClearClipboardBarButtonItem, True)})
            Me.ClipboardBarSubItem.Name = "ClipboardBarSubItem"
            '
            'CopyDateTimeBarButtonItem
            '
            Me.CopyDateTimeBarButtonItem.Caption = "Copy date and time"
            Me.CopyDateTimeBarButtonItem.Glyph = My.Resources.Resources.Date_and_Time_16_n_p
            Me.CopyDateTimeBarButtonItem.Id = 5
            Me.CopyDateTimeBarButtonItem.Name = "CopyDateTimeBarButtonItem"
            '
            'CopyTimeBarButtonItem
            '
            Me.CopyTimeBarButtonItem.Caption = "Copy time"
            Me.CopyTimeBarButtonItem.Glyph = My.Resources.Resources.Clock_16_n_p
            Me.CopyTimeBarButtonItem.Id = 6
            Me.CopyTimeBarButtonItem.Name = "CopyTimeBarButtonItem"
            '
            'CopyDateBarButtonItem
            '
            Me.CopyDateBarButtonItem.Caption = "Copy date"
            Me.CopyDateBarButtonItem.Glyph = My.Resources.Resources.Calendar_2_Blank_16_n_p
            Me.CopyDateBarButtonItem.Id = 7
            Me.CopyDateBarButtonItem.Name = "CopyDateBarButtonItem"
            '
            'RemoveDiacriticsBarButtonItem
            '
            Me.RemoveDiacriticsBarButtonItem.Caption = "Remove diacritics"
            Me.RemoveDiacriticsBarButtonItem.Id = 8
            Me.RemoveDiacriticsBarButtonItem.Name = "RemoveDiacriticsBarButtonItem"
            '
            'ReverseTextBarButtonItem
            '
            Me.ReverseTextBarButtonItem.Caption = "Reverse text"
            Me.ReverseTextBarButtonItem.Id = 9
            Me.ReverseTextBarButtonItem.Name = "ReverseTextBarButtonItem"
            '
            'ClearClipboardBarButtonItem
            '
            Me.ClearClipboardBarButtonItem.Caption = "Clear clipboard"
            Me.ClearClipboardBarButtonItem.Glyph = My.Resources.Resources.Trash_Plastic_Empty_16_n_p
            Me.ClearClipboardBarButtonItem.Id = 10
            Me.ClearClipboardBarButtonItem.Name = "ClearClipboardBarButtonItem"
            '
            'MyStatusBar
            '
            Me.MyStatusBar.BarName = "Status bar"
            Me.MyStatusBar.CanDockStyle = DevExpress.XtraBars.BarCanDockStyle.Bottom
            Me.MyStatusBar.DockCol = 0
            Me.MyStatusBar.DockRow = 0
            Me.MyStatusBar.DockStyle = DevExpress.XtraBars.BarDockStyle.Bottom
            Me.MyStatusBar.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.BarStaticItem1), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.LastActiveWindowBarStaticItem, DevExpress.XtraBars.BarItemPaintStyle.Standard), New DevExpress.XtraBars.LinkPersistInfo(Me.StatusBarStaticItem)})
            Me.MyStatusBar.OptionsBar.AllowQuickCustomization = False
            Me.MyStatusBar.OptionsBar.DrawDragBorder = False
            Me.MyStatusBar.OptionsBar.DrawSizeGrip = True
            Me.MyStatusBar.OptionsBar.UseWholeRow = True
            Me.MyStatusBar.Text = "Status bar"
            '
            'BarStaticItem1
            '
            Me.BarStaticItem1.Border = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
            Me.BarStaticItem1.Caption = "Application:"
            Me.BarStaticItem1.Id = 43
            Me.BarStaticItem1.Name = "BarStaticItem1"
            Me.BarStaticItem1.TextAlignment = System.Drawing.StringAlignment.Near
            '
            'LastActiveWindowBarStaticItem
            '
            Me.LastActiveWindowBarStaticItem.Caption = "LastActiveWindowBarStaticItem"
            Me.LastActiveWindowBarStaticItem.Id = 44
            Me.LastActiveWindowBarStaticItem.Name = "LastActiveWindowBarStaticItem"
            Me.LastActiveWindowBarStaticItem.TextAlignment = System.Drawing.StringAlignment.Near
            '
            'StatusBarStaticItem
            '
            Me.StatusBarStaticItem.Border = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
            Me.StatusBarStaticItem.Caption = "Status:"
            Me.StatusBarStaticItem.Id = 45
            Me.StatusBarStaticItem.Name = "StatusBarStaticItem"
            Me.StatusBarStaticItem.TextAlignment = System.Drawing.StringAlignment.Near
            '
            'barDockControlTop
            '
            Me.barDockControlTop.CausesValidation = False
            Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
            Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
            Me.barDockControlTop.Size = New System.Drawing.Size(584, 53)
            '
            'barDockControlBottom
            '
            Me.barDockControlBottom.CausesValidation = False
            Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
            Me.barDockControlBottom.Location = New System.Drawing.Point(0, 537)
            Me.barDockControlBottom.Size = New System.Drawing.Size(584, 25)
            '
            'barDockControlLeft
            '
            Me.barDockControlLeft.CausesValidation = False
            Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
            Me.barDockControlLeft.Location = New System.Drawing.Point(0, 53)
            Me.barDockControlLeft.Size = New System.Drawing.Size(0, 484)
            '
            'barDockControlRight
            '
            Me.barDockControlRight.CausesValidation = False
            Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
            Me.barDockControlRight.Location = New System.Drawing.Point(584, 53)
            Me.barDockControlRight.Size = New System.Drawing.Size(0, 484)
            '
            'BarEditItem1
            '
            Me.BarEditItem1.Caption = "Clip view"
            Me.BarEditItem1.Edit = Me.RepositoryItemRadioGroup1
            Me.BarEditItem1.Id = 62
            Me.BarEditItem1.Name = "BarEditItem1"
            '
            'RepositoryItemRadioGroup1
            '
            Me.RepositoryItemRadioGroup1.Name = "RepositoryItemRadioGroup1"
            '
            'ShowContextBarButtonItem
            '
            Me.ShowContextBarButtonItem.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.ShowContextBarButtonItem.Appearance.Options.UseFont = True
            Me.ShowContextBarButtonItem.Caption = "Show FastPaste"
            Me.ShowContextBarButtonItem.Id = 81
            Me.ShowContextBarButtonItem.Name = "ShowContextBarButtonItem"
            '
            'HideContextBarButtonItem
            '
            Me.HideContextBarButtonItem.Caption = "Hide FastPaste"
            Me.HideContextBarButtonItem.Id = 82
            Me.HideContextBarButtonItem.Name = "HideContextBarButtonItem"
            '
            'ToolsContextBarSubItem
            '
            Me.ToolsContextBarSubItem.Caption = "Tools"
            Me.ToolsContextBarSubItem.Id = 83
            Me.ToolsContextBarSubItem.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.ToLowercaseContextBarButtonItem), New DevExpress.XtraBars.LinkPersistInfo(Me.ToUppercaseContextBarButtonItem), New DevExpress.XtraBars.LinkPersistInfo(Me.CapitalizeContextBarButtonItem), New DevExpress.XtraBars.LinkPersistInfo(Me.MakeSentencesContextBarButtonItem, True), New DevExpress.XtraBars.LinkPersistInfo(Me.CopyDateTimeContextBarButtonItem, True), New DevExpress.XtraBars.LinkPersistInfo(Me.CopyTimeContextBarButtonItem), New DevExpress.XtraBars.LinkPersistInfo(Me.CopyDateContextBarButtonItem), New DevExpress.XtraBars.LinkPersistInfo(Me.RemoveDiacriticsContextBarButtonItem, True), New DevExpress.XtraBars.LinkPersistInfo(Me.ReverseTextContextBarButtonItem), New DevExpress.XtraBars.LinkPersistInfo(Me.ClearClipboardContextBarButtonItem, True)})
            Me.ToolsContextBarSubItem.Name = "ToolsContextBarSubItem"
            '
            'ToLowercaseContextBarButtonItem
            '
            Me.ToLowercaseContextBarButtonItem.Caption = "To lowercase (aeiou)"
            Me.ToLowercaseContextBarButtonItem.Id = 87
            Me.ToLowercaseContextBarButtonItem.Name = "ToLowercaseContextBarButtonItem"
            '
            'ToUppercaseContextBarButtonItem
            '
            Me.ToUppercaseContextBarButtonItem.Caption = "To uppercase (AEIOU)"
            Me.ToUppercaseContextBarButtonItem.Id = 88
            Me.ToUppercaseContextBarButtonItem.Name = "ToUppercaseContextBarButtonItem"
            '
            'CapitalizeContextBarButtonItem
            '
            Me.CapitalizeContextBarButtonItem.Caption = "Capitalize (Aeiou)"
            Me.CapitalizeContextBarButtonItem.Id = 89
            Me.CapitalizeContextBarButtonItem.Name = "CapitalizeContextBarButtonItem"
            '
            'MakeSentencesContextBarButtonItem
            '
            Me.MakeSentencesContextBarButtonItem.Caption = "Make sentences"
            Me.MakeSentencesContextBarButtonItem.Id = 90
            Me.MakeSentencesContextBarButtonItem.Name = "MakeSentencesContextBarButtonItem"
            '
            'CopyDateTimeContextBarButtonItem
            '
            Me.CopyDateTimeContextBarButtonItem.Caption = "Copy date and time"
            Me.CopyDateTimeContextBarButtonItem.Glyph = My.Resources.Resources.Date_and_Time_16_n_p
            Me.CopyDateTimeContextBarButtonItem.Id = 91
            Me.CopyDateTimeContextBarButtonItem.Name = "CopyDateTimeContextBarButtonItem"
            '
            'CopyTimeContextBarButtonItem
            '
            Me.CopyTimeContextBarButtonItem.Caption = "Copy time"
            Me.CopyTimeContextBarButtonItem.Glyph = My.Resources.Resources.Clock_16_n_p
            Me.CopyTimeContextBarButtonItem.Id = 92
            Me.CopyTimeContextBarButtonItem.Name = "CopyTimeContextBarButtonItem"
            '
            'CopyDateContextBarButtonItem
            '
            Me.CopyDateContextBarButtonItem.Caption = "Copy date"
            Me.CopyDateContextBarButtonItem.Glyph = My.Resources.Resources.Calendar_2_Blank_16_n_p
            Me.CopyDateContextBarButtonItem.Id = 93
            Me.CopyDateContextBarButtonItem.Name = "CopyDateContextBarButtonItem"
            '
            'RemoveDiacriticsContextBarButtonItem
            '
            Me.RemoveDiacriticsContextBarButtonItem.Caption = "Remove diacritics"
            Me.RemoveDiacriticsContextBarButtonItem.Id = 94
            Me.RemoveDiacriticsContextBarButtonItem.Name = "RemoveDiacriticsContextBarButtonItem"
            '
            'ReverseTextContextBarButtonItem
            '
            Me.ReverseTextContextBarButtonItem.Caption = "Reverse text"
            Me.ReverseTextContextBarButtonItem.Id = 95
            Me.ReverseTextContextBarButtonItem.Name = "ReverseTextContextBarButtonItem"
            '
            'ClearClipboardContextBarButtonItem
            '
            Me.ClearClipboardContextBarButtonItem.Caption = "Clear clipboard"
            Me.ClearClipboardContextBarButtonItem.Glyph = My.Resources.Resources.Trash_Plastic_Empty_16_n_p
            Me.ClearClipboardContextBarButtonItem.Id = 96
            Me.ClearClipboardContextBarButtonItem.Name = "ClearClipboardContextBarButtonItem"
            '
            'ClipsContextBarSubItem
            '
            Me.ClipsContextBarSubItem.Caption = "Clips"
            Me.ClipsContextBarSubItem.Id = 84
            Me.ClipsContextBarSubItem.Name = "ClipsContextBarSubItem"
            '
            'PreferencesContextBarButtonItem
            '
            Me.PreferencesContextBarButtonItem.Caption = "Preferences"
            Me.PreferencesContextBarButtonItem.Glyph = My.Resources.Resources.Wrench_16
            Me.PreferencesContextBarButtonItem.Id = 85
            Me.PreferencesContextBarButtonItem.Name = "PreferencesContextBarButtonItem"
            '
            'ExitContextBarButtonItem
            '
            Me.ExitContextBarButtonItem.Caption = "Close FastPaste"
            Me.ExitContextBarButtonItem.Glyph = My.Resources.Resources.Exit_Door_Red_1_16_n_p
            Me.ExitContextBarButtonItem.Id = 86
            Me.ExitContextBarButtonItem.Name = "ExitContextBarButtonItem"
            '
            'ClearClipboardPasteBarButtonItem
            '
            Me.ClearClipboardPasteBarButtonItem.Caption = "Clear clipboard"
            Me.ClearClipboardPasteBarButtonItem.Glyph = My.Resources.Resources.Trash_Plastic_Empty_16_n_p
            Me.ClearClipboardPasteBarButtonItem.Id = 97
            Me.ClearClipboardPasteBarButtonItem.Name = "ClearClipboardPasteBarButtonItem"
            '
            'RepositoryItemComboBox1
            '
            Me.RepositoryItemComboBox1.AutoHeight = False
            Me.RepositoryItemComboBox1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
            Me.RepositoryItemComboBox1.Name = "RepositoryItemComboBox1"
            '
            'RepositoryItemMRUEdit1
            '
            Me.RepositoryItemMRUEdit1.AutoHeight = False
            Me.RepositoryItemMRUEdit1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
            Me.RepositoryItemMRUEdit1.Name = "RepositoryItemMRUEdit1"
            '
            'RepositoryItemComboBox2
            '
            Me.RepositoryItemComboBox2.AutoHeight = False
            Me.RepositoryItemComboBox2.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
            Me.RepositoryItemComboBox2.Name = "RepositoryItemComboBox2"
            Me.RepositoryItemComboBox2.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
            '
            'OpenProjectBackgroundWorker
            '
            Me.OpenProjectBackgroundWorker.WorkerReportsProgress = True
            '
            'ProgressPanel
            '
            Me.ProgressPanel.AutoSize = True
            Me.ProgressPanel.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
            Me.ProgressPanel.Controls.Add(TableLayoutPanel1)
            Me.ProgressPanel.Dock = System.Windows.Forms.DockStyle.Fill
            Me.ProgressPanel.Location = New System.Drawing.Point(0, 53)
            Me.ProgressPanel.Name = "WorkingPanel"
            Me.ProgressPanel.Size = New System.Drawing.Size(584, 484)
            Me.ProgressPanel.TabIndex = 7
            '
            'DeployFolderBrowserDialog
            '
            Me.DeployFolderBrowserDialog.Description = "Select empty folder to deploy the project file and clips and tabs data files."
            Me.DeployFolderBrowserDialog.RootFolder = System.Environment.SpecialFolder.MyComputer
            Me.DeployFolderBrowserDialog.ShowNewFolderButton = False
            '
            'MyContextPopupMenu
            '
            Me.MyContextPopupMenu.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.ShowContextBarButtonItem), New DevExpress.XtraBars.LinkPersistInfo(Me.HideContextBarButtonItem), New DevExpress.XtraBars.LinkPersistInfo(Me.ToolsContextBarSubItem, True), New DevExpress.XtraBars.LinkPersistInfo(Me.ClipsContextBarSubItem), New DevExpress.XtraBars.LinkPersistInfo(Me.PreferencesContextBarButtonItem, True), New DevExpress.XtraBars.LinkPersistInfo(Me.ExitContextBarButtonItem, True)})
            Me.MyContextPopupMenu.Manager = Me.MyBarManager
            Me.MyContextPopupMenu.Name = "MyContextPopupMenu"
            '
            'MyPastePopupMenu
            '
            Me.MyPastePopupMenu.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.ClearClipboardPasteBarButtonItem)})
            Me.MyPastePopupMenu.Manager = Me.MyBarManager
            Me.MyPastePopupMenu.Name = "MyPastePopupMenu"
            '
            'MyAlertControl
            '
            Me.MyAlertControl.AllowHtmlText = True
            Me.MyAlertControl.AutoHeight = True
            Me.MyAlertControl.ShowCloseButton = False
            Me.MyAlertControl.ShowPinButton = False
            '
            'MainForm
            '
            Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
            Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
            ' Not auto-sized: Mono lays the docked bars and grid of an auto-sized form out only once,
            ' so they would keep that size when the window is resized, docked or restored from the tray.
            Me.AutoSize = False
            Me.ClientSize = New System.Drawing.Size(584, 562)
            Me.Controls.Add(Me.ProgressPanel)
            Me.Controls.Add(Panel1)
            Me.Controls.Add(Me.barDockControlLeft)
            Me.Controls.Add(Me.barDockControlRight)
            Me.Controls.Add(Me.barDockControlBottom)
            Me.Controls.Add(Me.barDockControlTop)
            Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
            Me.KeyPreview = True
            Me.Name = StringTable.LookupString(31821)
            Me.HelpProvider.SetShowHelp(Me, True)
            Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
            Me.Text = StringTable.LookupString(31821)
            TableLayoutPanel1.ResumeLayout(False)
            TableLayoutPanel1.PerformLayout()
            FlowLayoutPanel1.ResumeLayout(False)
            FlowLayoutPanel1.PerformLayout()
            Panel1.ResumeLayout(False)
            Panel1.PerformLayout()
            DirectCast(Me.MyBarManager, System.ComponentModel.ISupportInitialize).EndInit()
            DirectCast(Me.RepositoryItemRadioGroup1, System.ComponentModel.ISupportInitialize).EndInit()
            DirectCast(Me.RepositoryItemComboBox1, System.ComponentModel.ISupportInitialize).EndInit()
            DirectCast(Me.RepositoryItemMRUEdit1, System.ComponentModel.ISupportInitialize).EndInit()
            DirectCast(Me.RepositoryItemComboBox2, System.ComponentModel.ISupportInitialize).EndInit()
            Me.ProgressPanel.ResumeLayout(False)
            Me.ProgressPanel.PerformLayout()
            DirectCast(Me.MyContextPopupMenu, System.ComponentModel.ISupportInitialize).EndInit()
            DirectCast(Me.MyPastePopupMenu, System.ComponentModel.ISupportInitialize).EndInit()
            Me.ResumeLayout(False)
            Me.PerformLayout()

        End Sub

    End Class

End Namespace
