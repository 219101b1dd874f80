Namespace FastPaste.UI
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class OptionsForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim GroupBox2 As System.Windows.Forms.GroupBox
        Dim ButtonStyleGroupBox As System.Windows.Forms.GroupBox
        Dim GroupBox6 As System.Windows.Forms.GroupBox
        Dim DockingGroupBox As System.Windows.Forms.GroupBox
        Dim FlowLayoutPanel8 As System.Windows.Forms.FlowLayoutPanel
        Dim FlowLayoutPanel7 As System.Windows.Forms.FlowLayoutPanel
        Dim FlowLayoutPanel2 As System.Windows.Forms.FlowLayoutPanel
        Dim FlowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel
        Dim ButtonsFlowLayoutPanel As System.Windows.Forms.FlowLayoutPanel
        Dim FlowLayoutPanel4 As System.Windows.Forms.FlowLayoutPanel
        Dim ButtonStyleFlowLayoutPanel As System.Windows.Forms.FlowLayoutPanel
        Dim GridSizeFlowLayoutPanel As System.Windows.Forms.FlowLayoutPanel
        Dim OptionsHeaderPanel As HeaderPanel
        Dim ToolbarGroupBox As System.Windows.Forms.GroupBox
        Dim HotkeysGroupBox As System.Windows.Forms.GroupBox
        Dim SeparatorLabel As System.Windows.Forms.Label
        Dim HotkeysNoteLabel As System.Windows.Forms.Label
        Dim RowsLabel As System.Windows.Forms.Label
        Dim ColumnsLabel As System.Windows.Forms.Label
        Dim Label1 As System.Windows.Forms.Label
        Dim GridSizeGroupBox As System.Windows.Forms.GroupBox
        Dim ButtonPanel As System.Windows.Forms.Panel
        Dim Panel4 As System.Windows.Forms.Panel
        Dim GroupBox4 As System.Windows.Forms.GroupBox
        Dim ProjectsGroupBox As System.Windows.Forms.GroupBox
        Dim GroupBox7 As System.Windows.Forms.GroupBox
        Dim MainTableLayoutPanel As System.Windows.Forms.TableLayoutPanel
        Dim TableLayoutPanel17 As System.Windows.Forms.TableLayoutPanel
        Dim PastingTable As System.Windows.Forms.TableLayoutPanel
        Dim TableLayoutPanel10 As System.Windows.Forms.TableLayoutPanel
        Dim HotkeysTableLayoutPanel As System.Windows.Forms.TableLayoutPanel
        Dim TableLayoutPanel16 As System.Windows.Forms.TableLayoutPanel
        Dim TableLayoutPanel18 As System.Windows.Forms.TableLayoutPanel
        Dim DockingTableLayoutPanel As System.Windows.Forms.TableLayoutPanel
        Dim TableLayoutPanel14 As System.Windows.Forms.TableLayoutPanel
        Dim GroupBox5 As System.Windows.Forms.GroupBox
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(OptionsForm))
        Me.StornoButton = New System.Windows.Forms.Button()
        Me.OkButton = New System.Windows.Forms.Button()
        Me.ToolStrip = New CustomToolStrip()
        Me.GeneralToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.PasteToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.DisplayToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.HotkeyToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ProjectsToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.PastingPanel = New System.Windows.Forms.Panel()
        Me.AutopasteForHotkeysCheckBox = New System.Windows.Forms.CheckBox()
        Me.KeepCaseCheckBox = New System.Windows.Forms.CheckBox()
        Me.HideAfterPasteRadioButton = New System.Windows.Forms.RadioButton()
        Me.MinimzeAfterPasteRadioButton = New System.Windows.Forms.RadioButton()
        Me.ShowAfterPasteRadioButton = New System.Windows.Forms.RadioButton()
        Me.NoopAfterPasteRadioButton = New System.Windows.Forms.RadioButton()
        Me.ControlPasteRadioButton = New System.Windows.Forms.RadioButton()
        Me.ShiftPasteRadioButton = New System.Windows.Forms.RadioButton()
        Me.TypePasteRadioButton = New System.Windows.Forms.RadioButton()
        Me.AutopasteCheckBox = New System.Windows.Forms.CheckBox()
        Me.GeneralPanel = New System.Windows.Forms.Panel()
        Me.StartOnStartupCheckBox = New System.Windows.Forms.CheckBox()
        Me.StartOnStartupMinimizedCheckBox = New System.Windows.Forms.CheckBox()
        Me.ToTrayWhenClosedCheckBox = New System.Windows.Forms.CheckBox()
        Me.ToTrayWhenMinimizedCheckBox = New System.Windows.Forms.CheckBox()
        Me.ToTrayWhenEscCheckBox = New System.Windows.Forms.CheckBox()
        Me.AutosaveChangesCheckBox = New System.Windows.Forms.CheckBox()
        Me.ProjectsPanel = New System.Windows.Forms.Panel()
        Me.ProjectsTableLayoutPanel = New System.Windows.Forms.TableLayoutPanel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.DisplayPanel = New System.Windows.Forms.Panel()
        Me.DisplayNumbersCheckBox = New System.Windows.Forms.CheckBox()
        Me.ImageAndTextButtonsRadioButton = New System.Windows.Forms.RadioButton()
        Me.ImageButtonsRadioButton = New System.Windows.Forms.RadioButton()
        Me.TextButtonsRadioButton = New System.Windows.Forms.RadioButton()
        Me.AutoButtonsRadioButton = New System.Windows.Forms.RadioButton()
        Me.RowsNumericUpDown = New System.Windows.Forms.NumericUpDown()
        Me.ColumnsNumericUpDown = New System.Windows.Forms.NumericUpDown()
        Me.EnableDockingCheckBox = New System.Windows.Forms.CheckBox()
        Me.DockStyleGroupBox = New System.Windows.Forms.GroupBox()
        Me.DockLeftRadioButton = New System.Windows.Forms.RadioButton()
        Me.DockRightRadioButton = New System.Windows.Forms.RadioButton()
        Me.DockTopRadioButton = New System.Windows.Forms.RadioButton()
        Me.DockBottomRadioButton = New System.Windows.Forms.RadioButton()
        Me.MakeTopmostCheckBox = New System.Windows.Forms.CheckBox()
        Me.TableLayoutPanel9 = New System.Windows.Forms.TableLayoutPanel()
        Me.ShowToolbarCheckBox = New System.Windows.Forms.CheckBox()
        Me.HotkeysPanel = New System.Windows.Forms.Panel()
        Me.PastePreviousHotkeyTextBox = New Tellenia.Forms.Controls.ShortcutTextBox()
        Me.PastePreviousHotkeyCheckBox = New System.Windows.Forms.CheckBox()
        Me.PasteNextHotkeyTextBox = New Tellenia.Forms.Controls.ShortcutTextBox()
        Me.PasteNextHotkeyCheckBox = New System.Windows.Forms.CheckBox()
        Me.GlobalMenuShortcutTextBox = New Tellenia.Forms.Controls.ShortcutTextBox()
        Me.GlobalMenuCheckBox = New System.Windows.Forms.CheckBox()
        Me.ShowHideHotkeyCheckBox = New System.Windows.Forms.CheckBox()
        Me.ShowHideShortcutTextBox = New Tellenia.Forms.Controls.ShortcutTextBox()
        Me.PasteMenuCheckBox = New System.Windows.Forms.CheckBox()
        Me.PasteMenuShortcutTextBox = New Tellenia.Forms.Controls.ShortcutTextBox()
        Me.ProjectOpenFileDialog = New System.Windows.Forms.OpenFileDialog()
        Me.ScrollPanel = New System.Windows.Forms.Panel()
        Me.MyShortcutConflictDetector = New FastPaste.Model.ShortcutConflictDetector()
        MainTableLayoutPanel = New System.Windows.Forms.TableLayoutPanel()
        SeparatorLabel = New System.Windows.Forms.Label()
        OptionsHeaderPanel = New HeaderPanel()
        ButtonPanel = New System.Windows.Forms.Panel()
        ButtonsFlowLayoutPanel = New System.Windows.Forms.FlowLayoutPanel()
        Panel4 = New System.Windows.Forms.Panel()
        PastingTable = New System.Windows.Forms.TableLayoutPanel()
        GroupBox2 = New System.Windows.Forms.GroupBox()
        FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        GroupBox4 = New System.Windows.Forms.GroupBox()
        FlowLayoutPanel2 = New System.Windows.Forms.FlowLayoutPanel()
        TableLayoutPanel10 = New System.Windows.Forms.TableLayoutPanel()
        GroupBox7 = New System.Windows.Forms.GroupBox()
        FlowLayoutPanel8 = New System.Windows.Forms.FlowLayoutPanel()
        GroupBox5 = New System.Windows.Forms.GroupBox()
        FlowLayoutPanel7 = New System.Windows.Forms.FlowLayoutPanel()
        TableLayoutPanel14 = New System.Windows.Forms.TableLayoutPanel()
        ProjectsGroupBox = New System.Windows.Forms.GroupBox()
        Label1 = New System.Windows.Forms.Label()
        TableLayoutPanel16 = New System.Windows.Forms.TableLayoutPanel()
        GroupBox6 = New System.Windows.Forms.GroupBox()
        TableLayoutPanel18 = New System.Windows.Forms.TableLayoutPanel()
        ButtonStyleGroupBox = New System.Windows.Forms.GroupBox()
        ButtonStyleFlowLayoutPanel = New System.Windows.Forms.FlowLayoutPanel()
        GridSizeGroupBox = New System.Windows.Forms.GroupBox()
        GridSizeFlowLayoutPanel = New System.Windows.Forms.FlowLayoutPanel()
        RowsLabel = New System.Windows.Forms.Label()
        ColumnsLabel = New System.Windows.Forms.Label()
        DockingGroupBox = New System.Windows.Forms.GroupBox()
        DockingTableLayoutPanel = New System.Windows.Forms.TableLayoutPanel()
        FlowLayoutPanel4 = New System.Windows.Forms.FlowLayoutPanel()
        ToolbarGroupBox = New System.Windows.Forms.GroupBox()
        TableLayoutPanel17 = New System.Windows.Forms.TableLayoutPanel()
        HotkeysGroupBox = New System.Windows.Forms.GroupBox()
        HotkeysTableLayoutPanel = New System.Windows.Forms.TableLayoutPanel()
        HotkeysNoteLabel = New System.Windows.Forms.Label()
        MainTableLayoutPanel.SuspendLayout()
        ButtonPanel.SuspendLayout()
        ButtonsFlowLayoutPanel.SuspendLayout()
        Me.ToolStrip.SuspendLayout()
        Panel4.SuspendLayout()
        Me.PastingPanel.SuspendLayout()
        PastingTable.SuspendLayout()
        GroupBox2.SuspendLayout()
        FlowLayoutPanel1.SuspendLayout()
        GroupBox4.SuspendLayout()
        FlowLayoutPanel2.SuspendLayout()
        Me.GeneralPanel.SuspendLayout()
        TableLayoutPanel10.SuspendLayout()
        GroupBox7.SuspendLayout()
        FlowLayoutPanel8.SuspendLayout()
        GroupBox5.SuspendLayout()
        FlowLayoutPanel7.SuspendLayout()
        Me.ProjectsPanel.SuspendLayout()
        TableLayoutPanel14.SuspendLayout()
        ProjectsGroupBox.SuspendLayout()
        Me.ProjectsTableLayoutPanel.SuspendLayout()
        Me.DisplayPanel.SuspendLayout()
        TableLayoutPanel16.SuspendLayout()
        GroupBox6.SuspendLayout()
        TableLayoutPanel18.SuspendLayout()
        ButtonStyleGroupBox.SuspendLayout()
        ButtonStyleFlowLayoutPanel.SuspendLayout()
        GridSizeGroupBox.SuspendLayout()
        GridSizeFlowLayoutPanel.SuspendLayout()
        CType(Me.RowsNumericUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ColumnsNumericUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        DockingGroupBox.SuspendLayout()
        DockingTableLayoutPanel.SuspendLayout()
        Me.DockStyleGroupBox.SuspendLayout()
        FlowLayoutPanel4.SuspendLayout()
        ToolbarGroupBox.SuspendLayout()
        Me.TableLayoutPanel9.SuspendLayout()
        Me.HotkeysPanel.SuspendLayout()
        TableLayoutPanel17.SuspendLayout()
        HotkeysGroupBox.SuspendLayout()
        HotkeysTableLayoutPanel.SuspendLayout()
        Me.ScrollPanel.SuspendLayout()
        CType(Me.MyShortcutConflictDetector, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MainTableLayoutPanel
        '
        resources.ApplyResources(MainTableLayoutPanel, StringTable.LookupString(3449))
        MainTableLayoutPanel.Controls.Add(SeparatorLabel, 0, 2)
        MainTableLayoutPanel.Controls.Add(OptionsHeaderPanel, 0, 0)
        MainTableLayoutPanel.Controls.Add(ButtonPanel, 0, 3)
        MainTableLayoutPanel.Controls.Add(Me.ToolStrip, 0, 1)
        MainTableLayoutPanel.Controls.Add(Panel4, 1, 1)
        MainTableLayoutPanel.GrowStyle = System.Windows.Forms.TableLayoutPanelGrowStyle.FixedSize
        MainTableLayoutPanel.Name = StringTable.LookupString(3449)
        '
        'SeparatorLabel
        '
        resources.ApplyResources(SeparatorLabel, StringTable.LookupString(24056))
        SeparatorLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        MainTableLayoutPanel.SetColumnSpan(SeparatorLabel, 2)
        SeparatorLabel.Name = StringTable.LookupString(24056)
        '
        'OptionsHeaderPanel
        '
        OptionsHeaderPanel.BackColor = System.Drawing.Color.White
        MainTableLayoutPanel.SetColumnSpan(OptionsHeaderPanel, 2)
        resources.ApplyResources(OptionsHeaderPanel, StringTable.LookupString(23175))
        OptionsHeaderPanel.Name = StringTable.LookupString(23175)
        OptionsHeaderPanel.Picture = My.Resources.Resources.Options_48
        OptionsHeaderPanel.TabStop = False
        '
        'ButtonPanel
        '
        resources.ApplyResources(ButtonPanel, StringTable.LookupString(19135))
        ButtonPanel.BackColor = System.Drawing.SystemColors.ControlLightLight
        MainTableLayoutPanel.SetColumnSpan(ButtonPanel, 2)
        ButtonPanel.Controls.Add(ButtonsFlowLayoutPanel)
        ButtonPanel.Name = StringTable.LookupString(19135)
        '
        'ButtonsFlowLayoutPanel
        '
        resources.ApplyResources(ButtonsFlowLayoutPanel, StringTable.LookupString(3338))
        ButtonsFlowLayoutPanel.Controls.Add(Me.StornoButton)
        ButtonsFlowLayoutPanel.Controls.Add(Me.OkButton)
        ButtonsFlowLayoutPanel.Name = StringTable.LookupString(3338)
        '
        'StornoButton
        '
        resources.ApplyResources(Me.StornoButton, "StornoButton")
        Me.StornoButton.BackColor = System.Drawing.SystemColors.Control
        Me.StornoButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.StornoButton.MinimumSize = New System.Drawing.Size(87, 27)
        Me.StornoButton.Name = "StornoButton"
        Me.StornoButton.UseVisualStyleBackColor = True
        '
        'OkButton
        '
        resources.ApplyResources(Me.OkButton, "OkButton")
        Me.OkButton.BackColor = System.Drawing.SystemColors.Control
        Me.OkButton.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.OkButton.MinimumSize = New System.Drawing.Size(87, 27)
        Me.OkButton.Name = "OkButton"
        Me.OkButton.UseVisualStyleBackColor = True
        '
        'ToolStrip
        '
        resources.ApplyResources(Me.ToolStrip, "ToolStrip")
        Me.ToolStrip.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GeneralToolStripButton, Me.PasteToolStripButton, Me.DisplayToolStripButton, Me.HotkeyToolStripButton, Me.ProjectsToolStripButton})
        Me.ToolStrip.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.VerticalStackWithOverflow
        Me.ToolStrip.Name = "ToolStrip"
        '
        'GeneralToolStripButton
        '
        Me.GeneralToolStripButton.Image = My.Resources.Resources.FastPaste_32
        resources.ApplyResources(Me.GeneralToolStripButton, "GeneralToolStripButton")
        Me.GeneralToolStripButton.Name = "GeneralToolStripButton"
        '
        'PasteToolStripButton
        '
        Me.PasteToolStripButton.Image = My.Resources.Resources.Paste_32_n_p
        resources.ApplyResources(Me.PasteToolStripButton, "PasteToolStripButton")
        Me.PasteToolStripButton.Name = "PasteToolStripButton"
        '
        'DisplayToolStripButton
        '
        Me.DisplayToolStripButton.Image = My.Resources.Resources.View_List_32_n_p
        resources.ApplyResources(Me.DisplayToolStripButton, "DisplayToolStripButton")
        Me.DisplayToolStripButton.Name = "DisplayToolStripButton"
        '
        'HotkeyToolStripButton
        '
        Me.HotkeyToolStripButton.Image = My.Resources.Resources.Keyboard_32
        resources.ApplyResources(Me.HotkeyToolStripButton, "HotkeyToolStripButton")
        Me.HotkeyToolStripButton.Name = "HotkeyToolStripButton"
        '
        'ProjectsToolStripButton
        '
        Me.ProjectsToolStripButton.Image = My.Resources.Resources.File_and_Folder_2_32_n_p
        resources.ApplyResources(Me.ProjectsToolStripButton, "ProjectsToolStripButton")
        Me.ProjectsToolStripButton.Name = "ProjectsToolStripButton"
        '
        'Panel4
        '
        resources.ApplyResources(Panel4, "Panel4")
        Panel4.Controls.Add(Me.ScrollPanel)
        Panel4.Name = "Panel4"
        '
        'PastingPanel
        '
        resources.ApplyResources(Me.PastingPanel, "PastingPanel")
        Me.PastingPanel.Controls.Add(PastingTable)
        Me.PastingPanel.Name = "PastingPanel"
        '
        'PastingTable
        '
        resources.ApplyResources(PastingTable, "PastingTable")
        PastingTable.Controls.Add(Me.AutopasteForHotkeysCheckBox, 0, 1)
        PastingTable.Controls.Add(Me.KeepCaseCheckBox, 0, 4)
        PastingTable.Controls.Add(GroupBox2, 0, 3)
        PastingTable.Controls.Add(GroupBox4, 0, 2)
        PastingTable.Controls.Add(Me.AutopasteCheckBox, 0, 0)
        PastingTable.Name = "PastingTable"
        '
        'AutopasteForHotkeysCheckBox
        '
        resources.ApplyResources(Me.AutopasteForHotkeysCheckBox, "AutopasteForHotkeysCheckBox")
        Me.AutopasteForHotkeysCheckBox.Checked = True
        Me.AutopasteForHotkeysCheckBox.CheckState = System.Windows.Forms.CheckState.Checked
        Me.AutopasteForHotkeysCheckBox.Name = "AutopasteForHotkeysCheckBox"
        Me.AutopasteForHotkeysCheckBox.UseVisualStyleBackColor = True
        '
        'KeepCaseCheckBox
        '
        resources.ApplyResources(Me.KeepCaseCheckBox, "KeepCaseCheckBox")
        Me.KeepCaseCheckBox.Checked = True
        Me.KeepCaseCheckBox.CheckState = System.Windows.Forms.CheckState.Checked
        Me.KeepCaseCheckBox.Name = "KeepCaseCheckBox"
        Me.KeepCaseCheckBox.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        resources.ApplyResources(GroupBox2, "GroupBox2")
        GroupBox2.Controls.Add(FlowLayoutPanel1)
        GroupBox2.Name = "GroupBox2"
        GroupBox2.TabStop = False
        '
        'FlowLayoutPanel1
        '
        resources.ApplyResources(FlowLayoutPanel1, "FlowLayoutPanel1")
        FlowLayoutPanel1.Controls.Add(Me.HideAfterPasteRadioButton)
        FlowLayoutPanel1.Controls.Add(Me.MinimzeAfterPasteRadioButton)
        FlowLayoutPanel1.Controls.Add(Me.ShowAfterPasteRadioButton)
        FlowLayoutPanel1.Controls.Add(Me.NoopAfterPasteRadioButton)
        FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        '
        'HideAfterPasteRadioButton
        '
        resources.ApplyResources(Me.HideAfterPasteRadioButton, "HideAfterPasteRadioButton")
        Me.HideAfterPasteRadioButton.Name = "HideAfterPasteRadioButton"
        Me.HideAfterPasteRadioButton.UseVisualStyleBackColor = True
        '
        'MinimzeAfterPasteRadioButton
        '
        resources.ApplyResources(Me.MinimzeAfterPasteRadioButton, "MinimzeAfterPasteRadioButton")
        Me.MinimzeAfterPasteRadioButton.Name = "MinimzeAfterPasteRadioButton"
        Me.MinimzeAfterPasteRadioButton.UseVisualStyleBackColor = True
        '
        'ShowAfterPasteRadioButton
        '
        resources.ApplyResources(Me.ShowAfterPasteRadioButton, "ShowAfterPasteRadioButton")
        Me.ShowAfterPasteRadioButton.Name = "ShowAfterPasteRadioButton"
        Me.ShowAfterPasteRadioButton.UseVisualStyleBackColor = True
        '
        'NoopAfterPasteRadioButton
        '
        resources.ApplyResources(Me.NoopAfterPasteRadioButton, "NoopAfterPasteRadioButton")
        Me.NoopAfterPasteRadioButton.Checked = True
        Me.NoopAfterPasteRadioButton.Name = "NoopAfterPasteRadioButton"
        Me.NoopAfterPasteRadioButton.TabStop = True
        Me.NoopAfterPasteRadioButton.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        resources.ApplyResources(GroupBox4, "GroupBox4")
        GroupBox4.Controls.Add(FlowLayoutPanel2)
        GroupBox4.Name = "GroupBox4"
        GroupBox4.TabStop = False
        '
        'FlowLayoutPanel2
        '
        resources.ApplyResources(FlowLayoutPanel2, "FlowLayoutPanel2")
        FlowLayoutPanel2.Controls.Add(Me.ControlPasteRadioButton)
        FlowLayoutPanel2.Controls.Add(Me.ShiftPasteRadioButton)
        FlowLayoutPanel2.Controls.Add(Me.TypePasteRadioButton)
        FlowLayoutPanel2.Name = "FlowLayoutPanel2"
        '
        'ControlPasteRadioButton
        '
        resources.ApplyResources(Me.ControlPasteRadioButton, "ControlPasteRadioButton")
        Me.ControlPasteRadioButton.Checked = True
        Me.ControlPasteRadioButton.Name = "ControlPasteRadioButton"
        Me.ControlPasteRadioButton.TabStop = True
        Me.ControlPasteRadioButton.UseVisualStyleBackColor = True
        '
        'ShiftPasteRadioButton
        '
        resources.ApplyResources(Me.ShiftPasteRadioButton, "ShiftPasteRadioButton")
        Me.ShiftPasteRadioButton.Name = "ShiftPasteRadioButton"
        Me.ShiftPasteRadioButton.UseVisualStyleBackColor = True
        '
        'TypePasteRadioButton
        '
        resources.ApplyResources(Me.TypePasteRadioButton, "TypePasteRadioButton")
        Me.TypePasteRadioButton.Name = "TypePasteRadioButton"
        Me.TypePasteRadioButton.TabStop = True
        Me.TypePasteRadioButton.UseVisualStyleBackColor = True
        '
        'AutopasteCheckBox
        '
        resources.ApplyResources(Me.AutopasteCheckBox, "AutopasteCheckBox")
        Me.AutopasteCheckBox.Checked = True
        Me.AutopasteCheckBox.CheckState = System.Windows.Forms.CheckState.Checked
        Me.AutopasteCheckBox.Name = "AutopasteCheckBox"
        Me.AutopasteCheckBox.UseVisualStyleBackColor = True
        '
        'GeneralPanel
        '
        resources.ApplyResources(Me.GeneralPanel, "GeneralPanel")
        Me.GeneralPanel.Controls.Add(TableLayoutPanel10)
        Me.GeneralPanel.Name = "GeneralPanel"
        '
        'TableLayoutPanel10
        '
        resources.ApplyResources(TableLayoutPanel10, "TableLayoutPanel10")
        TableLayoutPanel10.Controls.Add(GroupBox7, 0, 0)
        TableLayoutPanel10.Controls.Add(GroupBox5, 0, 1)
        TableLayoutPanel10.Controls.Add(Me.AutosaveChangesCheckBox, 0, 3)
        TableLayoutPanel10.Name = "TableLayoutPanel10"
        '
        'GroupBox7
        '
        resources.ApplyResources(GroupBox7, "GroupBox7")
        GroupBox7.Controls.Add(FlowLayoutPanel8)
        GroupBox7.Name = "GroupBox7"
        GroupBox7.TabStop = False
        '
        'FlowLayoutPanel8
        '
        resources.ApplyResources(FlowLayoutPanel8, "FlowLayoutPanel8")
        FlowLayoutPanel8.Controls.Add(Me.StartOnStartupCheckBox)
        FlowLayoutPanel8.Controls.Add(Me.StartOnStartupMinimizedCheckBox)
        FlowLayoutPanel8.Name = "FlowLayoutPanel8"
        '
        'StartOnStartupCheckBox
        '
        resources.ApplyResources(Me.StartOnStartupCheckBox, "StartOnStartupCheckBox")
        Me.StartOnStartupCheckBox.Name = "StartOnStartupCheckBox"
        Me.StartOnStartupCheckBox.UseVisualStyleBackColor = True
        '
        'StartOnStartupMinimizedCheckBox
        '
        resources.ApplyResources(Me.StartOnStartupMinimizedCheckBox, "StartOnStartupMinimizedCheckBox")
        Me.StartOnStartupMinimizedCheckBox.Checked = True
        Me.StartOnStartupMinimizedCheckBox.CheckState = System.Windows.Forms.CheckState.Checked
        Me.StartOnStartupMinimizedCheckBox.Name = "StartOnStartupMinimizedCheckBox"
        Me.StartOnStartupMinimizedCheckBox.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        resources.ApplyResources(GroupBox5, "GroupBox5")
        GroupBox5.Controls.Add(FlowLayoutPanel7)
        GroupBox5.Name = "GroupBox5"
        GroupBox5.TabStop = False
        '
        'FlowLayoutPanel7
        '
        resources.ApplyResources(FlowLayoutPanel7, "FlowLayoutPanel7")
        FlowLayoutPanel7.Controls.Add(Me.ToTrayWhenClosedCheckBox)
        FlowLayoutPanel7.Controls.Add(Me.ToTrayWhenMinimizedCheckBox)
        FlowLayoutPanel7.Controls.Add(Me.ToTrayWhenEscCheckBox)
        FlowLayoutPanel7.Name = "FlowLayoutPanel7"
        '
        'ToTrayWhenClosedCheckBox
        '
        resources.ApplyResources(Me.ToTrayWhenClosedCheckBox, "ToTrayWhenClosedCheckBox")
        Me.ToTrayWhenClosedCheckBox.Checked = True
        Me.ToTrayWhenClosedCheckBox.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ToTrayWhenClosedCheckBox.Name = "ToTrayWhenClosedCheckBox"
        Me.ToTrayWhenClosedCheckBox.UseVisualStyleBackColor = True
        '
        'ToTrayWhenMinimizedCheckBox
        '
        resources.ApplyResources(Me.ToTrayWhenMinimizedCheckBox, "ToTrayWhenMinimizedCheckBox")
        Me.ToTrayWhenMinimizedCheckBox.Name = "ToTrayWhenMinimizedCheckBox"
        Me.ToTrayWhenMinimizedCheckBox.UseVisualStyleBackColor = True
        '
        'ToTrayWhenEscCheckBox
        '
        resources.ApplyResources(Me.ToTrayWhenEscCheckBox, "ToTrayWhenEscCheckBox")
        Me.ToTrayWhenEscCheckBox.Checked = True
        Me.ToTrayWhenEscCheckBox.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ToTrayWhenEscCheckBox.Name = "ToTrayWhenEscCheckBox"
        Me.ToTrayWhenEscCheckBox.UseVisualStyleBackColor = True
        '
        'AutosaveChangesCheckBox
        '
        resources.ApplyResources(Me.AutosaveChangesCheckBox, "AutosaveChangesCheckBox")
        Me.AutosaveChangesCheckBox.Name = "AutosaveChangesCheckBox"
        Me.AutosaveChangesCheckBox.UseVisualStyleBackColor = True
        '
        'ProjectsPanel
        '
        resources.ApplyResources(Me.ProjectsPanel, "ProjectsPanel")
        Me.ProjectsPanel.Controls.Add(TableLayoutPanel14)
        Me.ProjectsPanel.Name = "ProjectsPanel"
        '
        'TableLayoutPanel14
        '
        resources.ApplyResources(TableLayoutPanel14, "TableLayoutPanel14")
        TableLayoutPanel14.Controls.Add(ProjectsGroupBox, 0, 0)
        TableLayoutPanel14.Name = "TableLayoutPanel14"
        '
        'ProjectsGroupBox
        '
        resources.ApplyResources(ProjectsGroupBox, "ProjectsGroupBox")
        ProjectsGroupBox.Controls.Add(Me.ProjectsTableLayoutPanel)
        ProjectsGroupBox.Name = "ProjectsGroupBox"
        ProjectsGroupBox.TabStop = False
        '
        'ProjectsTableLayoutPanel
        '
        resources.ApplyResources(Me.ProjectsTableLayoutPanel, "ProjectsTableLayoutPanel")
        Me.ProjectsTableLayoutPanel.Controls.Add(Label1, 0, 0)
        Me.ProjectsTableLayoutPanel.Controls.Add(Me.Label5, 1, 0)
        Me.ProjectsTableLayoutPanel.Name = "ProjectsTableLayoutPanel"
        '
        'Label1
        '
        resources.ApplyResources(Label1, "Label1")
        Label1.Name = "Label1"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'DisplayPanel
        '
        resources.ApplyResources(Me.DisplayPanel, "DisplayPanel")
        Me.DisplayPanel.Controls.Add(TableLayoutPanel16)
        Me.DisplayPanel.Name = "DisplayPanel"
        '
        'TableLayoutPanel16
        '
        resources.ApplyResources(TableLayoutPanel16, "TableLayoutPanel16")
        TableLayoutPanel16.Controls.Add(GroupBox6, 0, 2)
        TableLayoutPanel16.Controls.Add(DockingGroupBox, 0, 1)
        TableLayoutPanel16.Controls.Add(ToolbarGroupBox, 0, 0)
        TableLayoutPanel16.Name = "TableLayoutPanel16"
        '
        'GroupBox6
        '
        resources.ApplyResources(GroupBox6, "GroupBox6")
        GroupBox6.Controls.Add(TableLayoutPanel18)
        GroupBox6.Name = "GroupBox6"
        GroupBox6.TabStop = False
        '
        'TableLayoutPanel18
        '
        resources.ApplyResources(TableLayoutPanel18, "TableLayoutPanel18")
        TableLayoutPanel18.Controls.Add(Me.DisplayNumbersCheckBox, 0, 0)
        TableLayoutPanel18.Controls.Add(ButtonStyleGroupBox, 0, 1)
        TableLayoutPanel18.Controls.Add(GridSizeGroupBox, 0, 2)
        TableLayoutPanel18.Name = "TableLayoutPanel18"
        '
        'DisplayNumbersCheckBox
        '
        resources.ApplyResources(Me.DisplayNumbersCheckBox, "DisplayNumbersCheckBox")
        Me.DisplayNumbersCheckBox.Name = "DisplayNumbersCheckBox"
        Me.DisplayNumbersCheckBox.UseVisualStyleBackColor = True
        '
        'ButtonStyleGroupBox
        '
        resources.ApplyResources(ButtonStyleGroupBox, StringTable.LookupString(2108))
        ButtonStyleGroupBox.Controls.Add(ButtonStyleFlowLayoutPanel)
        ButtonStyleGroupBox.Name = StringTable.LookupString(2108)
        ButtonStyleGroupBox.TabStop = False
        '
        'ButtonStyleFlowLayoutPanel
        '
        resources.ApplyResources(ButtonStyleFlowLayoutPanel, StringTable.LookupString(2496))
        ButtonStyleFlowLayoutPanel.Controls.Add(Me.ImageAndTextButtonsRadioButton)
        ButtonStyleFlowLayoutPanel.Controls.Add(Me.ImageButtonsRadioButton)
        ButtonStyleFlowLayoutPanel.Controls.Add(Me.TextButtonsRadioButton)
        ButtonStyleFlowLayoutPanel.Controls.Add(Me.AutoButtonsRadioButton)
        ButtonStyleFlowLayoutPanel.Name = StringTable.LookupString(2496)
        '
        'ImageAndTextButtonsRadioButton
        '
        resources.ApplyResources(Me.ImageAndTextButtonsRadioButton, "ImageAndTextButtonsRadioButton")
        Me.ImageAndTextButtonsRadioButton.Name = "ImageAndTextButtonsRadioButton"
        Me.ImageAndTextButtonsRadioButton.TabStop = True
        Me.ImageAndTextButtonsRadioButton.UseVisualStyleBackColor = True
        '
        'ImageButtonsRadioButton
        '
        resources.ApplyResources(Me.ImageButtonsRadioButton, "ImageButtonsRadioButton")
        Me.ImageButtonsRadioButton.Name = "ImageButtonsRadioButton"
        Me.ImageButtonsRadioButton.TabStop = True
        Me.ImageButtonsRadioButton.UseVisualStyleBackColor = True
        '
        'TextButtonsRadioButton
        '
        resources.ApplyResources(Me.TextButtonsRadioButton, "TextButtonsRadioButton")
        Me.TextButtonsRadioButton.Name = "TextButtonsRadioButton"
        Me.TextButtonsRadioButton.TabStop = True
        Me.TextButtonsRadioButton.UseVisualStyleBackColor = True
        '
        'AutoButtonsRadioButton
        '
        resources.ApplyResources(Me.AutoButtonsRadioButton, "AutoButtonsRadioButton")
        Me.AutoButtonsRadioButton.Name = "AutoButtonsRadioButton"
        Me.AutoButtonsRadioButton.TabStop = True
        Me.AutoButtonsRadioButton.UseVisualStyleBackColor = True
        '
        'GridSizeGroupBox
        '
        resources.ApplyResources(GridSizeGroupBox, StringTable.LookupString(2486))
        GridSizeGroupBox.Controls.Add(GridSizeFlowLayoutPanel)
        GridSizeGroupBox.Name = StringTable.LookupString(2486)
        GridSizeGroupBox.TabStop = False
        '
        'GridSizeFlowLayoutPanel
        '
        resources.ApplyResources(GridSizeFlowLayoutPanel, StringTable.LookupString(2373))
        GridSizeFlowLayoutPanel.Controls.Add(RowsLabel)
        GridSizeFlowLayoutPanel.Controls.Add(Me.RowsNumericUpDown)
        GridSizeFlowLayoutPanel.Controls.Add(ColumnsLabel)
        GridSizeFlowLayoutPanel.Controls.Add(Me.ColumnsNumericUpDown)
        GridSizeFlowLayoutPanel.Name = StringTable.LookupString(2373)
        '
        'RowsLabel
        '
        resources.ApplyResources(RowsLabel, StringTable.LookupString(26692))
        RowsLabel.Name = StringTable.LookupString(26692)
        '
        'RowsNumericUpDown
        '
        resources.ApplyResources(Me.RowsNumericUpDown, "RowsNumericUpDown")
        Me.RowsNumericUpDown.Maximum = New Decimal(New Integer() {30, 0, 0, 0})
        Me.RowsNumericUpDown.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.RowsNumericUpDown.Name = "RowsNumericUpDown"
        Me.RowsNumericUpDown.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'ColumnsLabel
        '
        resources.ApplyResources(ColumnsLabel, StringTable.LookupString(2424))
        ColumnsLabel.Name = StringTable.LookupString(2424)
        '
        'ColumnsNumericUpDown
        '
        resources.ApplyResources(Me.ColumnsNumericUpDown, "ColumnsNumericUpDown")
        Me.ColumnsNumericUpDown.Maximum = New Decimal(New Integer() {30, 0, 0, 0})
        Me.ColumnsNumericUpDown.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.ColumnsNumericUpDown.Name = "ColumnsNumericUpDown"
        Me.ColumnsNumericUpDown.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'DockingGroupBox
        '
        resources.ApplyResources(DockingGroupBox, StringTable.LookupString(2308))
        DockingGroupBox.Controls.Add(DockingTableLayoutPanel)
        DockingGroupBox.Name = StringTable.LookupString(2308)
        DockingGroupBox.TabStop = False
        '
        'DockingTableLayoutPanel
        '
        resources.ApplyResources(DockingTableLayoutPanel, StringTable.LookupString(2321))
        DockingTableLayoutPanel.Controls.Add(Me.EnableDockingCheckBox, 0, 1)
        DockingTableLayoutPanel.Controls.Add(Me.DockStyleGroupBox, 0, 2)
        DockingTableLayoutPanel.Controls.Add(Me.MakeTopmostCheckBox, 0, 0)
        DockingTableLayoutPanel.Name = StringTable.LookupString(2321)
        '
        'EnableDockingCheckBox
        '
        resources.ApplyResources(Me.EnableDockingCheckBox, "EnableDockingCheckBox")
        Me.EnableDockingCheckBox.Name = "EnableDockingCheckBox"
        Me.EnableDockingCheckBox.UseVisualStyleBackColor = True
        '
        'DockStyleGroupBox
        '
        resources.ApplyResources(Me.DockStyleGroupBox, "DockStyleGroupBox")
        Me.DockStyleGroupBox.Controls.Add(FlowLayoutPanel4)
        Me.DockStyleGroupBox.Name = "DockStyleGroupBox"
        Me.DockStyleGroupBox.TabStop = False
        '
        'FlowLayoutPanel4
        '
        resources.ApplyResources(FlowLayoutPanel4, "FlowLayoutPanel4")
        FlowLayoutPanel4.Controls.Add(Me.DockLeftRadioButton)
        FlowLayoutPanel4.Controls.Add(Me.DockRightRadioButton)
        FlowLayoutPanel4.Controls.Add(Me.DockTopRadioButton)
        FlowLayoutPanel4.Controls.Add(Me.DockBottomRadioButton)
        FlowLayoutPanel4.Name = "FlowLayoutPanel4"
        '
        'DockLeftRadioButton
        '
        resources.ApplyResources(Me.DockLeftRadioButton, "DockLeftRadioButton")
        Me.DockLeftRadioButton.Name = "DockLeftRadioButton"
        Me.DockLeftRadioButton.UseVisualStyleBackColor = True
        '
        'DockRightRadioButton
        '
        resources.ApplyResources(Me.DockRightRadioButton, "DockRightRadioButton")
        Me.DockRightRadioButton.Checked = True
        Me.DockRightRadioButton.Name = "DockRightRadioButton"
        Me.DockRightRadioButton.TabStop = True
        Me.DockRightRadioButton.UseVisualStyleBackColor = True
        '
        'DockTopRadioButton
        '
        resources.ApplyResources(Me.DockTopRadioButton, "DockTopRadioButton")
        Me.DockTopRadioButton.Name = "DockTopRadioButton"
        Me.DockTopRadioButton.UseVisualStyleBackColor = True
        '
        'DockBottomRadioButton
        '
        resources.ApplyResources(Me.DockBottomRadioButton, "DockBottomRadioButton")
        Me.DockBottomRadioButton.Name = "DockBottomRadioButton"
        Me.DockBottomRadioButton.UseVisualStyleBackColor = True
        '
        'MakeTopmostCheckBox
        '
        resources.ApplyResources(Me.MakeTopmostCheckBox, "MakeTopmostCheckBox")
        Me.MakeTopmostCheckBox.Name = "MakeTopmostCheckBox"
        Me.MakeTopmostCheckBox.UseVisualStyleBackColor = True
        '
        'ToolbarGroupBox
        '
        resources.ApplyResources(ToolbarGroupBox, StringTable.LookupString(2626))
        ToolbarGroupBox.Controls.Add(Me.TableLayoutPanel9)
        ToolbarGroupBox.Name = StringTable.LookupString(2626)
        ToolbarGroupBox.TabStop = False
        '
        'TableLayoutPanel9
        '
        resources.ApplyResources(Me.TableLayoutPanel9, "TableLayoutPanel9")
        Me.TableLayoutPanel9.Controls.Add(Me.ShowToolbarCheckBox, 0, 0)
        Me.TableLayoutPanel9.Name = "TableLayoutPanel9"
        '
        'ShowToolbarCheckBox
        '
        resources.ApplyResources(Me.ShowToolbarCheckBox, "ShowToolbarCheckBox")
        Me.ShowToolbarCheckBox.Name = "ShowToolbarCheckBox"
        Me.ShowToolbarCheckBox.UseVisualStyleBackColor = True
        '
        'HotkeysPanel
        '
        resources.ApplyResources(Me.HotkeysPanel, "HotkeysPanel")
        Me.HotkeysPanel.Controls.Add(TableLayoutPanel17)
        Me.HotkeysPanel.Name = "HotkeysPanel"
        '
        'TableLayoutPanel17
        '
        resources.ApplyResources(TableLayoutPanel17, "TableLayoutPanel17")
        TableLayoutPanel17.Controls.Add(HotkeysGroupBox, 0, 0)
        TableLayoutPanel17.Controls.Add(HotkeysNoteLabel, 0, 2)
        TableLayoutPanel17.Name = "TableLayoutPanel17"
        '
        'HotkeysGroupBox
        '
        resources.ApplyResources(HotkeysGroupBox, StringTable.LookupString(2575))
        HotkeysGroupBox.Controls.Add(HotkeysTableLayoutPanel)
        HotkeysGroupBox.Name = StringTable.LookupString(2575)
        HotkeysGroupBox.TabStop = False
        '
        'HotkeysTableLayoutPanel
        '
        resources.ApplyResources(HotkeysTableLayoutPanel, StringTable.LookupString(2590))
        HotkeysTableLayoutPanel.Controls.Add(Me.PastePreviousHotkeyTextBox, 1, 10)
        HotkeysTableLayoutPanel.Controls.Add(Me.PastePreviousHotkeyCheckBox, 0, 9)
        HotkeysTableLayoutPanel.Controls.Add(Me.PasteNextHotkeyTextBox, 1, 8)
        HotkeysTableLayoutPanel.Controls.Add(Me.PasteNextHotkeyCheckBox, 0, 7)
        HotkeysTableLayoutPanel.Controls.Add(Me.GlobalMenuShortcutTextBox, 1, 3)
        HotkeysTableLayoutPanel.Controls.Add(Me.GlobalMenuCheckBox, 0, 2)
        HotkeysTableLayoutPanel.Controls.Add(Me.ShowHideHotkeyCheckBox, 0, 0)
        HotkeysTableLayoutPanel.Controls.Add(Me.ShowHideShortcutTextBox, 1, 1)
        HotkeysTableLayoutPanel.Controls.Add(Me.PasteMenuCheckBox, 0, 4)
        HotkeysTableLayoutPanel.Controls.Add(Me.PasteMenuShortcutTextBox, 1, 5)
        HotkeysTableLayoutPanel.Name = StringTable.LookupString(2590)
        '
        'PastePreviousHotkeyTextBox
        '
        Me.PastePreviousHotkeyTextBox.AcceptsBackspace = False
        Me.PastePreviousHotkeyTextBox.AllowStandaloneModifiers = True
        resources.ApplyResources(Me.PastePreviousHotkeyTextBox, "PastePreviousHotkeyTextBox")
        Me.PastePreviousHotkeyTextBox.ForeColor = System.Drawing.Color.Gray
        Me.PastePreviousHotkeyTextBox.Name = "PastePreviousHotkeyTextBox"
        '
        'PastePreviousHotkeyCheckBox
        '
        resources.ApplyResources(Me.PastePreviousHotkeyCheckBox, "PastePreviousHotkeyCheckBox")
        Me.PastePreviousHotkeyCheckBox.Checked = True
        Me.PastePreviousHotkeyCheckBox.CheckState = System.Windows.Forms.CheckState.Checked
        HotkeysTableLayoutPanel.SetColumnSpan(Me.PastePreviousHotkeyCheckBox, 2)
        Me.PastePreviousHotkeyCheckBox.Name = "PastePreviousHotkeyCheckBox"
        Me.PastePreviousHotkeyCheckBox.UseVisualStyleBackColor = True
        '
        'PasteNextHotkeyTextBox
        '
        Me.PasteNextHotkeyTextBox.AcceptsBackspace = False
        Me.PasteNextHotkeyTextBox.AllowStandaloneModifiers = True
        resources.ApplyResources(Me.PasteNextHotkeyTextBox, "PasteNextHotkeyTextBox")
        Me.PasteNextHotkeyTextBox.ForeColor = System.Drawing.Color.Gray
        Me.PasteNextHotkeyTextBox.Name = "PasteNextHotkeyTextBox"
        '
        'PasteNextHotkeyCheckBox
        '
        resources.ApplyResources(Me.PasteNextHotkeyCheckBox, "PasteNextHotkeyCheckBox")
        Me.PasteNextHotkeyCheckBox.Checked = True
        Me.PasteNextHotkeyCheckBox.CheckState = System.Windows.Forms.CheckState.Checked
        HotkeysTableLayoutPanel.SetColumnSpan(Me.PasteNextHotkeyCheckBox, 2)
        Me.PasteNextHotkeyCheckBox.Name = "PasteNextHotkeyCheckBox"
        Me.PasteNextHotkeyCheckBox.UseVisualStyleBackColor = True
        '
        'GlobalMenuShortcutTextBox
        '
        Me.GlobalMenuShortcutTextBox.AcceptsBackspace = False
        Me.GlobalMenuShortcutTextBox.AllowStandaloneModifiers = True
        resources.ApplyResources(Me.GlobalMenuShortcutTextBox, "GlobalMenuShortcutTextBox")
        Me.GlobalMenuShortcutTextBox.ForeColor = System.Drawing.Color.Gray
        Me.GlobalMenuShortcutTextBox.Name = "GlobalMenuShortcutTextBox"
        '
        'GlobalMenuCheckBox
        '
        resources.ApplyResources(Me.GlobalMenuCheckBox, "GlobalMenuCheckBox")
        Me.GlobalMenuCheckBox.Checked = True
        Me.GlobalMenuCheckBox.CheckState = System.Windows.Forms.CheckState.Checked
        HotkeysTableLayoutPanel.SetColumnSpan(Me.GlobalMenuCheckBox, 2)
        Me.GlobalMenuCheckBox.Name = "GlobalMenuCheckBox"
        Me.GlobalMenuCheckBox.UseVisualStyleBackColor = True
        '
        'ShowHideHotkeyCheckBox
        '
        resources.ApplyResources(Me.ShowHideHotkeyCheckBox, "ShowHideHotkeyCheckBox")
        Me.ShowHideHotkeyCheckBox.Checked = True
        Me.ShowHideHotkeyCheckBox.CheckState = System.Windows.Forms.CheckState.Checked
        HotkeysTableLayoutPanel.SetColumnSpan(Me.ShowHideHotkeyCheckBox, 2)
        Me.ShowHideHotkeyCheckBox.Name = "ShowHideHotkeyCheckBox"
        Me.ShowHideHotkeyCheckBox.UseVisualStyleBackColor = True
        '
        'ShowHideShortcutTextBox
        '
        Me.ShowHideShortcutTextBox.AcceptsBackspace = False
        Me.ShowHideShortcutTextBox.AllowStandaloneModifiers = True
        resources.ApplyResources(Me.ShowHideShortcutTextBox, "ShowHideShortcutTextBox")
        Me.ShowHideShortcutTextBox.ForeColor = System.Drawing.Color.Gray
        Me.ShowHideShortcutTextBox.Name = "ShowHideShortcutTextBox"
        '
        'PasteMenuCheckBox
        '
        resources.ApplyResources(Me.PasteMenuCheckBox, "PasteMenuCheckBox")
        Me.PasteMenuCheckBox.Checked = True
        Me.PasteMenuCheckBox.CheckState = System.Windows.Forms.CheckState.Checked
        HotkeysTableLayoutPanel.SetColumnSpan(Me.PasteMenuCheckBox, 2)
        Me.PasteMenuCheckBox.Name = "PasteMenuCheckBox"
        Me.PasteMenuCheckBox.UseVisualStyleBackColor = True
        '
        'PasteMenuShortcutTextBox
        '
        Me.PasteMenuShortcutTextBox.AcceptsBackspace = False
        Me.PasteMenuShortcutTextBox.AllowStandaloneModifiers = True
        resources.ApplyResources(Me.PasteMenuShortcutTextBox, "PasteMenuShortcutTextBox")
        Me.PasteMenuShortcutTextBox.ForeColor = System.Drawing.Color.Gray
        Me.PasteMenuShortcutTextBox.Name = "PasteMenuShortcutTextBox"
        '
        'HotkeysNoteLabel
        '
        resources.ApplyResources(HotkeysNoteLabel, StringTable.LookupString(28277))
        HotkeysNoteLabel.Name = StringTable.LookupString(28277)
        '
        'ProjectOpenFileDialog
        '
        Me.ProjectOpenFileDialog.DefaultExt = StringTable.LookupString(31854)
        resources.ApplyResources(Me.ProjectOpenFileDialog, "ProjectOpenFileDialog")
        Me.ProjectOpenFileDialog.ShowReadOnly = True
        Me.ProjectOpenFileDialog.SupportMultiDottedExtensions = True
        '
        'ScrollPanel
        '
        resources.ApplyResources(Me.ScrollPanel, "ScrollPanel")
        Me.ScrollPanel.Controls.Add(Me.GeneralPanel)
        Me.ScrollPanel.Controls.Add(Me.PastingPanel)
        Me.ScrollPanel.Controls.Add(Me.DisplayPanel)
        Me.ScrollPanel.Controls.Add(Me.HotkeysPanel)
        Me.ScrollPanel.Controls.Add(Me.ProjectsPanel)
        Me.ScrollPanel.Name = "ScrollPanel"
        '
        'MyShortcutConflictDetector
        '
        Me.MyShortcutConflictDetector.BlinkRate = 0
        Me.MyShortcutConflictDetector.BlinkStyle = System.Windows.Forms.ErrorBlinkStyle.NeverBlink
        Me.MyShortcutConflictDetector.ContainerControl = Me
        '
        'OptionsForm
        '
        Me.AcceptButton = Me.OkButton
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.StornoButton
        Me.Controls.Add(MainTableLayoutPanel)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "OptionsForm"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        MainTableLayoutPanel.ResumeLayout(False)
        MainTableLayoutPanel.PerformLayout()
        ButtonPanel.ResumeLayout(False)
        ButtonPanel.PerformLayout()
        ButtonsFlowLayoutPanel.ResumeLayout(False)
        ButtonsFlowLayoutPanel.PerformLayout()
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        Panel4.ResumeLayout(False)
        Me.PastingPanel.ResumeLayout(False)
        PastingTable.ResumeLayout(False)
        PastingTable.PerformLayout()
        GroupBox2.ResumeLayout(False)
        GroupBox2.PerformLayout()
        FlowLayoutPanel1.ResumeLayout(False)
        FlowLayoutPanel1.PerformLayout()
        GroupBox4.ResumeLayout(False)
        GroupBox4.PerformLayout()
        FlowLayoutPanel2.ResumeLayout(False)
        FlowLayoutPanel2.PerformLayout()
        Me.GeneralPanel.ResumeLayout(False)
        TableLayoutPanel10.ResumeLayout(False)
        TableLayoutPanel10.PerformLayout()
        GroupBox7.ResumeLayout(False)
        GroupBox7.PerformLayout()
        FlowLayoutPanel8.ResumeLayout(False)
        FlowLayoutPanel8.PerformLayout()
        GroupBox5.ResumeLayout(False)
        GroupBox5.PerformLayout()
        FlowLayoutPanel7.ResumeLayout(False)
        FlowLayoutPanel7.PerformLayout()
        Me.ProjectsPanel.ResumeLayout(False)
        Me.ProjectsPanel.PerformLayout()
        TableLayoutPanel14.ResumeLayout(False)
        TableLayoutPanel14.PerformLayout()
        ProjectsGroupBox.ResumeLayout(False)
        ProjectsGroupBox.PerformLayout()
        Me.ProjectsTableLayoutPanel.ResumeLayout(False)
        Me.ProjectsTableLayoutPanel.PerformLayout()
        Me.DisplayPanel.ResumeLayout(False)
        Me.DisplayPanel.PerformLayout()
        TableLayoutPanel16.ResumeLayout(False)
        TableLayoutPanel16.PerformLayout()
        GroupBox6.ResumeLayout(False)
        GroupBox6.PerformLayout()
        TableLayoutPanel18.ResumeLayout(False)
        TableLayoutPanel18.PerformLayout()
        ButtonStyleGroupBox.ResumeLayout(False)
        ButtonStyleGroupBox.PerformLayout()
        ButtonStyleFlowLayoutPanel.ResumeLayout(False)
        ButtonStyleFlowLayoutPanel.PerformLayout()
        GridSizeGroupBox.ResumeLayout(False)
        GridSizeGroupBox.PerformLayout()
        GridSizeFlowLayoutPanel.ResumeLayout(False)
        GridSizeFlowLayoutPanel.PerformLayout()
        CType(Me.RowsNumericUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ColumnsNumericUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        DockingGroupBox.ResumeLayout(False)
        DockingGroupBox.PerformLayout()
        DockingTableLayoutPanel.ResumeLayout(False)
        DockingTableLayoutPanel.PerformLayout()
        Me.DockStyleGroupBox.ResumeLayout(False)
        Me.DockStyleGroupBox.PerformLayout()
        FlowLayoutPanel4.ResumeLayout(False)
        FlowLayoutPanel4.PerformLayout()
        ToolbarGroupBox.ResumeLayout(False)
        ToolbarGroupBox.PerformLayout()
        Me.TableLayoutPanel9.ResumeLayout(False)
        Me.TableLayoutPanel9.PerformLayout()
        Me.HotkeysPanel.ResumeLayout(False)
        TableLayoutPanel17.ResumeLayout(False)
        TableLayoutPanel17.PerformLayout()
        HotkeysGroupBox.ResumeLayout(False)
        HotkeysGroupBox.PerformLayout()
        HotkeysTableLayoutPanel.ResumeLayout(False)
        HotkeysTableLayoutPanel.PerformLayout()
        Me.ScrollPanel.ResumeLayout(False)
        CType(Me.MyShortcutConflictDetector, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents StornoButton As System.Windows.Forms.Button
    Friend WithEvents OkButton As System.Windows.Forms.Button
    Friend WithEvents HotkeysPanel As System.Windows.Forms.Panel
    Friend WithEvents ShowHideHotkeyCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents ShowHideShortcutTextBox As Tellenia.Forms.Controls.ShortcutTextBox
    Friend WithEvents GlobalMenuShortcutTextBox As Tellenia.Forms.Controls.ShortcutTextBox
    Friend WithEvents GeneralPanel As System.Windows.Forms.Panel
    Friend WithEvents StartOnStartupCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents StartOnStartupMinimizedCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents ToTrayWhenClosedCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents ToTrayWhenMinimizedCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents ToTrayWhenEscCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents GlobalMenuCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents PasteMenuCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents PasteMenuShortcutTextBox As Tellenia.Forms.Controls.ShortcutTextBox
    Friend WithEvents PastingPanel As System.Windows.Forms.Panel
    Friend WithEvents AutopasteCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents ControlPasteRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents ShiftPasteRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents ShowAfterPasteRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents HideAfterPasteRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents MinimzeAfterPasteRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents NoopAfterPasteRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents TypePasteRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents DisplayNumbersCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents EnableDockingCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents DockLeftRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents DockRightRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents DockTopRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents DockBottomRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents ImageAndTextButtonsRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents ImageButtonsRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents TextButtonsRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents RowsNumericUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents ColumnsNumericUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents AutosaveChangesCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents DockStyleGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents MakeTopmostCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents ToolStrip As CustomToolStrip
    Private WithEvents GeneralToolStripButton As System.Windows.Forms.ToolStripButton
    Private WithEvents DisplayToolStripButton As System.Windows.Forms.ToolStripButton
    Private WithEvents HotkeyToolStripButton As System.Windows.Forms.ToolStripButton
    Private WithEvents PasteToolStripButton As System.Windows.Forms.ToolStripButton
    Private WithEvents ProjectsToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ProjectsPanel As System.Windows.Forms.Panel
    Private WithEvents DisplayPanel As System.Windows.Forms.Panel
    Private WithEvents ProjectsTableLayoutPanel As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents ProjectOpenFileDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents PasteNextHotkeyTextBox As Tellenia.Forms.Controls.ShortcutTextBox
    Friend WithEvents PasteNextHotkeyCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents PastePreviousHotkeyTextBox As Tellenia.Forms.Controls.ShortcutTextBox
    Friend WithEvents PastePreviousHotkeyCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents TableLayoutPanel9 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ShowToolbarCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents MyShortcutConflictDetector As FastPaste.Model.ShortcutConflictDetector
    Private WithEvents KeepCaseCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents AutoButtonsRadioButton As System.Windows.Forms.RadioButton
    Private WithEvents AutopasteForHotkeysCheckBox As System.Windows.Forms.CheckBox
    Private WithEvents ScrollPanel As System.Windows.Forms.Panel
End Class
End Namespace
