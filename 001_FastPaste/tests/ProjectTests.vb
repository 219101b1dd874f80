Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.Reflection
Imports System.Windows.Forms
Imports FastPaste
Imports FastPaste.Model
Imports FastPaste.UI

''' <summary>The project jobs through MainForm's menu items, its actions and their real dialogs.</summary>
Public Class ProjectTests

    ''' <summary>Runs opening and waits until the grid shows another project, the one of path (Nothing for a new one).</summary>
    Private Shared Sub Open(form As MainForm, path As String, opening As Action)
        Dim before As Savepoint = form.CurrentProject
        Using Accept()
            opening()
            WaitFor(Function() form.CurrentProject IsNot before AndAlso form.ClipTable.Items Is form.CurrentProject.Items AndAlso Not form.OpenProjectBackgroundWorker.IsBusy)
        End Using
        Assert.Equal(path, If(form.CurrentProject.File Is Nothing, Nothing, form.CurrentProject.File.FullName))
    End Sub

    ''' <summary>A file in a new, empty folder: the file dialogs list the folder they open in, and Mono's dialog
    ''' can hang closing over a crowded one.</summary>
    Private Shared Function TempFile(name As String) As String
        Dim folder As String = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        Return IO.Path.Combine(folder, name)
    End Function

    ' New, Save as and Open from the File menu, through the file dialogs.
    <Fact>
    Public Sub NewSaveAsAndOpenKeepClipsNamesTypesAndImages()
        Dim path As String = TempFile("project.fastpaste")
        Using form As MainForm = OpenMainForm()
            form.Show()
            Open(form, Nothing, Sub() Click(form.NewProjectBarButtonItem))
            form.CurrentProject(0).Content = "plain"
            form.CurrentProject(0).Name = "Greeting"
            form.CurrentProject(1) = New ClipItem(ClipItem.TypeEnum.RtfText) With {.Content = "{\rtf1\ansi Rich {\b bold}\par}", .Name = "Rich"}
            Dim picture As New Bitmap(4, 3)
            picture.SetPixel(1, 1, Color.Red)
            form.CurrentProject(2) = New ClipItem(ClipItem.TypeEnum.Image) With {.Content = picture, .Name = "Dot"}
            form.CurrentProject.IsDirty = True

            form.MySaveFileDialog.InitialDirectory = IO.Path.GetDirectoryName(path)
            form.MySaveFileDialog.FileName = path
            Using Accept()
                Assert.True(form.Actions.SaveAs())
            End Using
            Assert.False(form.CurrentProject.IsDirty)

            Open(form, Nothing, Sub() Click(form.NewProjectBarButtonItem))
            Assert.True(form.CurrentProject(0).IsEmpty)

            form.MyOpenFileDialog.InitialDirectory = IO.Path.GetDirectoryName(path)
            form.MyOpenFileDialog.FileName = path
            Open(form, path, Sub() Click(form.OpenProjectBarButtonItem))
            Dim items As IList(Of ClipItem) = form.CurrentProject.Items
            Assert.Equal(30, items.Count)
            Assert.Equal({"Greeting", "Rich", "Dot"}, items.Take(3).Select(Function(i) i.Name).ToArray())
            Assert.Equal({ClipItem.TypeEnum.Text, ClipItem.TypeEnum.RtfText, ClipItem.TypeEnum.Image}, items.Take(3).Select(Function(i) i.Type).ToArray())
            Assert.Equal("plain", items(0).Content)
            Assert.Equal("{\rtf1\ansi Rich {\b bold}\par}", items(1).Content)
            Assert.Equal(Color.Red.ToArgb(), DirectCast(items(2).Content, Bitmap).GetPixel(1, 1).ToArgb())
            Assert.True(items(3).IsEmpty)
        End Using
    End Sub

    ''' <summary>The older container: an Int32 count, then each key (Int16 length, chars) and its bytes; the INI sits under SavePointFile.</summary>
    Private Shared Sub WriteOldProject(path As String)
        Dim ini As New System.Text.StringBuilder
        Dim values As New List(Of KeyValuePair(Of String, Byte()))
        Dim png As New IO.MemoryStream
        Dim picture As New Bitmap(5, 5)
        picture.SetPixel(2, 2, Color.Blue)
        picture.Save(png, ImageFormat.Png)
        For index As Integer = 1 To 30
            Dim type As String = "CONTENT_TEXT", name As String = "NOITEM"
            Dim content As Byte() = System.Text.Encoding.Default.GetBytes("NOITEM" & vbCrLf)
            Select Case index
                Case 1 : name = "Old text" : content = System.Text.Encoding.Default.GetBytes("old plain")
                Case 2 : type = "CONTENT_RTF" : name = "Old rtf" : content = System.Text.Encoding.Default.GetBytes("{\rtf1\ansi old\par}")
                Case 3 : type = "CONTENT_IMAGE" : name = "Old image" : content = png.ToArray()
            End Select
            ini.AppendFormat("[Entry{0}]{1}type={2}{1}Object={1}Name={3}{1}", index, vbCrLf, type, name)
            values.Add(New KeyValuePair(Of String, Byte())("entry" & index & "s", content))
        Next
        values.Insert(0, New KeyValuePair(Of String, Byte())("SavePointFile", System.Text.Encoding.Default.GetBytes(ini.ToString())))
        Using writer As New BinaryWriter(File.Create(path))
            writer.Write(values.Count)
            For Each pair In values
                writer.Write(CShort(pair.Key.Length))
                writer.Write(pair.Key.ToCharArray())
                writer.Write(pair.Value.Length)
                writer.Write(pair.Value)
            Next
        End Using
    End Sub

    ' An older project opens, is saved at once in the new format and keeps a backup of the old file.
    <Fact>
    Public Sub OldProjectIsConvertedAndSavedInTheNewFormat()
        Dim path As String = TempFile("old.fp")
        WriteOldProject(path)
        Dim oldBytes As Byte() = File.ReadAllBytes(path)
        Using form As MainForm = OpenMainForm()
            form.Show()
            Open(form, path, Sub() form.Actions.OpenProjectFromFile(path))
            Dim items As IList(Of ClipItem) = form.CurrentProject.Items
            Assert.Equal({"Old text", "Old rtf", "Old image", Nothing}, items.Take(4).Select(Function(i) i.Name).ToArray())
            Assert.Equal({ClipItem.TypeEnum.Text, ClipItem.TypeEnum.RtfText, ClipItem.TypeEnum.Image}, items.Take(3).Select(Function(i) i.Type).ToArray())
            Assert.Equal("old plain", items(0).Content)
            Assert.Equal("{\rtf1\ansi old\par}", items(1).Content)
            Assert.Equal(Color.Blue.ToArgb(), DirectCast(items(2).Content, Bitmap).GetPixel(2, 2).ToArgb())
            Assert.True(items(3).IsEmpty)
        End Using
        Assert.Equal(oldBytes, File.ReadAllBytes(path & ".backup"))
        Dim converted As Savepoint = Savepoint.Open(path)
        Assert.Equal(SavePointVerisons.FastPaste_3, converted.Version)
        Assert.Equal("Old rtf", converted(1).Name)
    End Sub

    ' The recent list is written when a project opens and read again by the next start; its entry opens the project.
    <Fact>
    Public Sub RecentProjectsAreKeptAcrossARestart()
        Dim path As String = TempFile("project.fastpaste")
        Dim project As New Savepoint(path)
        project.Items.Add(New ClipItem With {.Content = "recent"})
        Assert.True(project.Save())
        Using form As MainForm = OpenMainForm()
            form.Show()
            Open(form, path, Sub() form.Actions.OpenProjectFromFile(path))
        End Using
        Using restarted As MainForm = OpenMainForm()
            restarted.Show()
            Assert.Equal(path, restarted.MyMruManager.Items(0))
            GetType(DevExpress.XtraBars.BarItem).GetMethod("OnContainerOpening", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(restarted.RecentProjectsBarSubItem, Nothing)
            Open(restarted, path, Sub() Click(restarted.RecentProjectsBarSubItem.ItemLinks(0).Item))
            Assert.Equal("recent", restarted.CurrentProject(0).Content)
        End Using
    End Sub

    ' The open project becomes the default one (after its question), and Default project opens it.
    <Fact>
    Public Sub MadeDefaultProjectOpensFromDefaultProject()
        SettingsModule.Settings.QuickLoad_DefaultProject = ""
        Dim builtIn As String = Savepoint.GetDefaultProjectPath()
        Assert.Equal(IO.Path.Combine(modFiles.SafeGetFolderPath(Environment.SpecialFolder.MyDocuments), "FastPaste", "Default.fastpaste"), builtIn)
        Assert.True(Savepoint.IsDefaultProject(New Savepoint(builtIn)))

        Dim path As String = TempFile("project.fastpaste")
        Assert.True(New Savepoint(path).Save())
        Try
            Using form As MainForm = OpenMainForm()
            form.Show()
                Open(form, path, Sub() form.Actions.OpenProjectFromFile(path))
                Using Accept()
                    form.Actions.MakeProjectDefault()
                End Using
                Assert.Equal(path, SettingsModule.Settings.QuickLoad_DefaultProject)
                Open(form, Nothing, Sub() form.Actions.NewProject())
                ' A new project has no file to make the default.
                Using Accept()
                    form.Actions.MakeProjectDefault()
                End Using
                Assert.Equal(path, SettingsModule.Settings.QuickLoad_DefaultProject)
                Open(form, path, Sub() Click(form.LoadDefaultProjectBarButtonItem))
            End Using
        Finally
            SettingsModule.Settings.QuickLoad_DefaultProject = ""
        End Try
    End Sub

    ' A quick-project slot that holds a project shows its toolbar button, which opens it.
    <Fact>
    Public Sub QuickProjectButtonOpensItsProject()
        Dim path As String = TempFile("project.fastpaste")
        Assert.True(New Savepoint(path).Save())
        Try
            SettingsModule.Settings(SettingKeys.QuickLoadProject2) = path
            Using form As MainForm = OpenMainForm()
            form.Show()
                Dim buttons = form.MyToolBar.ItemLinks.Select(Function(link) link.Item).Where(Function(item) item.Visibility = DevExpress.XtraBars.BarItemVisibility.Always AndAlso item.Hint = path).ToList()
                Assert.Equal(IO.Path.GetFileNameWithoutExtension(path), buttons.Single().Caption)
                Open(form, path, Sub() Click(buttons.Single()))
            End Using
        Finally
            SettingsModule.Settings(SettingKeys.QuickLoadProject2) = ""
        End Try
    End Sub

    ' An encrypted project is saved as data only; the password dialog refuses a wrong password and opens with the right one.
    <Fact>
    Public Sub EncryptedProjectOpensOnlyWithItsPassword()
        Dim path As String = TempFile("project.fastpaste")
        Dim project As New Savepoint(path)
        project.Items.Add(New ClipItem With {.Content = "secret clip", .Name = "Hidden"})
        project.UsesCryptography = True
        project.Password = "right"
        Assert.True(project.Save())
        Assert.Equal("secret clip", project(0).Content)
        Assert.DoesNotContain("secret clip", System.Text.Encoding.UTF8.GetString(File.ReadAllBytes(path)))

        Dim opened As Savepoint = Savepoint.Open(path)
        Assert.True(opened.IsEncrypted)
        Assert.Throws(Of InvalidOperationException)(Function() opened.Items)
        ' Saved again before it is decrypted, it keeps its encrypted data.
        Dim copy As String = TempFile("copy.fastpaste")
        Assert.True(opened.Save(New FileInfo(copy)))
        Assert.True(Savepoint.Open(copy).Decrypt("right"))
        Using dialog As New DecryptSavepointForm With {.Project = opened}
            dialog.Show()
            dialog.PasswordTextBox.Text = "wrong"
            dialog.MyAcceptButton.PerformClick()
            Assert.Equal(DialogResult.None, dialog.DialogResult)
            Assert.True(opened.IsEncrypted)
            dialog.PasswordTextBox.Text = "right"
            dialog.MyAcceptButton.PerformClick()
            Assert.Equal(DialogResult.OK, dialog.DialogResult)
        End Using
        Assert.True(opened.IsDecrypted)
        Assert.Equal("Hidden", opened(0).Name)
        Assert.Equal("secret clip", opened(0).Content)
    End Sub

    ' The published page lists each clip that holds something with its number, name and hotkey, saved as .html.
    <Fact>
    Public Sub PublishSavesEachClipNumberNameAndHotkey()
        Dim path As String = TempFile("published.html")
        Using form As MainForm = OpenMainForm()
            form.Show()
            form.CurrentProject(0).Content = "first"
            form.CurrentProject(2).Content = "third"
            form.CurrentProject(2).Name = "Named & co"
            Using export As New ExportForm With {.Project = form.CurrentProject}
                export.MySaveFileDialog.InitialDirectory = IO.Path.GetDirectoryName(path)
                export.MySaveFileDialog.FileName = path
                export.Show()
                Using Accept()
                    GetType(ExportForm).GetMethod("MyOkButton_Click", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(export, {Nothing, EventArgs.Empty})
                End Using
                Assert.Equal(DialogResult.OK, export.DialogResult)
            End Using
        End Using
        Dim html As String = File.ReadAllText(path)
        Dim row As String = "<TD class='number'>{0}</TD>" & Environment.NewLine & "<TD class='body'>{1}</TD>" & Environment.NewLine & "<TD class='body'>{2}</TD>"
        Assert.Contains(String.Format(row, 1, "first", "Ctrl+1"), html)
        Assert.Contains(String.Format(row, 3, "Named &amp; co", "Ctrl+3"), html)
        Assert.DoesNotContain("<TD class='number'>2</TD>", html)
    End Sub

    ' A save that fails leaves the project unsaved, and Yes in the save prompt then stops the next step.
    <Fact>
    Public Sub FailedSaveKeepsTheProjectUnsaved()
        Dim folder As String = TempFile("folder.fastpaste")
        Directory.CreateDirectory(folder)
        Using form As MainForm = OpenMainForm()
            form.Show()
            form.CurrentProject.File = New FileInfo(folder)
            form.CurrentProject.IsDirty = True
            Assert.False(form.Actions.Save())
            Assert.True(form.CurrentProject.IsDirty)
            Using Accept()
                Assert.False(form.Actions.SaveChanges())
            End Using
            form.CurrentProject.IsDirty = False
        End Using
    End Sub

    ' Portable option is refused unless portable; portable and licensed, it copies the program's files from its
    ' folder into a folder named after it (under the test host that folder lacks the program's components).
    <Fact>
    Public Sub DeployCopiesTheProgramOnlyWhenPortableAndLicensed()
        Dim folder As String = IO.Path.GetDirectoryName(TempFile("usb"))
        Dim target As String = IO.Path.Combine(folder, GetType(MainForm).Assembly.GetName().Name)
        Dim files As String() = modMain.GetFilesToDeployToUSB()
        Try
            Using form As MainForm = OpenMainForm()
            form.Show()
                form.DeployFolderBrowserDialog.SelectedPath = folder
                SettingsModule.Settings.Application_IsPortableMode = False
                modMain.FPInfo.Edition = eSTDLEdition.FastPasteProfessional
                Using Accept()
                    form.Actions.Deploy()
                End Using
                Assert.False(Directory.Exists(target))

                SettingsModule.Settings.Application_IsPortableMode = True
                Dim missing As FileNotFoundException
                Using Accept()
                    missing = Assert.Throws(Of FileNotFoundException)(Sub() form.Actions.Deploy())
                End Using
                Assert.Equal(IO.Path.Combine(modMain.GetExecutableDirectory(), files(1)), missing.FileName)
            End Using
            Assert.Equal(File.ReadAllBytes(Application.ExecutablePath), File.ReadAllBytes(IO.Path.Combine(target, files(0))))
        Finally
            SettingsModule.Settings.Application_IsPortableMode = False
            modMain.FPInfo.Edition = eSTDLEdition.FastPasteStandard
        End Try
    End Sub

    ' The recent list's rules: newest first, no repeats, at most MaximumLength, and Save/Load through the registry.
    <Fact>
    Public Sub RecentListMovesRepeatsToTheFrontAndKeepsTheNewest()
        Dim list As New MruList With {.RegistryPath = "ProjectTests" & Guid.NewGuid().ToString("N"), .MaximumLength = 3}
        For Each name As String In {"a", "b", "c", "a", "d"}
            list.Add(name)
        Next
        Assert.Equal({"d", "a", "c"}, list.Items)
        Assert.True(list.Save())
        Dim reloaded As New MruList With {.RegistryPath = list.RegistryPath, .MaximumLength = 3}
        Assert.Equal({"d", "a", "c"}, reloaded.Items)
        reloaded.Remove("a")
        Assert.Equal({"d", "c"}, reloaded.Items)
    End Sub
End Class
