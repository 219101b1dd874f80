' Reacts to option changes that reshape the clip grid or reload hotkeys, and defines small holder
' classes whose fields capture context such as the owning form, an index, a clip item or a file
' path. Each holder's handler method forwards an event to MainForm or to ClipActions with that
' captured value. Where a copy constructor exists, passing Nothing leaves every field unset, so
' callers must assign the fields before wiring the handler. With Option Strict Off, the loosely
' typed setting values can be converted late through Convert and CBool.
Option Strict Off
Imports System.ComponentModel
Imports DevExpress.XtraBars
Imports FastPaste.Model
Imports FastPaste.Utils
Imports FastPaste.UI.Actions
Imports FastPaste.UI.Controls

Namespace FastPaste.UI
Partial Public Class MainForm
    Inherits AbstractForm
    Implements INotifyPropertyChanged

#Region "Options"

#Region "Clip Grid"
    ''' <summary>
    ''' Rows and columns are set inside one SuspendLayout/ResumeLayout pair, so the table lays out
    ''' once rather than after each assignment. ApplyGridLayout then runs against the new size.
    ''' Redraw stays disabled throughout, and Refresh comes only after it is re-enabled, so the user
    ''' sees a single paint of the final grid.
    ''' </summary>
    Private Sub OnGridSettingsChanged(sender As Object, args As SettingsChangedEventArgs)
        ShowWaitCursor(False)
        RedrawHelper.DisableRedraw(ClipTable)

        ClipTable.SuspendLayout()
        ClipTable.Rows = Convert.ToInt32(Settings.Options_ClipGrid_Rows)
        ClipTable.Columns = Convert.ToInt32(Settings.Options_ClipGrid_Columns)
        ClipTable.ResumeLayout()

        ApplyGridLayout()

        RedrawHelper.EnableRedraw(ClipTable)
        RemoveWaitCursor()
        ClipTable.Refresh()
    End Sub

    ''' <summary>
    ''' Uses the event's NewValue directly instead of rereading Settings, then repaints once after
    ''' redraw is restored.
    ''' </summary>
    Private Sub OnShowNumbersChanged(sender As Object, args As SettingsChangedEventArgs)
        ShowWaitCursor(False)
        RedrawHelper.DisableRedraw(ClipTable)
        ClipTable.ShowNumbers = CBool(args.NewValue)
        RedrawHelper.EnableRedraw(ClipTable)
        RemoveAllWaitCursors()
        ClipTable.Refresh()
    End Sub

    ''' <summary>
    ''' Follows the same pattern as OnGridSettingsChanged but keeps the current row and column
    ''' counts.
    ''' </summary>
    Private Sub OnLayoutSettingsChanged(sender As Object, args As SettingsChangedEventArgs)
        ShowWaitCursor(False)
        RedrawHelper.DisableRedraw(ClipTable)
        ApplyGridLayout()
        RedrawHelper.EnableRedraw(ClipTable)
        RemoveWaitCursor()
        ClipTable.Refresh()
    End Sub

    ''' <summary>
    ''' Ignores the event arguments and re-applies every hotkey setting from scratch.
    ''' </summary>
    Private Sub OnReloadSettingsChanged(sender As Object, e As SettingsChangedEventArgs)
        ApplyHotkeySettings()
    End Sub
#End Region

#End Region

    Private Sub ShowConversionMessage()
        MessageBox.Show(Me, StringTable.LookupString(3176), StringTable.LookupString(3088), MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
    End Sub

    ''' <summary>
    ''' Binds one recent-project path to a menu item. A click wraps the path in a FileTarget and
    ''' passes the form itself as the sender.
    ''' </summary>
    Friend Class MenuClickClosure
        Public ProjectFile As String
        Public Owner As MainForm

        Public Sub New(other As MenuClickClosure)
            If other IsNot Nothing Then
                Me.ProjectFile = other.ProjectFile
                Me.Owner = other.Owner
            End If
        End Sub

        Public Sub OnMenuItemClick(s As Object, args As ItemClickEventArgs)
            Me.Owner.OnRecentProjectSelected(Me.Owner, New FileTarget(Me.ProjectFile))
        End Sub
    End Class

    ''' <summary>
    ''' Lets many hotkeys share Hotkey_QuickLoadProject by appending the captured index as an extra
    ''' argument.
    ''' </summary>
    Friend Class QuickLoadHotkeyHandler
        Public HotkeyIndex As Integer
        Public Owner As MainForm

        Public Sub New(other As QuickLoadHotkeyHandler)
            If other IsNot Nothing Then
                Me.Owner = other.Owner
                Me.HotkeyIndex = other.HotkeyIndex
            End If
        End Sub

        Public Sub OnQuickLoadHotkey(s As Object, e As HotkeyPressedEventArgs)
            Me.Owner.Hotkey_QuickLoadProject(s, e, Me.HotkeyIndex)
        End Sub
    End Class

    ''' <summary>
    ''' Has no copy constructor, so both Item and Owner must be assigned after construction.
    ''' </summary>
    Friend Class ClipItemHotkeyHandler
        Public Item As ClipItem
        Public Owner As MainForm

        Public Sub OnClipItemHotkey(s As Object, e As HotkeyPressedEventArgs)
            Me.Owner.Hotkey_ClipItem(s, e, Me.Item)
        End Sub
    End Class

    ''' <summary>
    ''' Each change to the bound boolean setting writes the startup entry, with the new value as the
    ''' final argument deciding the state. The handler holds no form reference.
    ''' </summary>
    Friend Class SettingChangeHandler
        Public StartCommand As String

        Public Sub OnSettingChanged(sender As Object, args As SettingsChangedEventArgs)
            StartupRegistry.TrySetStartup(StringTable.LookupString(3393), Me.StartCommand, True, CBool(args.NewValue))
        End Sub
    End Class

    Friend Class RecentProjectOpener
        Public ProjectIndex As Integer
        Public Owner As MainForm

        Public Sub New(other As RecentProjectOpener)
            If other IsNot Nothing Then
                Me.Owner = other.Owner
                Me.ProjectIndex = other.ProjectIndex
            End If
        End Sub

        Public Sub OnOpenProjectClick(sender As Object, args As ItemClickEventArgs)
            OpenProject()
        End Sub

        ''' <summary>
        ''' A Nothing lookup for ProjectIndex means there is no stored entry, and the method returns
        ''' without touching Owner.Actions.
        ''' </summary>
        Public Sub OpenProject()
            Dim fileName As String = ShortcutKeys.GetSettingValue(Me.ProjectIndex)
            If fileName Is Nothing Then
                Return
            End If
            Me.Owner.Actions.OpenProjectFromFile(fileName)
        End Sub
    End Class

    Friend Class StatusMessageState
        Public ShowInTray As Boolean
        Public Message As String
        Public Owner As MainForm

        Public Sub ShowStatusNotification()
            ' A tray notification appears only when requested, when the form has a window handle,
            ' and when the form is hidden or minimized. The status bar caption and timer are
            ' updated in every case.
            If Me.ShowInTray AndAlso Me.Owner.IsHandleCreated AndAlso (Not Me.Owner.Visible OrElse Me.Owner.WindowState = FormWindowState.Minimized) Then
                Me.Owner.ShowNotification(Me.Message)
            End If
            Me.Owner.StatusBarStaticItem.Caption = Me.Message.Replace(StringTable.LookupString(3421), StringTable.LookupString(3423))
            Me.Owner.StatusTimer.Enabled = True
        End Sub
    End Class

    Friend Class ProjectLoadState
        Public Savepoint As Savepoint
        Public Owner As MainForm

        ''' <summary>
        ''' Only an OK result from the decrypt prompt counts as confirmation. Any other result
        ''' records a status message and returns False.
        ''' </summary>
        Public Function ConfirmSavepoint() As Boolean
            If Me.Owner.PromptDecryptSavepoint(Me.Savepoint) = DialogResult.OK Then
                Return True
            End If
            Me.Owner.ShowStatus(StringTable.LookupString(3410), False)
            Return False
        End Function

        Friend Class MessageShower
            Public ErrorText As String
            Public Owner As ProjectLoadState

            ''' <summary>
            ''' Reaches the MainForm through two Owner links, so the modal error box is parented to
            ''' the form before the status text is updated.
            ''' </summary>
            Public Sub ShowError()
                MessageBox.Show(Me.Owner.Owner, Me.ErrorText, StringTable.LookupString(3252), MessageBoxButtons.OK, MessageBoxIcon.Hand)
                Me.Owner.Owner.ShowStatus(StringTable.LookupString(3137), False)
            End Sub
        End Class
    End Class

    Friend Class ClipCopyPasteHandler
        Public Item As ClipItem

        Public Sub New(other As ClipCopyPasteHandler)
            If other IsNot Nothing Then
                Me.Item = other.Item
            End If
        End Sub

        Public Sub OnCopyPasteClick(sender As Object, args As EventArgs)
            CopyAndPasteItem()
        End Sub

        ''' <summary>
        ''' Delegates to the shared ClipActions instance, passing False as the second CopyAndPaste
        ''' argument.
        ''' </summary>
        Public Sub CopyAndPasteItem()
            ClipActions.Instance().CopyAndPaste(Me.Item, False)
        End Sub
    End Class

    Friend Class ClipPasteItemHandler
        Public Item As ClipItem

        Public Sub New(other As ClipPasteItemHandler)
            If other IsNot Nothing Then
                Me.Item = other.Item
            End If
        End Sub

        Public Sub OnPasteClick(sender As Object, args As ItemClickEventArgs)
            PasteItem()
        End Sub

        ''' <summary>
        ''' Makes the same CopyAndPaste call as ClipCopyPasteHandler, differing only in the click
        ''' event type it is wired to.
        ''' </summary>
        Public Sub PasteItem()
            ClipActions.Instance().CopyAndPaste(Me.Item, False)
        End Sub
    End Class

End Class
End Namespace
