' Carries settings from an older installation's INI file in the documents folder into My.Settings,
' once per installation. ImportSettings finds the file through GetIniFile and reads each value,
' using the current setting as the default where there is one. It maps the old number encodings
' onto the new option types and converts stored hotkey code and modifier pairs through
' KeyInfoFromIni. Recent files go straight into the main form's MRU list. The imported flag is set
' and the settings saved only at the very end.
Imports System.IO

''' <summary>
''' Imports the settings of an older version of the program from its INI file.
''' </summary>
Friend Module SettingsImporter

    ''' <summary>
    ''' Imports the old settings once, if the old INI file exists.
    ''' </summary>
    ''' <param name="mainForm">The main form, whose recent files list receives the old entries.</param>
    Friend Sub ImportSettings(ByVal mainForm As FastPaste.UI.MainForm)
        Dim iniFileInfo As FileInfo = GetIniFile()

        ' Application_SettingsImported is set only at the end of this sub, so later starts return
        ' here. If an exception ends the import early, the flag stays False and the import runs
        ' again next time.
        If My.Settings.Application_SettingsImported Then
            Return
        End If

        If Not iniFileInfo.Exists Then
            Return
        End If

        Dim ini As FastPaste.Ini.IniFile = New FastPaste.Ini.IniFile(iniFileInfo.FullName)

        ' Autostart
        Dim autostart As Integer = ini.ReadInteger(StringTable.LookupString(9412), StringTable.LookupString(9436), If(My.Settings.Options_Autostart, 1, 0))
        ' The default passed to ReadInteger is the current setting encoded as 1 or 0, so a missing
        ' key leaves the option as it is; any positive value turns it on.
        My.Settings.Options_Autostart = autostart > 0

        Dim startVisible As Integer = ini.ReadInteger(StringTable.LookupString(9412), StringTable.LookupString(9449), If(My.Settings.Options_AutostartMinimized, 0, 1))
        ' The old key stores visibility and the new setting stores the opposite. So startVisible 0
        ' gives True (minimized) and 1 gives False, and the default is encoded inverted to match.
        My.Settings.Options_AutostartMinimized = Not (startVisible > 0)

        ' Autosave
        Dim autosave As Integer = ini.ReadInteger(StringTable.LookupString(18670), StringTable.LookupString(9469), If(My.Settings.Options_AutosaveProjects, 2, 1))
        ' Only 1 means off; 2, 0 or any other number turns autosave on. The default maps True to 2
        ' and False to 1, so a missing key keeps the current value.
        My.Settings.Options_AutosaveProjects = If(autosave = 1, False, True)

        ' Paste method
        Dim pasteMethod As Integer = ini.ReadInteger(StringTable.LookupString(18670), StringTable.LookupString(9461), -1)
        ' Values 1, 2 and 3 map to the three paste methods. The -1 default and any other number
        ' match no case and leave the setting unchanged.
        Select Case pasteMethod
            Case 1
                My.Settings.Options_PasteMethod = FastPaste.Options.PasteMethods.Shift_Insert
            Case 2
                My.Settings.Options_PasteMethod = FastPaste.Options.PasteMethods.Type_Keys
            Case 3
                My.Settings.Options_PasteMethod = FastPaste.Options.PasteMethods.Control_V
        End Select

        ' Topmost
        Dim topmost As Integer = ini.ReadInteger(StringTable.LookupString(18670), StringTable.LookupString(9345), If(My.Settings.Options_MakeTopmost, 1, 0))
        My.Settings.Options_MakeTopmost = topmost > 0

        ' Default project
        Dim projectName As String = ini.ReadValue(StringTable.LookupString(18670), StringTable.LookupString(9375))
        Dim projectFolder As String = ini.ReadValue(StringTable.LookupString(18670), StringTable.LookupString(9378))
        ' This first value stays when the folder is given but does not exist and no file is found
        ' in the documents fallback; the branches below only replace it.
        My.Settings.QuickLoad_DefaultProject = Path.Combine(projectFolder, projectName)

        ' With no folder, Path.Combine returns just the project name. That value is replaced by
        ' the file in the documents subfolder when that file exists.
        If String.IsNullOrEmpty(projectFolder) Then
            Dim defaultProjectPath As String = Path.Combine(Path.Combine(FastPaste.modFiles.SafeGetFolderPath(Environment.SpecialFolder.Personal), StringTable.LookupString(18670)), projectName)
            If File.Exists(defaultProjectPath) Then
                My.Settings.QuickLoad_DefaultProject = defaultProjectPath
            End If
        ElseIf Directory.Exists(projectFolder) Then
            My.Settings.QuickLoad_DefaultProject = Path.Combine(projectFolder, projectName)
        Else
            Dim fallbackProjectPath As String = Path.Combine(Path.Combine(FastPaste.modFiles.SafeGetFolderPath(Environment.SpecialFolder.Personal), StringTable.LookupString(18670)), projectName)
            If File.Exists(fallbackProjectPath) Then
                My.Settings.QuickLoad_DefaultProject = fallbackProjectPath
            End If
        End If

        ' After paste action
        Dim minimizeAfterPaste As Integer = ini.ReadInteger(StringTable.LookupString(18670), StringTable.LookupString(9397), 0)
        Dim hideAfterPaste As Integer = ini.ReadInteger(StringTable.LookupString(18670), StringTable.LookupString(9284), 0)
        ' Minimize wins when both old flags are set; with neither set, the action becomes Noop.
        If minimizeAfterPaste > 0 Then
            My.Settings.Options_AfterPasteAction = FastPaste.Options.AfterPasteActions.Minimize
        ElseIf hideAfterPaste > 0 Then
            My.Settings.Options_AfterPasteAction = FastPaste.Options.AfterPasteActions.Hide
        Else
            My.Settings.Options_AfterPasteAction = FastPaste.Options.AfterPasteActions.Noop
        End If

        ' Autopaste
        Dim autopaste As Integer = ini.ReadInteger(StringTable.LookupString(18670), StringTable.LookupString(9311), If(My.Settings.Options_EnableAutopaste, 1, 0))
        My.Settings.Options_EnableAutopaste = autopaste > 0
        ' One old key drives both autopaste settings.
        My.Settings.Options_EnableAutopasteForHotkeys = autopaste > 0

        ' Sentence case
        Dim keepCapitals As Integer = ini.ReadInteger(StringTable.LookupString(18670), StringTable.LookupString(9321), If(My.Settings.Options_KeepCapitalsWhenSentenceCase, 1, 0))
        My.Settings.Options_KeepCapitalsWhenSentenceCase = keepCapitals > 0

        ' Recent files
        Dim recentFiles As List(Of String) = New List(Of String)
        ' Reads ten numbered entries in order; empty ones are dropped before they reach the MRU
        ' manager.
        For index As Integer = 1 To 10
            recentFiles.Add(ini.ReadValue(StringTable.LookupString(18670), StringTable.LookupString(9341) & CStr(index)))
        Next

        For Each recentFile As String In recentFiles
            If Not String.IsNullOrEmpty(recentFile) Then
                mainForm.MyMruManager.Add(recentFile)
            End If
        Next

        ' Shortcut keys
        For index As Integer = 1 To 10
            Dim keyValue As String = ini.ReadValue(StringTable.LookupString(9227), StringTable.LookupString(9240) & CStr(index))
            ' Only non-empty entries overwrite a setting, so missing keys keep the current
            ' shortcut.
            If Not String.IsNullOrEmpty(keyValue) Then
                Dim settingKey As String = ShortcutKeys.BuildSettingKey(index)
                My.Settings(settingKey) = keyValue
            End If
        Next

        ' Hotkeys
        Dim hotkeys As Dictionary(Of String, String) = New Dictionary(Of String, String) From {
            {StringTable.LookupString(9236), StringTable.LookupString(28867)},
            {StringTable.LookupString(9261), StringTable.LookupString(28906)},
            {StringTable.LookupString(9274), StringTable.LookupString(28827)},
            {StringTable.LookupString(9270), StringTable.LookupString(28915)}
        }

        ' Each pair maps an old key prefix to a setting name, and the code and modifiers are read
        ' under that prefix plus two suffixes. The result is assigned even when both are missing,
        ' which gives a key info with key code 0 and no modifiers.
        For Each hotkey As KeyValuePair(Of String, String) In hotkeys
            Dim hotkeyCode As Integer = ini.ReadInteger(StringTable.LookupString(1948), hotkey.Key & StringTable.LookupString(9666), 0)
            Dim hotkeyModifiers As Integer = ini.ReadInteger(StringTable.LookupString(1948), hotkey.Key & StringTable.LookupString(9670), 0)
            Dim hotkeyInfo As Tellenia.Utils.KeyInfo = KeyInfoFromIni(hotkeyCode, hotkeyModifiers)
            My.Settings(hotkey.Value) = hotkeyInfo
        Next

        ' Clip item shortcuts
        For index As Integer = 1 To 30
            Dim itemKeyCode As Integer = ini.ReadInteger(StringTable.LookupString(1948), StringTable.LookupString(20098) & CStr(index) & StringTable.LookupString(9666), 0)
            Dim itemModifiers As Integer = ini.ReadInteger(StringTable.LookupString(1948), StringTable.LookupString(20098) & CStr(index) & StringTable.LookupString(9670), 0)
            Dim itemShortcut As Tellenia.Utils.KeyInfo = KeyInfoFromIni(itemKeyCode, itemModifiers)
            Dim defaultShortcut As Tellenia.Utils.KeyInfo = FastPaste.Model.ClipItemShortcuts.GetDefaultShortcut(index)
            ' Of the thirty clip item shortcuts, only those that differ from the default by
            ' KeyInfo.Equals are stored.
            If Not itemShortcut.Equals(defaultShortcut) Then
                FastPaste.Model.ClipItemShortcuts.SetShortcut(index, itemShortcut)
            End If
        Next

        ' Set last, so the import counts as done only after every section above has run.
        My.Settings.Application_SettingsImported = True
        My.Settings.Save()
    End Sub

    ''' <summary>
    ''' Creates a key info from a key code and the modifier flags stored in the INI file.
    ''' </summary>
    Private Function KeyInfoFromIni(ByVal keyCode As Integer, ByVal modifiers As Integer) As Tellenia.Utils.KeyInfo
        ' Bit 2 is Control, 4 is Shift, 1 is Alt and 8 is Windows; other bits are ignored. For
        ' modifiers 6, Control and Shift are set and Alt and Windows are not.
        Dim control As Integer = modifiers And 2
        Dim shift As Integer = modifiers And 4
        Dim alt As Integer = modifiers And 1
        Dim windows As Integer = modifiers And 8

        Return New Tellenia.Utils.KeyInfo(CType(keyCode, Keys), control <> 0, shift <> 0, alt <> 0, windows <> 0)
    End Function

    ''' <summary>
    ''' Gets the INI file of the older version.
    ''' </summary>
    Private Function GetIniFile() As FileInfo
        ' Combines the documents folder, a subfolder and the file name. FileInfo does not require
        ' the file to exist, so the caller checks Exists.
        Dim documentsFolder As String = FastPaste.modFiles.SafeGetFolderPath(Environment.SpecialFolder.Personal)
        Dim iniPath As String = Path.Combine(Path.Combine(documentsFolder, StringTable.LookupString(18670)), StringTable.LookupString(9690))

        Return New FileInfo(iniPath)
    End Function

End Module
