' Hosts the dialog for editing one ClipItem. It is shown modally and closed through OK, Storno or
' Escape. Assigning Item creates a separate working item that the dialog edits. Setting that
' item's type picks and swaps the editor control, and editor, name and shortcut edits mark the
' form as changed. On closing, FormClosing checks validity and shortcut conflicts, then Flush
' writes the working item's type and content, the name and the shortcut back to Item, but only
' when DialogResult is OK.
Imports FastPaste.UI.Controls
Imports FastPaste.Model
Imports FastPaste.Events

Namespace FastPaste.UI
Public Class ClipDetailForm
    Inherits AbstractForm

    ''' <summary>
    ''' Setting Item is what loads the dialog, so it must happen before the form is shown; later
    ''' edits never touch _item until Flush.
    ''' </summary>
    Property Item() As Model.ClipItem
        Get
            Return _item
        End Get
        Set(ByVal value As Model.ClipItem)
            _item = value
            ' Edits go to this separate item, so Storno, Escape-discard or Abort leave Item as it
            ' was.
            _changingItem = New Model.ClipItem(value)
            SetControlsFromItem(value)
        End Set
    End Property
    Private WithEvents _item As Model.ClipItem = Nothing
    Private WithEvents _changingItem As Model.ClipItem = Nothing
    Private WithEvents Editor As IEditor = Nothing
    Private _hasChanges As Boolean = False

    ''' <summary>
    ''' Assignments made while Loading is true are dropped, so filling the controls during loading
    ''' does not count as a user change.
    ''' </summary>
    Private Property HasChanges As Boolean
        Get
            Return _hasChanges
        End Get
        Set(ByVal value As Boolean)
            If Not Loading Then
                _hasChanges = value
            End If
        End Set
    End Property

    Private Sub SetControlsFromItem(ByVal ci As Model.ClipItem)
        ' Assigning Type to _changingItem can raise TypeChanged, and its handler below replaces
        ' Editor; Editor.Content is then set on whichever editor is current.
        With _changingItem
            .Type = ci.Type
            Editor.Content = ci.Content
            NameTextBox.Text = ci.Name
            ' Passing False asks GetShortcut for the item's own shortcut; the default shortcut
            ' appears only in the placeholder text, and only when GetDefaultShortcut returns one.
            ShortcutTextBox.Shortcut = Model.ClipItemShortcuts.GetShortcut(ci, False)
            Dim kiDefault As Tellenia.Utils.KeyInfo = Model.ClipItemShortcuts.GetDefaultShortcut(ci)
            If Not (kiDefault Is Nothing) Then
                ShortcutTextBox.Placeholder = "Click here and then press shortcut key combo (Default: " & kiDefault.ToString & ")"
            End If
        End With
    End Sub

    Public Sub New()
        ' Designer initialization
        InitializeComponent()
        ' Abort stays the result when the window is closed without OK or Storno, for example from
        ' the title bar, so Flush writes nothing back.
        Me.DialogResult = System.Windows.Forms.DialogResult.Abort
        ' The conflict detector asks this form, through these two delegates, for the item being
        ' edited and for the shortcut to check.
        MyShortcutConflictDetector.ContextGetter = AddressOf ShortcutConflictDetector_ContextGetter
        MyShortcutConflictDetector.ShortcutGetter = AddressOf ShortcutConflictDetector_ShortcutGetter
    End Sub

    ''' <summary>
    ''' Called from FormClosing on every close that passes its checks; the write-back runs only for
    ''' OK, and each OK close also updates the trial usage.
    ''' </summary>
    Public Sub Flush()
        If DialogResult = Windows.Forms.DialogResult.OK Then
            ' Nastaveni dle vstupu
            LicenseManager.UpdateTrialUsage()
            Me.Item.Type = Me._changingItem.Type
            Me.Item.Content = _changingItem.Content
            Me.Item.Name = Me.NameTextBox.Text
            ' The shortcut is stored by the item's Sequence, not on the item itself.
            Model.ClipItemShortcuts.SetShortcut(Me.Item.Sequence, ShortcutTextBox.Shortcut)
        End If
        ' This prompt runs on any close where Item's type is Script and the Scripts feature is
        ' off, whatever the DialogResult was.
        If (Me.Item.Type = ClipItem.TypeEnum.Script) AndAlso Not modFeatureManager.FeatureManager.GetFeatureEnabled(eFeature.Scripts) Then ' je zakazane pouzivat skripty
            If LicenseManager.CurrentCustomer.Registered Then
                If MsgBox("If you downgrade to Free Version, you'll not be allowed to work with template exceptions in clipboard items. Do want to upgrade to higher edition?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, modFeatureManager.FeatureManager.GetApplicationName(False, False)) = MsgBoxResult.Yes Then
                    modFeatureManager.FeatureManager.LaunchUpgradeToHigherEditionURL()
                End If
            Else
                If MsgBox("Scripts are not available in this edition. Do you want to buy a license?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, modFeatureManager.FeatureManager.GetApplicationName(False, False)) = MsgBoxResult.Yes Then
                    modFeatureManager.FeatureManager.LaunchBuyURL(True)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Any type other than Text, RtfText or Image gets a ScriptEditor. The matching toolbar button
    ''' is checked here, so the buttons follow the type even when Type is set in code.
    ''' </summary>
    Private Sub _changingItem_TypeChanged(ByVal sender As Object, ByVal ea As FastPaste.Events.PropertyChangedEventArgs(Of ClipItem.TypeEnum)) Handles _changingItem.TypeChanged
        With CType(sender, Model.ClipItem)
            Dim newEditor As IEditor
            Select Case .Type
                Case ClipItem.TypeEnum.Text
                    newEditor = New TextEditor
                    TextTypeToolStripButton.Checked = True
                Case ClipItem.TypeEnum.RtfText
                    newEditor = New RichTextEditor
                    RtfTypeToolStripButton.Checked = True
                Case ClipItem.TypeEnum.Image
                    newEditor = New ImageEditor
                    ImageTypeToolStripButton.Checked = True
                Case Else
                    newEditor = New ScriptEditor
                    ScriptTypeToolStripButton.Checked = True
            End Select
            ' The old editor's toolstrip lives on the form, not in EditorPanel, so it is removed
            ' and disposed separately from the editor itself.
            If Not (Me.Editor Is Nothing) Then
                EditorPanel.Controls.Clear()
                Me.Controls.Remove(Me.Editor.EditorToolStrip)
                Me.Editor.EditorToolStrip.Dispose()
                CType(Me.Editor, IDisposable).Dispose()
            End If
            EditorPanel.Controls.Add(newEditor)
            Dim uc As System.Windows.Forms.UserControl = TryCast(newEditor, System.Windows.Forms.UserControl)
            If Not (uc Is Nothing) Then uc.Dock = System.Windows.Forms.DockStyle.Fill
            Me.Editor = newEditor
            ' The new editor reads Content after TryChangeType has already converted or cleared
            ' it, because TryChangeType sets Content before Type.
            Me.Editor.Content = .Content
            Me.Editor.Focus()
        End With
    End Sub

    ''' <summary>
    ''' Returns False only when the user refuses a confirmation, and then the item is left
    ''' unchanged. Text, Script and RTF convert into each other, while any change involving Image
    ''' drops the content after confirmation. An empty item always switches without a prompt.
    ''' </summary>
    Private Function TryChangeType(ByVal c As Model.ClipItem, ByVal newType As Model.ClipItem.TypeEnum) As Boolean
        ' Je mozne vsechno, pokud je obsah prazdny
        ' Pokud jsem RichText, tak mohu svuj obsah po potvrzeni zmensit nebo vyhodit
        ' Pokud jsem Script, tak mohu svuj obsah po potvrzeni vyhodit
        Select Case c.Type
            ' This compares c.Type with newType, so asking for the current type is a no-op that
            ' reports success.
            Case newType
                ' Nic se nedeje a neni treba ho nastavovat
                Return True
            Case Else
                ' pokud jsem v default stavu, tak neni potvrzeni potreba a lze zmenit typ ulozeni
                If c.IsEmpty Then
                    c.Type = newType
                    Return True
                End If
                ' Pokud jsem Text a zmeni se na Script, objekt zmeni pouze Type.
                If c.Type = Model.ClipItem.TypeEnum.Text AndAlso newType = Model.ClipItem.TypeEnum.Script Then
                    c.Type = newType
                    Return True
                End If
                ' Pokud jsem Script a zmeni se na Text, objekt zmeni pouze Type.
                If c.Type = Model.ClipItem.TypeEnum.Script AndAlso newType = Model.ClipItem.TypeEnum.Text Then
                    c.Type = newType
                    Return True
                End If
                ' Pokud jsem RichText a zmeni se na Script nebo Text, prevedu pomoci instance RichTextBoxu RTF do Text a zmenim si svuj typ, to znamena, ztracim formatovani
                If c.Type = Model.ClipItem.TypeEnum.RtfText Then
                    If newType = Model.ClipItem.TypeEnum.Script OrElse newType = Model.ClipItem.TypeEnum.Text Then
                        ' Converting from RTF drops formatting, so it needs confirmation.
                        ' Converting to RTF below does not.
                        If Not ConfirmDrop("The formatting of the content will be lost. Do you want to continue?") Then Return False ' Text confirm drop
                        Using ctrl As New RichTextBox
                        ctrl.Rtf = c.Content.ToString
                        ' RichTextBox returns bare LF line breaks, so "a" LF "b" becomes "a" CR LF
                        ' "b" to keep Windows line endings in the plain text.
                        c.Content = ctrl.Text.Replace(vbLf, vbCrLf)
                        End Using
                        c.Type = newType
                        Return True
                    End If
                End If
                ' Pokud jsem Script nebo Text a zmenim typ na RTF, prevedu text do RTF
                If c.Type = Model.ClipItem.TypeEnum.Script OrElse c.Type = Model.ClipItem.TypeEnum.Text Then
                    If newType = Model.ClipItem.TypeEnum.RtfText Then
                        Using ctrl As New RichTextBox
                        ctrl.Text = c.Content.ToString
                        ' The plain text is wrapped into RTF by the control, so no content is lost
                        ' in this direction.
                        c.Content = ctrl.Rtf
                        End Using
                        c.Type = newType
                        Return True
                    End If

                End If
                ' Reached only for changes involving Image, or RTF to Image.
                If Not ConfirmDrop("The current content will be dropped. Do you want to continue?") Then
                    Return False
                End If
                ' Content is cleared before Type changes, so the new editor built by the
                ' TypeChanged handler starts empty.
                c.Content = Nothing
                c.Type = newType
                Return True
        End Select
    End Function

    Private Function ConfirmDrop(ByVal message As String) As Boolean
        Dim res As DialogResult = MessageBox.Show(message, "Drop Content?", MessageBoxButtons.YesNo)
        Return (res = Windows.Forms.DialogResult.Yes)
    End Function

    Private Sub ClipDetailForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Size = My.Settings.ClipDetailForm_Size
        ' A negative X is treated as no saved position: the form keeps its current location and
        ' stores it instead.
        If My.Settings.ClipDetailForm_Location.X < 0 Then
            My.Settings.ClipDetailForm_Location = Me.Location
        Else
            Location = My.Settings.ClipDetailForm_Location
        End If
        ' With OnPropertyChanged the settings update as soon as KeepSize or KeepLocation changes,
        ' and FormClosed reads them.
        DataBindings.Add("KeepSize", My.Settings, "ClipDetailForm_KeepSize", True, DataSourceUpdateMode.OnPropertyChanged)
        DataBindings.Add("KeepLocation", My.Settings, "ClipDetailForm_KeepLocation", True, DataSourceUpdateMode.OnPropertyChanged)
    End Sub

    ''' <summary>
    ''' Bound to the setting ClipDetailForm_KeepSize: when set, the size the dialog closes with is
    ''' the size it opens with next time.
    ''' </summary>
    Public Property KeepSize As Boolean = False

    ''' <summary>
    ''' Bound to the setting ClipDetailForm_KeepLocation: when set, the dialog opens next time where
    ''' it was closed.
    ''' </summary>
    Public Property KeepLocation As Boolean = False

    Private Sub ClipDetailForm_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Size and location are saved only when the matching Keep flag is set, so otherwise the
        ' stored values from earlier sessions remain.
        If KeepSize Then My.Settings.ClipDetailForm_Size = Me.Size
        If KeepLocation Then My.Settings.ClipDetailForm_Location = Me.Location
    End Sub

    Private Sub ClipDetailForm_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        If Not Editor Is Nothing Then Editor.Focus()
    End Sub

    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean
        Select Case keyData
            Case Keys.Escape
                Dim ctrl As ScriptEditor = TryCast(Editor, ScriptEditor)
                If Not ctrl Is Nothing Then
                    ' pokud je zobrazeno intelisense
                    With ctrl
                        ' Returning False leaves Escape to the script editor so it can close its
                        ' IntelliSense list instead of the dialog.
                        If .IsIntelliSenseShown Then Return False
                    End With
                End If
                ' With no changes, Escape acts as Storno without asking.
                Dim cancel As DialogResult = DialogResult.Yes
                If HasChanges Then
                    cancel = MessageBox.Show(Me, "Discard changes?", "Close", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
                End If
                ' Yes discards, No keeps the changes as OK does, and Cancel in the prompt leaves the
                ' dialog open; the key is consumed either way.
                If (cancel = DialogResult.No) Then
                    OkButton.PerformClick()
                ElseIf cancel = DialogResult.Yes Then
                    StornoButton.PerformClick()
                End If
                Return True
        End Select
        Return False

    End Function

    ''' <summary>
    ''' Every editor change goes straight into the working item, so Flush and TryChangeType always
    ''' see the editor's current content.
    ''' </summary>
    Private Sub Editor_ContentChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Editor.ContentChanged
        Me._changingItem.Content = Editor.Content
        Me.HasChanges = True
    End Sub

    Private Sub ClipDetailForm_Closing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Validity is required only for OK; cancel and abort closes skip it but still must pass
        ' the shortcut conflict check before Flush.
        If Editor.IsValid OrElse DialogResult <> Windows.Forms.DialogResult.OK Then
            If Not String.IsNullOrEmpty(MyShortcutConflictDetector.GetError(ShortcutTextBox)) Then
                ShortcutTextBox.Focus()
                ' Cancelling keeps the dialog open. DialogResult may already be OK here and stays
                ' so until the next close attempt.
                e.Cancel = True
                Return
            End If
            Flush()
        Else
            ' An invalid editor blocks an OK close and takes focus so the user can correct it.
            Editor.Focus()
            e.Cancel = True
        End If
    End Sub

    Private Sub DefaultHotKeyButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DefaultHotkeyButton.Click
        ' Leaves the shortcut box empty, and Flush passes whatever Shortcut the cleared box
        ' reports to SetShortcut.
        ShortcutTextBox.Clear()
    End Sub

    Private Sub OkButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles OkButton.Click
        ' Checked here as well as in FormClosing so the user gets an explanation instead of a
        ' silently blocked close.
        If Editor.IsValid Then
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Else
            MessageBox.Show(Me, "The content that you have entered is not valid. Please, correct the content and try again. If you want to discard all changes, press Storno instead.", "Invalid script or image", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Editor.Focus()
            Return
        End If
        ' Close runs FormClosing, which repeats the validity check and adds the shortcut conflict
        ' check before Flush.
        Close()
    End Sub

    Private Sub StornoButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles StornoButton.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub


    Private Sub ChangeType(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextTypeToolStripButton.Click, RtfTypeToolStripButton.Click, ScriptTypeToolStripButton.Click, ImageTypeToolStripButton.Click
        ' Maps each type button to its type. The map is rebuilt on every click, and only the
        ' clicked button's entry triggers a change.
        Dim btns As New Dictionary(Of ToolStripButton, ClipItem.TypeEnum)
        With btns
            .Add(TextTypeToolStripButton, ClipItem.TypeEnum.Text)
            .Add(RtfTypeToolStripButton, ClipItem.TypeEnum.RtfText)
            .Add(ScriptTypeToolStripButton, ClipItem.TypeEnum.Script)
            .Add(ImageTypeToolStripButton, ClipItem.TypeEnum.Image)
        End With
        Dim pair As KeyValuePair(Of ToolStripButton, ClipItem.TypeEnum)
        For Each pair In btns
            ' Kvuli akci
            If pair.Key Is sender Then
                If Me._changingItem.Type <> pair.Value Then
                    ' A refused change leaves the type as it was, so the result is not needed; the
                    ' loop below resyncs the buttons either way.
                    Me.TryChangeType(Me._changingItem, pair.Value)
                End If
            End If
        Next
        ' The checked button is set from the working item's actual type, so a click the user
        ' refused in a prompt does not leave the wrong button checked.
        For Each pair In btns
            ' Kvuli vypoctu vyberu na buttonech
            If Me._changingItem.Type = pair.Value Then
                pair.Key.Checked = True
            Else
                pair.Key.Checked = False
            End If
        Next
    End Sub

    Private Sub ShortcutTextBox_ShortcutChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ShortcutTextBox.ShortcutChanged
        ' The shortcut is checked again on each change, and the error it leaves is what
        ' FormClosing later tests with GetError.
        Me.MyShortcutConflictDetector.Validate(CType(sender, Control))
        Me.HasChanges = True
    End Sub

    Private Sub NameTextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NameTextBox.TextChanged
        Me.HasChanges = True
    End Sub

    Private Sub ClearToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClearToolStripButton.Click
        If Not _changingItem.IsEmpty Then
            Dim result As DialogResult = MessageBox.Show(Me, "Do you want to clear the content?", "Clear Content", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If result <> Windows.Forms.DialogResult.Yes Then Exit Sub
        End If
        ' A non-empty item needs confirmation, and an empty one is cleared straight away.
        _changingItem.Clear()
        ' Source and target are the same item here, so the Type assignment changes nothing; only
        ' the editor, name and shortcut controls are refilled from the cleared item.
        SetControlsFromItem(Me._changingItem)
        Me.HasChanges = True
    End Sub

    Private Function ShortcutConflictDetector_ContextGetter(ByVal param As System.Windows.Forms.Control) As Object
        ' The detector gets the original Item, not the working _changingItem.
        Return Me.Item
    End Function
    Private Function ShortcutConflictDetector_ShortcutGetter(ByVal param As System.Windows.Forms.Control) As Tellenia.Utils.KeyInfo
        Return ShortcutTextBox.Shortcut
    End Function
End Class
End Namespace
