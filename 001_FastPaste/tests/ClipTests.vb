Imports System.Reflection
Imports System.Windows.Forms
Imports System.Drawing
Imports FastPaste.Model
Imports FastPaste.UI
Imports FastPaste.UI.Actions
Imports FastPaste.UI.Controls
Imports Tellenia.Utils

''' <summary>
''' The clip jobs (tiles, clip details, copy and paste, clipboard tools) through the program's own
''' forms and actions, on the X clipboard.
''' </summary>
Public Class ClipTests

    ''' <summary>Raises a protected event method (drag and drop, key down) as the window system does.</summary>
    Private Shared Sub Raise(ctrl As Control, method As String, args As EventArgs)
        GetType(Control).GetMethod(method, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(ctrl, New Object() {args})
    End Sub

    ' Each type reaches the clipboard in its formats.
    <Fact>
    Public Sub CopyPutsTextRtfAndImageOnClipboard()
        Using form As MainForm = OpenMainForm()
            SettingsModule.Settings.Options_AfterPasteAction = FastPaste.Options.AfterPasteActions.Noop
            ClipActions.Instance().Copy(New ClipItem With {.Content = "plain clip"})
            Assert.Equal("plain clip", Clipboard.GetText())

            Dim rtf As New ClipItem(ClipItem.TypeEnum.RtfText) With {.Content = "{\rtf1\ansi Rich {\b bold}\par}"}
            ClipActions.Instance().Copy(rtf)
            Assert.Contains("\b bold", CStr(Clipboard.GetData(DataFormats.Rtf)))
            Assert.Equal("Rich bold", Clipboard.GetText().Trim())

            Dim image As New ClipItem(ClipItem.TypeEnum.Image) With {.Content = New Bitmap(8, 6), .Name = "Shot"}
            ClipActions.Instance().Copy(image)
            ' Mono's clipboard lists the image but gives none back, so the file and the PNG stay.
            Assert.True(Clipboard.ContainsImage())
            Dim files As Specialized.StringCollection = Clipboard.GetFileDropList()
            Assert.True(File.Exists(files(0)))
            Assert.StartsWith("Shot", Path.GetFileName(files(0)))

            ' An empty clip clears the clipboard.
            ClipActions.Instance().Copy(New ClipItem())
            Assert.False(Clipboard.ContainsText())
        End Using
    End Sub

    ' The Paste button copies, or with autopaste pastes into the last active window;
    ' with no window known the status says so and the after-paste action is skipped.
    <Fact>
    Public Sub PasteButtonFollowsAutopasteAndAfterPasteAction()
        Using form As MainForm = OpenMainForm()
            form.Show()
            Dim tile As ClipControl = form.ClipTable._clipControls(0)
            tile.Item.Content = "to paste"
            SettingsModule.Settings.Options_AfterPasteAction = FastPaste.Options.AfterPasteActions.Hide
            SettingsModule.Settings.Options_PasteMethod = FastPaste.Options.PasteMethods.Control_V
            SettingsModule.Settings.Options_EnableAutopaste = True
            form.LastActiveWindow = Nothing
            Clipboard.Clear()
            tile.CopyButton.PerformClick()
            Application.DoEvents()
            Assert.Equal("to paste", Clipboard.GetText())
            Assert.True(form.Visible)
            Dim status As Object = GetType(MainForm).GetProperty("StatusBarStaticItem", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(form)
            Assert.Contains("18085", CStr(CallByName(status, "Caption", CallType.Get)))
            Assert.Same(tile.Item, form.ClipTable.SelectedClip)

            SettingsModule.Settings.Options_EnableAutopaste = False
            tile.Item.Content = "to copy"
            tile.CopyButton.PerformClick()
            Assert.Equal("to copy", Clipboard.GetText())
            Assert.False(form.Visible)
            SettingsModule.Settings.Options_AfterPasteAction = FastPaste.Options.AfterPasteActions.Noop
        End Using
    End Sub

    ' Typing and Ctrl+V of text, RTF and an image file into tiles set the clips and mark the project changed.
    <Fact>
    Public Sub TileTakesTypedTextAndPastedRtfAndImage()
        Using form As MainForm = OpenMainForm()
            form.Show()
            Dim tiles = form.ClipTable._clipControls
            Assert.False(form.CurrentProject.IsDirty)
            tiles(0).PreviewTextBox.Text = "typed"
            Assert.Equal(ClipItem.TypeEnum.Text, tiles(0).Item.Type)
            Assert.Equal("typed", tiles(0).Item.Content)
            Assert.True(form.CurrentProject.IsDirty)
            Clipboard.SetText(" more")
            tiles(0).PreviewTextBox.SelectionStart = 5
            Raise(tiles(0).PreviewTextBox, "OnKeyDown", New KeyEventArgs(Keys.V Or Keys.Control))
            Assert.Equal("typed more", tiles(0).Item.Content)

            Dim data As New DataObject()
            data.SetData(DataFormats.Rtf, "{\rtf1\ansi Pasted\par}")
            Clipboard.SetDataObject(data, True)
            Dim ctrlV As New KeyEventArgs(Keys.V Or Keys.Control)
            Raise(tiles(1).PreviewTextBox, "OnKeyDown", ctrlV)
            Assert.True(ctrlV.Handled)
            Assert.Equal(ClipItem.TypeEnum.RtfText, tiles(1).Item.Type)
            Assert.True(tiles(1).PreviewTextBox.ReadOnly)

            Dim imageFile As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".png")
            Call New Bitmap(5, 4).Save(imageFile, Imaging.ImageFormat.Png)
            Clipboard.SetFileDropList(New Specialized.StringCollection From {imageFile})
            Raise(tiles(2).PreviewTextBox, "OnKeyDown", New KeyEventArgs(Keys.V Or Keys.Control))
            Assert.Equal(ClipItem.TypeEnum.Image, tiles(2).Item.Type)
            Assert.Equal(New Size(5, 4), CType(tiles(2).Item.Content, Image).Size)
            Assert.True(tiles(2).PreviewPictureBox.Visible)
        End Using
    End Sub

    ' In move mode a tile dropped on another swaps their clips in the project.
    <Fact>
    Public Sub DroppingTileOnAnotherSwapsClips()
        Using form As MainForm = OpenMainForm()
            Dim tiles = form.ClipTable._clipControls
            Dim first As ClipItem = tiles(0).Item, second As ClipItem = tiles(1).Item
            first.Content = "first"
            second.Content = "second"
            Raise(tiles(1), "OnDragDrop", New DragEventArgs(New DataObject(tiles(0)), 0, 0, 0, DragDropEffects.Move, DragDropEffects.Move))
            Assert.Same(second, form.CurrentProject(0))
            Assert.Same(first, form.CurrentProject(1))
            Assert.Same(second, tiles(0).Item)
            Assert.Same(first, tiles(1).Item)
            Assert.Equal(1, second.Sequence)
            Assert.True(form.CurrentProject.IsDirty)
        End Using
    End Sub

    ''' <summary>Shows the details dialog from the window, as a tile's More button does, and runs act in it once it is up.</summary>
    Private Shared Function ShowDetailForm(form As MainForm, detail As ClipDetailForm, act As Action) As DialogResult
        Using timer As New Timer With {.Interval = 200}
            AddHandler timer.Tick,
                Sub()
                    timer.Stop()
                    act()
                End Sub
            timer.Start()
            Return form.ShowClipDetailForm(detail)
        End Using
    End Function

    ' ClipDetailForm, shown as a tile's More button shows it, writes type, content, name and
    ' hotkey back on OK; the hotkey is kept as XML in a setting and read back from there.
    <Fact>
    Public Sub DetailFormSetsTypeContentNameAndHotkey()
        Using form As MainForm = OpenMainForm()
            Dim item As ClipItem = form.CurrentProject(4)
            ClipItemShortcuts.SetShortcut(item.Sequence, Nothing)
            Dim hotkey As New KeyInfo(Keys.F7, True, False, True, False)
            SettingsModule.Settings.Options_ShowHideHotkey = Nothing ' no application hotkey takes it
            Dim detail As New ClipDetailForm With {.Item = item}
            Assert.Equal(DialogResult.OK, ShowDetailForm(form, detail,
                Sub()
                    CType(detail.EditorPanel.Controls(0), IEditor).Content = "hello world"
                    detail.ToolStrip.Items("RtfTypeToolStripButton").PerformClick()
                    detail.NameTextBox.Text = "Greeting"
                    detail.ShortcutTextBox.Shortcut = hotkey
                    detail.OkButton.PerformClick()
                End Sub))

            Assert.Equal(ClipItem.TypeEnum.RtfText, item.Type)
            Assert.StartsWith("{\rtf", CStr(item.Content))
            Assert.Equal("hello world", New RichTextBox With {.Rtf = CStr(item.Content)}.Text.TrimEnd())
            Assert.Equal("Greeting", item.GetDisplayName())
            ForgetClipHotkeys()
            Assert.Contains("F7", SettingsModule.Settings.Application_ClipHotkeys)
            Dim stored As KeyInfo = ClipItemShortcuts.GetShortcut(item)
            Assert.True(stored = hotkey)
            Assert.Equal("Ctrl+Alt+F7", stored.ToString())
            ' Without a stored key a clip has its default one: Ctrl+Shift for clips 11 to 20.
            ClipItemShortcuts.SetShortcut(item.Sequence, Nothing)
            Assert.Null(ClipItemShortcuts.GetShortcut(item, False))
            Assert.Equal("Ctrl+5", ClipItemShortcuts.GetShortcut(item).ToString())
            Assert.Equal("Ctrl+Shift+2", ClipItemShortcuts.GetDefaultShortcut(12).ToString())
        End Using
    End Sub

    ' Text typed into the details dialog's rich-text editor, a word made bold, is the clip's RTF on OK
    ' and is shown again by the next dialog.
    <Fact>
    Public Sub RichTextTypedInDetailFormIsKeptOnOk()
        Using form As MainForm = OpenMainForm()
            Dim item As New ClipItem(ClipItem.TypeEnum.RtfText)
            Dim detail As New ClipDetailForm With {.Item = item}
            Assert.Equal(DialogResult.OK, ShowDetailForm(form, detail,
                Sub()
                    Dim editor As RichTextEditor = CType(detail.EditorPanel.Controls(0), RichTextEditor)
                    editor.ContentRichTextBox.SelectedText = "rich five"
                    editor.ContentRichTextBox.Select(5, 4)
                    editor.BoldToolStripButton.PerformClick()
                    detail.OkButton.PerformClick()
                End Sub))
            Dim rtf As String = CStr(item.Content)
            Assert.Contains("\b five", rtf)
            Assert.Equal("rich five", New RichTextBox With {.Rtf = rtf}.Text.TrimEnd())
            ' More opens it again with its text and bold.
            Using again As New ClipDetailForm With {.Item = item}
                Dim box As RichTextBox = CType(again.EditorPanel.Controls(0), RichTextEditor).ContentRichTextBox
                again.Show()
                box.Select(5, 4)
                Assert.Equal("five", box.SelectedText)
                Assert.True(box.SelectionFont.Bold)
            End Using
        End Using
    End Sub

    ' Esc in the details dialog asks before it drops the changes; Yes drops them.
    <Fact>
    Public Sub EscapeWithChangesAsksAndYesDropsThem()
        Using form As MainForm = OpenMainForm()
            Dim item As New ClipItem With {.Content = "kept"}
            Dim detail As New ClipDetailForm With {.Item = item}
            Dim answer As New Timer With {.Interval = 200}
            AddHandler answer.Tick,
                Sub()
                    For Each box As Form In Application.OpenForms.Cast(Of Form)().Where(Function(f) f.GetType().Name = "MessageBoxForm").ToList()
                        answer.Stop()
                        box.Controls.OfType(Of Button)().First(Function(b) b.Text.Replace("&", "") = "Yes").PerformClick()
                    Next
                End Sub
            Assert.Equal(DialogResult.Cancel, ShowDetailForm(form, detail,
                Sub()
                    CType(detail.EditorPanel.Controls(0), IEditor).Content = "changed"
                    answer.Start()
                    GetType(ClipDetailForm).GetMethod("ProcessCmdKey", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(detail, {New Message(), Keys.Escape})
                End Sub))
            Assert.Equal("kept", item.Content)
        End Using
    End Sub

    ' The image editor of the details dialog saves in the type chosen in its save dialog, and a
    ' file that is no image is refused with a message.
    <Fact>
    Public Sub ImageEditorSavesTheChosenTypeAndRefusesOtherFiles()
        Dim folder As String = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString("N"))
        IO.Directory.CreateDirectory(folder)
        Using host As New Form, editor As New ImageEditor With {.Dock = System.Windows.Forms.DockStyle.Fill}
            host.Controls.Add(editor)
            host.Show()
            editor.Content = New Bitmap(8, 8)
            editor.SaveFileDialog.InitialDirectory = folder
            editor.SaveFileDialog.FileName = IO.Path.Combine(folder, "clip.jpg")
            editor.SaveFileDialog.FilterIndex = 1
            Using Accept()
                editor.SaveToFileToolStripButton.PerformClick()
            End Using
            Assert.Equal(New Byte() {&HFF, &HD8}, IO.File.ReadAllBytes(IO.Path.Combine(folder, "clip.jpg")).Take(2).ToArray())
            Dim notes As String = IO.Path.Combine(folder, "notes.txt")
            IO.File.WriteAllText(notes, "no image")
            editor.OpenFileDialog.InitialDirectory = folder
            editor.OpenFileDialog.FileName = notes
            editor.OpenFileDialog.FilterIndex = 2
            Using Accept()
                editor.OpenFromFileToolStripButton.PerformClick()
            End Using
            Assert.Equal(New Size(8, 8), editor.Content.Size)
        End Using
    End Sub

    ' The conflict check of the detail form: another clip's key, an application hotkey and a
    ' quick-project key, in that order of precedence; the clip's own key is no conflict.
    <Fact>
    Public Sub ConflictDetectorReportsClipAppAndQuickProjectKeys()
        Using form As MainForm = OpenMainForm(), box As New TextBox()
            Dim clip3 As ClipItem = form.CurrentProject(2)
            Dim appKey As New KeyInfo(Keys.F9, True, True, True, False)
            SettingsModule.Settings(SettingKeys.ShowHideHotkey) = appKey
            Dim key As KeyInfo = Nothing, owner As Object = Nothing
            Dim detector As New ShortcutConflictDetector With {.ShortcutGetter = Function(c) key, .ContextGetter = Function(c) owner, .DetectGlobalHotkeysConflict = False}

            key = New KeyInfo(Keys.D3, True, False, False, False)
            detector.Validate(box)
            Assert.Equal("CannotBecauseConflict", detector.GetError(box))
            owner = clip3
            detector.Validate(box)
            Assert.Equal("", detector.GetError(box))

            key = appKey
            detector.Validate(box)
            Assert.Equal("CannotBecauseConflictWithApp", detector.GetError(box))
            Assert.Equal(ShortcutConflictType.MyConflict, ShortcutConflictDetector.DetectOnUserShortcuts(appKey, SettingKeys.ShowHideHotkey))

            key = ShortcutKeys.GetKeyInfo(4)
            ClipItemShortcuts.SetShortcut(14, New KeyInfo(Keys.F11, False, False, False, False))
            detector.Validate(box)
            Assert.Equal("CannotBecauseActivationConflict", detector.GetError(box))
            ClipItemShortcuts.SetShortcut(14, Nothing)

            key = New KeyInfo(Keys.F12, False, True, False, False)
            detector.Validate(box)
            Assert.Equal("", detector.GetError(box))
            key = Nothing
            detector.Validate(box)
            Assert.Equal("", detector.GetError(box))
        End Using
    End Sub

    ' The text tools change the text on the clipboard; the date and time copies put today on it.
    <Fact>
    Public Sub ClipboardToolsChangeTheText()
        Dim tools As ClipboardActions = ClipboardActions.Instance()
        Clipboard.SetText("Hello World")
        tools.ToLowerCase()
        Assert.Equal("hello world", Clipboard.GetText())
        tools.ToUpperCase()
        Assert.Equal("HELLO WORLD", Clipboard.GetText())
        Clipboard.SetText("the BIG dog. a cat")
        tools.ToTitleCase()
        Assert.Equal("The Big Dog. A Cat", Clipboard.GetText())
        Clipboard.SetText("the BIG dog. a cat")
        SettingsModule.Settings.Options_KeepCapitalsWhenSentenceCase = False
        tools.ToSentenceCase()
        Assert.Equal("The big dog. A cat", Clipboard.GetText())
        Clipboard.SetText("the BIG dog. a cat")
        SettingsModule.Settings.Options_KeepCapitalsWhenSentenceCase = True
        tools.ToSentenceCase()
        Assert.Equal("The BIG dog. A cat", Clipboard.GetText())
        Clipboard.SetText("Crème brûlée")
        tools.RemoveDiacritics()
        Assert.Equal("Creme brulee", Clipboard.GetText())
        tools.ReverseText()
        Assert.Equal("eelurb emerC", Clipboard.GetText())
        tools.CopyCurrentDateToClipboard()
        Assert.Equal(String.Format(Global.UI.Properties.Resources.FORMAT_CURRENT_DATE, DateTime.Now), Clipboard.GetText())
        tools.CopyCurrentTimeToClipboard()
        Assert.False(String.IsNullOrEmpty(Clipboard.GetText()))
        tools.CopyCurrentDateTimeToClipboard()
        Assert.Contains(DateTime.Now.Year.ToString(), Clipboard.GetText())
    End Sub

    ' Clear empties the clipboard; a tool on an empty clipboard leaves it empty.
    <Fact>
    Public Sub ClearEmptiesClipboard()
        Clipboard.SetText("something")
        ClipboardActions.Instance().Clear()
        Assert.False(Clipboard.ContainsText())
        Assert.True(ClipboardActions.Instance().ToUpperCase())
        Assert.False(Clipboard.ContainsText())
    End Sub
End Class
