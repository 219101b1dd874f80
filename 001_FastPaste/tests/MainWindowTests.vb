Imports System.Configuration
Imports System.Drawing
Imports System.Reflection
Imports System.Windows.Forms
Imports DevExpress.XtraBars
Imports FastPaste.Model
Imports FastPaste.UI
Imports FastPaste.Utils
Imports Tellenia.Utils

''' <summary>
''' The main window's own jobs: the start, the tray, the layout, the
''' global hotkeys, the status bar and docking, through MainForm as the start makes it.
''' </summary>
Public Class MainWindowTests

    Private Shared Function SaveProject(ParamArray texts As String()) As String
        Dim file As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".fastpaste")
        Dim project As New Savepoint(file)
        For index As Integer = 0 To texts.Length - 1
            project(index) = New ClipItem With {.Content = texts(index)}
        Next
        Assert.True(project.Save())
        Return file
    End Function

    ''' <summary>A private member of the window (a designer field or a WithEvents item).</summary>
    Private Shared Function Member(form As MainForm, name As String) As Object
        Dim prop As PropertyInfo = GetType(MainForm).GetProperty(name, Flags)
        If prop IsNot Nothing Then Return prop.GetValue(form)
        Return GetType(MainForm).GetField(name, Flags).GetValue(form)
    End Function

    ''' <summary>The WM_HOTKEY that Windows posts for a registered hotkey, through that hotkey's message filter.</summary>
    Private Shared Function Press(form As MainForm, registrar As String, hotkeyName As String) As Boolean
        Dim hotkeys = DirectCast(GetType(HotkeyRegistrar).GetField("_hotkeys", Flags).GetValue(Member(form, registrar)), IDictionary(Of String, Tellenia.Interop.Hotkey))
        Dim hotkey As Tellenia.Interop.Hotkey = hotkeys(hotkeyName)
        Dim id As Integer = CInt(GetType(Tellenia.Interop.Hotkey).GetProperty("Id", Flags).GetValue(hotkey))
        Return hotkey.PreFilterMessage(Message.Create(form.Handle, CInt(Tellenia.Interop.Hotkey.WM_HOTKEY), New IntPtr(id), IntPtr.Zero))
    End Function

    ' The start's first load opens the default project and shows its clips in the grid.
    <Fact>
    Public Sub StartShowsTheDefaultProjectsClips()
        Dim file As String = SaveProject("first", "second")
        SettingsModule.Settings.QuickLoad_DefaultProject = file
        FastPaste.modMain.FPInfo.StartupParams = New FastPaste.modMain.stProgramStartupParams()
        Dim form As New MainForm()
        Try
            form.OpenStartupProject()
            WaitFor(Function() Not form.OpenProjectBackgroundWorker.IsBusy AndAlso form.IsProjectOpened AndAlso form.ClipTable.Items Is form.CurrentProject.Items)
            Assert.Equal(file, form.CurrentProject.File.FullName)
            Assert.Equal(30, form.ClipTable.Items.Count)
            Assert.Equal("first", form.ClipTable.Items(0).Content)
            Assert.Equal("second", form.ClipTable.Items(1).Content)
            Assert.Contains(form.CurrentProject.Name, form.Text)
        Finally
            SettingsModule.Settings.QuickLoad_DefaultProject = ""
            form.Dispose()
        End Try
    End Sub

    ' A clip's own hotkey, the application hotkeys and a quick-load hotkey, each sent as WM_HOTKEY.
    <Fact>
    Public Sub HotkeysCopyClipsToggleOpenMenusAndLoadQuickProject()
        Dim quickProject As String = SaveProject("quick")
        SettingsModule.Settings(SettingKeys.QuickLoadProject1) = quickProject
        Dim names As String() = {SettingKeys.ShowHideHotkey, SettingKeys.GlobalMenuHotkey, SettingKeys.PasteMenuHotkey, SettingKeys.PasteNextHotkey, SettingKeys.PastePreviousHotkey}
        For index As Integer = 0 To names.Length - 1
            SettingsModule.Settings(names(index)) = New KeyInfo(Keys.F5 + index, True, True, False, False)
            SettingsModule.Settings(names(index) & "Enabled") = True
        Next
        SettingsModule.Settings.Options_EnableAutopasteForHotkeys = False
        Using form As MainForm = OpenMainForm(SaveProject("one", "two", "three"))
            Try
                Assert.True(Press(form, "_hotkeyRegistrarSecondary", "2"))
                Assert.Equal("two", Clipboard.GetText())
                Assert.True(Press(form, "_hotkeyRegistrarPrimary", SettingKeys.PasteNextHotkey))
                Assert.Equal("three", Clipboard.GetText())
                Assert.True(Press(form, "_hotkeyRegistrarPrimary", SettingKeys.PasteNextHotkey))
                Assert.Equal("one", Clipboard.GetText())
                Assert.True(Press(form, "_hotkeyRegistrarPrimary", SettingKeys.PastePreviousHotkey))
                Assert.Equal("three", Clipboard.GetText())

                form.Show()
                Assert.True(Press(form, "_hotkeyRegistrarPrimary", SettingKeys.ShowHideHotkey))
                Assert.False(form.Visible)
                Press(form, "_hotkeyRegistrarPrimary", SettingKeys.ShowHideHotkey)
                Assert.True(form.Visible)

                ' The paste menu holds the clear entry and the three clips; the global menu's clips are there.
                Assert.True(Press(form, "_hotkeyRegistrarPrimary", SettingKeys.PasteMenuHotkey))
                Assert.Equal(4, form.MyPastePopupMenu.ItemLinks.Count)
                Assert.True(Press(form, "_hotkeyRegistrarPrimary", SettingKeys.GlobalMenuHotkey))
                Assert.True(DirectCast(Member(form, "ClipsContextBarSubItem"), BarSubItem).Enabled)

                Assert.True(Press(form, "_hotkeyRegistrarPrimary", ShortcutKeys.BuildSettingKey(1)))
                WaitFor(Function() Not form.OpenProjectBackgroundWorker.IsBusy AndAlso form.IsProjectOpened AndAlso form.ClipTable.Items Is form.CurrentProject.Items)
                Assert.Equal(quickProject, form.CurrentProject.File.FullName)
                Assert.Equal("quick", form.ClipTable.Items(0).Content)
            Finally
                SettingsModule.Settings(SettingKeys.QuickLoadProject1) = ""
                For Each name As String In names
                    SettingsModule.Settings(name & "Enabled") = False
                Next
            End Try
        End Using
    End Sub

    ' The Window menu's column items lay the 30 clips out in one, two or three columns; Show numbers.
    <Fact>
    Public Sub ColumnLayoutItemsRelayTheGrid()
        Using form As MainForm = OpenMainForm()
            Dim three As BarCheckItem = DirectCast(Member(form, "ThreeColumnLayoutBarCheckItem"), BarCheckItem)
            Dim one As BarCheckItem = DirectCast(Member(form, "OneColumnLayoutBarCheckItem"), BarCheckItem)
            Click(three)
            Assert.Equal(3, form.ClipTable.Columns)
            Assert.Equal(10, form.ClipTable.Rows)
            Assert.True(three.Checked)
            Assert.False(one.Checked)
            Click(DirectCast(Member(form, "TwoColumnLayoutBarCheckItem"), BarCheckItem))
            Assert.Equal(2, form.ClipTable.Columns)
            Assert.Equal(15, form.ClipTable.Rows)
            Click(one)
            Assert.Equal(1, form.ClipTable.Columns)
            Assert.Equal(30, form.ClipTable.Rows)
            Assert.False(three.Checked)
            ' A grid made with its size lays out its tiles at once.
            Using grid As New FastPaste.UI.Controls.ClipGrid(2, 3)
                Dim table As TableLayoutPanel = DirectCast(GetType(FastPaste.UI.Controls.ClipGrid).GetField("_Table", Flags).GetValue(grid), TableLayoutPanel)
                Assert.Equal(6, table.Controls.Count)
            End Using
            ' Show numbers ticked shows the "1#" labels, unticked hides them.
            Dim numbers As BarCheckItem = DirectCast(Member(form, "ShowNumbersBarCheckItem"), BarCheckItem)
            Dim tile As FastPaste.UI.Controls.ClipControl = form.ClipTable._clipControls(0)
            form.Show()
            For Each shown As Boolean In {Not numbers.Checked, numbers.Checked}
                Click(numbers)
                tile.TableLayout.PerformLayout()
                Assert.Equal(shown, numbers.Checked)
                Assert.Equal(shown, tile.Label.Width > 0)
            Next
        End Using
    End Sub

    ' Hide to the tray and back from the tray icon; Esc hides only with its option; always on top
    ' from the Window menu and the pin. (Minimizing needs a window manager, which the tests run without.)
    <Fact>
    Public Sub TrayEscMinimizeAndAlwaysOnTop()
        SettingsModule.Settings.Options_HideOnEsc = False
        SettingsModule.Settings.Options_MakeTopmost = False
        Using form As MainForm = OpenMainForm()
            form.Show()
            Click(form.HideToSystemTrayBarButtonItem)
            Assert.False(form.Visible)
            Assert.True(form.NotifyIcon.Visible)
            GetType(MainForm).GetMethod("OnTrayIconClick", Flags).Invoke(form, New Object() {form.NotifyIcon, New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0)})
            Assert.True(form.Visible)

            Dim onKeyDown As MethodInfo = GetType(Control).GetMethod("OnKeyDown", Flags)
            onKeyDown.Invoke(form, New Object() {New KeyEventArgs(Keys.Escape)})
            Assert.True(form.Visible)
            SettingsModule.Settings.Options_HideOnEsc = True
            onKeyDown.Invoke(form, New Object() {New KeyEventArgs(Keys.Escape)})
            Assert.False(form.Visible)
            form.Actions.Show()

            form.AlwaysOnTopBarCheckItem.Checked = True
            Assert.True(form.TopMost)
            Assert.True(New My.MySettings().Options_MakeTopmost)
            Click(form.PinToolBarButtonItem)
            Assert.False(form.TopMost)
            Assert.False(form.AlwaysOnTopBarCheckItem.Checked)
            SettingsModule.Settings.Options_HideOnEsc = False
        End Using
    End Sub

    ' The window's close: a cancelled save prompt keeps it open, and closing it again asks again.
    <Fact>
    Public Sub CancelledSavePromptKeepsTheNextCloseAsking()
        Dim asked As Integer = 0
        Using form As MainForm = OpenMainForm(), timer As New Timer With {.Interval = 200}
            AddHandler timer.Tick, Sub()
                                       For Each box As Form In Application.OpenForms.Cast(Of Form)().Where(Function(f) f.GetType().Name = "MessageBoxForm").ToList()
                                           asked += 1
                                           box.Controls.OfType(Of Button)().First(Function(b) b.Text.Replace("&", "") = "Cancel").PerformClick()
                                       Next
                                   End Sub
            timer.Start()
            form.Show()
            form.CurrentProject.IsDirty = True
            form.Close(True)
            Assert.Equal(1, asked)
            form.Close()
            Dim until As DateTime = DateTime.Now.AddSeconds(5)
            While asked < 2 AndAlso DateTime.Now < until
                Application.DoEvents()
            End While
            Assert.Equal(2, asked)
            Assert.True(form.Visible)
            form.CurrentProject.IsDirty = False
        End Using
    End Sub

    ' A message shows in the status bar until the status timer puts the idle text back; with no
    ' other program's window here, no last active window is shown.
    <Fact>
    Public Sub StatusBarShowsMessagesAndTheLastActiveWindow()
        Using form As MainForm = OpenMainForm()
            Dim status As BarStaticItem = DirectCast(Member(form, "StatusBarStaticItem"), BarStaticItem)
            Dim statusTimer As Timer = DirectCast(Member(form, "StatusTimer"), Timer)
            form.ShowStatus("Project saved", True)
            Assert.Equal("Project saved", status.Caption)
            Assert.True(statusTimer.Enabled)
            GetType(MainForm).GetMethod("OnStatusTimerTick", Flags).Invoke(form, New Object() {statusTimer, EventArgs.Empty})
            Assert.Equal(My.Resources.Gathering_Hotkey, status.Caption)
            Assert.False(statusTimer.Enabled)

            GetType(MainForm).GetMethod("OnLastWindowTimerTick", Flags).Invoke(form, New Object() {Nothing, EventArgs.Empty})
            Assert.Null(form.LastActiveWindow)
            Assert.Equal("", form.LastActiveWindowBarStaticItem.Caption)
        End Using
    End Sub

    ' With docking on, the window takes the chosen screen edge; off, it gets its place back.
    <Fact>
    Public Sub DockingMovesTheWindowToTheChosenEdge()
        SettingsModule.Settings.Options_EnableDocking = False
        SettingsModule.Settings.Save()
        Using form As MainForm = OpenMainForm()
            form.Show()
            Application.DoEvents()
            Dim place As Rectangle = form.Bounds
            Dim screenBounds As Rectangle = Screen.FromControl(form).Bounds
            SettingsModule.Settings.Options_DockStyle = Tellenia.Interop.DockStyle.Right
            SettingsModule.Settings.Options_EnableDocking = True
            SettingsModule.Settings.Save()
            Assert.Equal(screenBounds.Right, form.Right)
            Assert.Equal(screenBounds.Top, form.Top)
            Assert.Equal(screenBounds.Height, form.Height)
            SettingsModule.Settings.Options_EnableDocking = False
            SettingsModule.Settings.Save()
            Assert.Equal(place.Location, form.Location)
        End Using
    End Sub

End Class
