''' <summary>
''' Defines the string names under which the program's settings are stored and read, as Friend
''' constants, so every part of the assembly uses the same spelling for each key. Most keys begin
''' with "Options_", and the quick-load slots begin with "QuickLoad_". Because these are Const
''' values, each use is replaced by its literal string at compile time, so a changed value takes
''' effect wherever the constant is referenced.
''' </summary>
Friend Module SettingKeys
    Public Const Autostart As String = "Options_Autostart"
    Public Const AutostartMinimized As String = "Options_AutostartMinimized"
    Public Const AutosaveProjects As String = "Options_AutosaveProjects"
    Public Const HideWhenClosed As String = "Options_HideWhenClosed"
    Public Const HideWhenMinimized As String = "Options_HideWhenMinimized"
    Public Const HideOnEsc As String = "Options_HideOnEsc"

    Public Const EnableAutopaste As String = "Options_EnableAutopaste"
    Public Const EnableAutopasteForHotkeys As String = "Options_EnableAutopasteForHotkeys"
    Public Const PasteMethod As String = "Options_PasteMethod"
    Public Const AfterPasteAction As String = "Options_AfterPasteAction"

    ''' <summary>
    ''' Each hotkey has two keys, an "...Enabled" flag and the hotkey itself, so whether a hotkey is
    ''' active is stored apart from which keys it uses.
    ''' </summary>
    Public Const ShowHideHotkeyEnabled As String = "Options_ShowHideHotkeyEnabled"
    Public Const ShowHideHotkey As String = "Options_ShowHideHotkey"
    Public Const GlobalMenuHotkeyEnabled As String = "Options_GlobalMenuHotkeyEnabled"
    Public Const GlobalMenuHotkey As String = "Options_GlobalMenuHotkey"
    Public Const PasteMenuHotkeyEnabled As String = "Options_PasteMenuHotkeyEnabled"
    Public Const PasteMenuHotkey As String = "Options_PasteMenuHotkey"
    Public Const PasteNextHotkeyEnabled As String = "Options_PasteNextHotkeyEnabled"
    Public Const PasteNextHotkey As String = "Options_PasteNextHotkey"
    Public Const PastePreviousHotkeyEnabled As String = "Options_PastePreviousHotkeyEnabled"
    Public Const PastePreviousHotkey As String = "Options_PastePreviousHotkey"

    ''' <summary>
    ''' The ten numbered slots run from 1 to 10 in both the constant names and their strings, with
    ''' no zero slot and no zero padding; the default project has its own separate key.
    ''' </summary>
    Public Const QuickLoadProject1 As String = "QuickLoad_Project1"
    Public Const QuickLoadProject2 As String = "QuickLoad_Project2"
    Public Const QuickLoadProject3 As String = "QuickLoad_Project3"
    Public Const QuickLoadProject4 As String = "QuickLoad_Project4"
    Public Const QuickLoadProject5 As String = "QuickLoad_Project5"
    Public Const QuickLoadProject6 As String = "QuickLoad_Project6"
    Public Const QuickLoadProject7 As String = "QuickLoad_Project7"
    Public Const QuickLoadProject8 As String = "QuickLoad_Project8"
    Public Const QuickLoadProject9 As String = "QuickLoad_Project9"
    Public Const QuickLoadProject10 As String = "QuickLoad_Project10"
    Public Const QuickLoadDefaultProject As String = "QuickLoad_DefaultProject"

    Public Const MakeTopmost As String = "Options_MakeTopmost"
    Public Const EnableDocking As String = "Options_EnableDocking"
    Public Const DockStyle As String = "Options_DockStyle"

    ''' <summary>
    ''' This key uses a "MainWindow_" prefix instead of "Options_".
    ''' </summary>
    Public Const MainWindowShowToolbar As String = "MainWindow_ShowToolbar"
    Public Const ClipGridShowNumbers As String = "Options_ClipGrid_ShowNumbers"
    Public Const ClipGridButtonStyle As String = "Options_ClipGrid_ButtonStyle"
    Public Const ClipGridRows As String = "Options_ClipGrid_Rows"
    Public Const ClipGridColumns As String = "Options_ClipGrid_Columns"
    ''' <summary>
    ''' Unlike the other clip-grid keys, this one has no "Options_" prefix, so its string is
    ''' "ClipGrid_MoveModeEnabled".
    ''' </summary>
    Public Const ClipGridMoveModeEnabled As String = "ClipGrid_MoveModeEnabled"

    Public Const KeepCapitalsWhenSentenceCase As String = "Options_KeepCapitalsWhenSentenceCase"
End Module
