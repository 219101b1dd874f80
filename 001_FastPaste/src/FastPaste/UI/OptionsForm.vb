' Runs the settings dialog, where each setting is edited live through bound controls and saved or
' thrown away only when the form closes. The constructor builds the ten project rows and the tab
' map, binds every control to its setting and then opens the requested or last used tab. Tab
' clicks, shortcut edits, grid size changes and project browse clicks each write straight into the
' shared settings object. On closing, a DialogResult of OK saves those settings, and any other
' result reloads them and keeps only the last opened tab.
Imports FastPaste.Options

Namespace FastPaste.UI
''' <summary>
''' The main "Options" form of FastPaste
''' </summary>
Partial Public Class OptionsForm
    Inherits System.Windows.Forms.Form

#Region "Properties"
    ''' <summary>
    ''' Every allowed row or column count divides 30, and SetFactor walks this list in ascending
    ''' order, so the order matters.
    ''' </summary>
    Private ReadOnly MyNumbersOfColumnsRows As IList(Of Integer) = New List(Of Integer) From {1, 2, 3, 5, 6, 10, 15, 30}
    ''' <summary>
    ''' Maps each tab button to the panel it shows. It stays Nothing until CreateTabsDic runs, so
    ''' SwitchTabs must not run before that.
    ''' </summary>
    Private MyTabPages As Dictionary(Of ToolStripButton, Control) = Nothing
    ''' <summary>
    ''' Maps each shortcut text box to a string used twice: as the setting key in BindSettings and
    ''' as the context that ContextGetter hands to the conflict detector.
    ''' </summary>
    Private ReadOnly MyShortcutControls As IDictionary(Of Control, String) = Nothing

    ''' <summary>
    ''' Can be passed as preselectedTab, because the constructor finds the tab by the Name of its
    ''' ToolStrip item.
    ''' </summary>
    Friend Const _projectsToolStripButtonName As String = "ProjectsToolStripButton"
#End Region

#Region "Form"
    ''' <summary>
    ''' Creates a new options form
    ''' </summary>
    ''' <param name="preselectedTab">The tab to activate from the start. If null
    ''' (default) it will take the last opened tab.</param>
    Public Sub New(Optional ByVal preselectedTab As String = Nothing)

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        ' Filled before the ContextGetter lambda and BindSettings, both of which read this
        ' dictionary.
        MyShortcutControls = New Dictionary(Of Control, String) From {
            {ShowHideShortcutTextBox, StringTable.LookupString(28867)},
            {GlobalMenuShortcutTextBox, StringTable.LookupString(28906)},
            {PasteMenuShortcutTextBox, StringTable.LookupString(28915)},
            {PasteNextHotkeyTextBox, StringTable.LookupString(28827)},
            {PastePreviousHotkeyTextBox, StringTable.LookupString(28835)}
        }
        ' Abort is the default result, so closing the form by any path that leaves it unchanged
        ' takes the discard branch in FormClosing.
        Me.DialogResult = Windows.Forms.DialogResult.Abort
        MyShortcutConflictDetector.AddControl(ShowHideShortcutTextBox)
        MyShortcutConflictDetector.AddControl(GlobalMenuShortcutTextBox)
        MyShortcutConflictDetector.AddControl(PasteMenuShortcutTextBox)
        MyShortcutConflictDetector.AddControl(PasteNextHotkeyTextBox)
        MyShortcutConflictDetector.AddControl(PastePreviousHotkeyTextBox)
        MyShortcutConflictDetector.ShortcutGetter = Function(s) DirectCast(s, Tellenia.Forms.Controls.ShortcutTextBox).Shortcut
        MyShortcutConflictDetector.ContextGetter = Function(s)
                                                       ' Runs whenever the detector asks for a control's
                                                       ' context, so the icon padding is set again on each
                                                       ' call before the context string is returned.
                                                       MyShortcutConflictDetector.SetIconPadding(s, -19)
                                                       Return MyShortcutControls(s)
                                                   End Function
        ' The order matters here: the tab map has to exist before SwitchTabs, and the bindings
        ' have to load EnableDockingCheckBox before SyncDockingControls reads it.
        CreateProjectRows()
        CreateTabsDic()
        BindSettings()
        SyncDockingControls()

        If String.IsNullOrEmpty(preselectedTab) Then
            preselectedTab = SettingsModule.Settings.OptionsForm_LastOpenedTab
        End If
        ' The Items lookup by name gives Nothing for an unknown name, such as a stale saved value,
        ' and then General is used instead.
        Dim tsb As ToolStripItem = ToolStrip.Items(preselectedTab)
        If tsb IsNot Nothing Then
            SwitchTabs(tsb)
        Else
            SwitchTabs(GeneralToolStripButton)
        End If

    End Sub

    ''' <summary>
    ''' Creates a ToolStripButton -> Control dictionary required by SwitchTabs(..)
    ''' </summary>
    Private Sub CreateTabsDic()
        MyTabPages = New Dictionary(Of ToolStripButton, Control) From {
                                                {GeneralToolStripButton, GeneralPanel},
                                                {DisplayToolStripButton, DisplayPanel},
                                                {HotkeyToolStripButton, HotkeysPanel},
                                                {PasteToolStripButton, PastingPanel},
                                                {ProjectsToolStripButton, ProjectsPanel}
                                            }
    End Sub

    ''' <summary>
    ''' Creates all the rows of the Projects panel
    ''' </summary>
    Private Sub CreateProjectRows()
        With ProjectsTableLayoutPanel
            ' Layout is suspended while the 30 controls are added, then done in one pass at
            ' ResumeLayout.
            .SuspendLayout()
            ' The slots are numbered 1 to 10, and slot i goes into table row i.
            For i = 1 To 10
                Dim rowLabel As New Label
                rowLabel.AutoSize = True
                rowLabel.Text = ShortcutKeys.GetKeyInfo(i).ToString
                rowLabel.Anchor = AnchorStyles.None

                Dim pathBox As New TextBox
                pathBox.ReadOnly = True
                pathBox.Anchor = AnchorStyles.Left Or AnchorStyles.Right
                pathBox.Text = ShortcutKeys.GetSettingValue(i)
                ' Putting the caret at the end scrolls a long path so its file name stays in view.
                pathBox.SelectionStart = pathBox.Text.Length
                pathBox.ScrollToCaret()

                Dim browseButton As New Button
                ' The button starts in one of two states, chosen by whether the slot already holds
                ' a path. OpenButtonClick later flips it with the same two strings.
                browseButton.Text = If(String.IsNullOrEmpty(pathBox.Text), StringTable.LookupString(1227), StringTable.LookupString(2869))
                ' Each button keeps its own slot number, not the loop variable.
                Dim index As Integer = i
                AddHandler browseButton.Click, Sub(sender, e) Me.OpenButtonClick(sender, e, pathBox, index)

                ' One auto-sized row style is added for each slot, so each row takes the height of
                ' its own controls.
                .RowStyles.Add(New RowStyle(SizeType.AutoSize))
                .SetRow(rowLabel, i)
                .SetColumn(rowLabel, 0)
                .Controls.Add(rowLabel)

                .SetRow(pathBox, i)
                .SetColumn(pathBox, 1)
                .Controls.Add(pathBox)

                .SetRow(browseButton, i)
                .SetColumn(browseButton, 2)
                .Controls.Add(browseButton)
            Next
            .ResumeLayout()
        End With
    End Sub

    Private Sub BindSettings()

        ' The Bind overloads used here cover a check box, a dictionary of enum values to radio
        ' buttons where the checked button picks the value, and a control with a named property.
        With SettingsBinder.Default

            'general
            .Bind(StringTable.LookupString(28701), StartOnStartupCheckBox)
            .Bind(StringTable.LookupString(1218), StartOnStartupMinimizedCheckBox)
            .Bind(StringTable.LookupString(1261), ToTrayWhenClosedCheckBox)
            .Bind(StringTable.LookupString(1268), ToTrayWhenMinimizedCheckBox)
            .Bind(StringTable.LookupString(1182), ToTrayWhenEscCheckBox)
            .Bind(StringTable.LookupString(1184), AutosaveChangesCheckBox)

            'autopaste
            .Bind(StringTable.LookupString(29035), AutopasteCheckBox)
            .Bind(StringTable.LookupString(29043), AutopasteForHotkeysCheckBox)
            .Bind(StringTable.LookupString(1097), New Dictionary(Of PasteMethods, RadioButton) From {
                      {PasteMethods.Control_V, ControlPasteRadioButton},
                      {PasteMethods.Shift_Insert, ShiftPasteRadioButton},
                      {PasteMethods.Type_Keys, TypePasteRadioButton}})
            .Bind(StringTable.LookupString(28994), New Dictionary(Of AfterPasteActions, RadioButton) From {
                      {AfterPasteActions.Hide, HideAfterPasteRadioButton},
                      {AfterPasteActions.Minimize, MinimzeAfterPasteRadioButton},
                      {AfterPasteActions.Show, ShowAfterPasteRadioButton},
                      {AfterPasteActions.Noop, NoopAfterPasteRadioButton}})
            .Bind(StringTable.LookupString(1117), KeepCaseCheckBox)

            'Hotkeys
            .Bind(StringTable.LookupString(1138), ShowHideHotkeyCheckBox)
            .Bind(StringTable.LookupString(1040), GlobalMenuCheckBox)
            .Bind(StringTable.LookupString(1072), PasteMenuCheckBox)
            .Bind(StringTable.LookupString(1503), PasteNextHotkeyCheckBox)
            .Bind(StringTable.LookupString(1534), PastePreviousHotkeyCheckBox)
            ' The shortcut boxes are bound through their Shortcut property, using the same strings
            ' that serve as conflict contexts.
            For Each pair As KeyValuePair(Of Control, String) In MyShortcutControls
                .Bind(pair.Value, pair.Key, "Shortcut")
            Next

            'display
            .Bind(StringTable.LookupString(29059), ShowToolbarCheckBox)
            .Bind(StringTable.LookupString(29183), MakeTopmostCheckBox)
            .Bind(StringTable.LookupString(29098), EnableDockingCheckBox)
            .Bind(StringTable.LookupString(29104), New Dictionary(Of Tellenia.Interop.DockStyle, RadioButton) From {
                      {Tellenia.Interop.DockStyle.Left, DockLeftRadioButton},
                      {Tellenia.Interop.DockStyle.Right, DockRightRadioButton},
                      {Tellenia.Interop.DockStyle.Top, DockTopRadioButton},
                      {Tellenia.Interop.DockStyle.Bottom, DockBottomRadioButton}})
            .Bind(StringTable.LookupString(28725), DisplayNumbersCheckBox)
            .Bind(StringTable.LookupString(29138), New Dictionary(Of ButtonStyle, RadioButton) From {
                      {ButtonStyle.ImageAndText, ImageAndTextButtonsRadioButton},
                      {ButtonStyle.Image, ImageButtonsRadioButton},
                      {ButtonStyle.Text, TextButtonsRadioButton},
                      {ButtonStyle.Auto, AutoButtonsRadioButton}})
            ' These bound values go through SetFactor whenever they change, so the pair is snapped
            ' to the allowed grid sizes.
            .Bind(StringTable.LookupString(28719), RowsNumericUpDown, "Value")
            .Bind(StringTable.LookupString(28949), ColumnsNumericUpDown, "Value")

        End With

    End Sub

    ''' <summary>
    ''' Switch the tabs to the one referenced by the tab button
    ''' </summary>
    ''' <param name="sender">One of the "General, Display, Hotkeys,
    ''' Paste, Projects" ToolStripButtons</param>
    Public Sub SwitchTabs(ByVal sender As ToolStripItem)
        ' Exactly one panel is left visible and checked, the one whose button is sender. If sender
        ' is not in the map, every panel is hidden.
        For Each kvp As KeyValuePair(Of ToolStripButton, Control) In MyTabPages
            If kvp.Key IsNot sender Then
                kvp.Value.Visible = False
                kvp.Key.Checked = False
            Else
                kvp.Value.Visible = True
                kvp.Key.Checked = True
                ' This is only stored in memory here. Cancel keeps it across the reload, so the
                ' tab is remembered even when the changes are discarded.
                SettingsModule.Settings.OptionsForm_LastOpenedTab = kvp.Key.Name
            End If
        Next
    End Sub

    Private Sub OpenButtonClick(ByVal sender As Object, ByVal e As EventArgs, ByVal pathBox As TextBox, ByVal i As Integer)
        Dim key As String = ShortcutKeys.BuildSettingKey(i)
        Dim clickedButton As Button = DirectCast(sender, Button)
        ' The button toggles the slot: an empty slot opens the file dialog, and a filled slot is
        ' cleared without asking.
        If SettingsModule.Settings(key) Is Nothing OrElse String.IsNullOrEmpty(SettingsModule.Settings(key).ToString) Then
            If ProjectOpenFileDialog.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                pathBox.Text = ProjectOpenFileDialog.FileName
                SettingsModule.Settings(key) = ProjectOpenFileDialog.FileName
                pathBox.SelectionStart = pathBox.Text.Length
                pathBox.ScrollToCaret()
            End If
        Else
            SettingsModule.Settings(key) = Nothing
            pathBox.Text = Nothing
        End If

        ' The label is read again from the stored setting, not from the branch that ran, so a
        ' cancelled dialog keeps the empty-slot label.
        If SettingsModule.Settings(key) Is Nothing OrElse String.IsNullOrEmpty(SettingsModule.Settings(key).ToString) Then
            clickedButton.Text = StringTable.LookupString(1227)
        Else
            clickedButton.Text = StringTable.LookupString(2869)
        End If
    End Sub

    Private Sub SwitchTabsOnClick(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles HotkeyToolStripButton.Click, DisplayToolStripButton.Click, GeneralToolStripButton.Click,
        PasteToolStripButton.Click, ProjectsToolStripButton.Click
        SwitchTabs(DirectCast(sender, ToolStripButton))
    End Sub

    Private Sub OkButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OkButton.Click
        Me.Close()
    End Sub

    Private Sub StornoButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StornoButton.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Snaps the changed grid dimension to an allowed value and adjusts the other one
    ''' </summary>
    Private Sub SetFactor(sender As Object, e As System.EventArgs) Handles RowsNumericUpDown.ValueChanged, ColumnsNumericUpDown.ValueChanged
        ' The control that changed is snapped to an allowed value, and the other one is recomputed
        ' from its Maximum.
        Dim toChange As NumericUpDown = If(sender Is RowsNumericUpDown, RowsNumericUpDown, ColumnsNumericUpDown)
        Dim other As NumericUpDown = If(sender Is RowsNumericUpDown, ColumnsNumericUpDown, RowsNumericUpDown)
        Dim rowsTimesColumns As Decimal = RowsNumericUpDown.Value * ColumnsNumericUpDown.Value
        Dim oldFactor As Decimal = toChange.Value
        Dim maxFactor As Decimal = toChange.Maximum
        Dim newFactor As Decimal = oldFactor
        For Each v In MyNumbersOfColumnsRows
            ' If rows times columns is over this control's Maximum, the smallest allowed value at
            ' or above the old one is taken. Otherwise the largest allowed value at or below it is
            ' taken. Example with Maximum 30: rows 7 and columns 5 give 35, so rows snaps up to
            ' 10. Rows 4 and columns 5 give 20, so rows snaps down to 3.
            If rowsTimesColumns > maxFactor Then
                If v >= oldFactor Then
                    newFactor = v
                    Exit For
                End If
            Else
                If v > oldFactor Then
                    Exit For
                End If
                newFactor = v
            End If
        Next
        ' If no list value qualifies, newFactor keeps the old value. Setting Value here can raise
        ' ValueChanged again on both controls.
        toChange.Value = newFactor
        ' For example, if other.Maximum is 30 and newFactor is 3, the other control gets 10, so
        ' the product returns to that Maximum.
        other.Value = Decimal.Divide(other.Maximum, newFactor)
    End Sub

    ''' <summary>
    ''' Syncs the child controls in DockStyleGroupBox to EnableDockingCheckBox
    ''' upon change
    ''' </summary>
    Private Sub CheckDocking(sender As Object, e As System.EventArgs) Handles EnableDockingCheckBox.CheckedChanged
        SyncDockingControls()
    End Sub

    ''' <summary>
    ''' Enables or disables the docking style controls according to EnableDockingCheckBox
    ''' </summary>
    Private Sub SyncDockingControls()
        ' The group and each child are all enabled from the same check box state.
        DockStyleGroupBox.Enabled = EnableDockingCheckBox.Checked
        For Each child As Control In DockStyleGroupBox.Controls
            child.Enabled = EnableDockingCheckBox.Checked
        Next
    End Sub

    ''' <summary>
    ''' Validate the selected shortcut
    ''' </summary>
    Private Sub ValidateShortcut(sender As Object, e As EventArgs) _
        Handles _
        ShowHideShortcutTextBox.ShortcutChanged, _
        GlobalMenuShortcutTextBox.ShortcutChanged, _
        PasteMenuShortcutTextBox.ShortcutChanged, _
        PasteNextHotkeyTextBox.ShortcutChanged, _
        PastePreviousHotkeyTextBox.ShortcutChanged
        ' Called each time one of the five shortcuts changes. The detector gets the box itself and
        ' reads its value and context through the getters set up in the constructor.
        MyShortcutConflictDetector.Validate(DirectCast(sender, Control))

    End Sub

    ''' <summary>
    ''' Saves the settings
    ''' </summary>
    Private Sub SaveSettings()
        SettingsModule.Settings.Save()
    End Sub

    ''' <summary>
    ''' Discards changes made
    ''' </summary>
    Private Sub Cancel()
        ' Reload throws away every unsaved change, including the tab that SwitchTabs recorded, so
        ' that tab is saved first and put back before saving.
        Dim lastOpenedTab = SettingsModule.Settings.OptionsForm_LastOpenedTab
        SettingsModule.Settings.Reload()
        SettingsModule.Settings.OptionsForm_LastOpenedTab = lastOpenedTab
        SaveSettings()
    End Sub

    ''' <summary>
    ''' Handles the Closing event
    ''' </summary>
    Private Sub OptionsForm_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) _
        Handles MyBase.FormClosing
        ' The wait cursor covers the save or reload. It is not reset, because the form is closing.
        Me.Cursor = Cursors.WaitCursor
        ' Only an OK result keeps the edits made through the bindings. Every other result,
        ' including the default Abort, reloads the stored settings.
        If DialogResult = Windows.Forms.DialogResult.OK Then
            SaveSettings()
        Else
            SuspendLayout()
            Cancel()
        End If
    End Sub

#End Region

#Region "Helper Methods"

    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, _
            keyData As System.Windows.Forms.Keys) As Boolean

        Select Case keyData
            Case Keys.Escape
                ' Escape clicks the form's CancelButton and reports the key as handled. Every
                ' other key returns False.
                Me.CancelButton.PerformClick()
                Return True
        End Select

        Return False
    End Function

#End Region


End Class
End Namespace
