''' <summary>
''' The ten quick-load project slots: their setting names, hotkeys (Ctrl+Alt+1 to Ctrl+Alt+9 and
''' Ctrl+Alt+0 for slot 10) and stored project paths.
''' </summary>
Public MustInherit Class ShortcutKeys

    Private Shared ReadOnly SettingNames As String() = {
        SettingKeys.QuickLoadProject1, SettingKeys.QuickLoadProject2, SettingKeys.QuickLoadProject3,
        SettingKeys.QuickLoadProject4, SettingKeys.QuickLoadProject5, SettingKeys.QuickLoadProject6,
        SettingKeys.QuickLoadProject7, SettingKeys.QuickLoadProject8, SettingKeys.QuickLoadProject9,
        SettingKeys.QuickLoadProject10}

    ''' <summary>
    ''' The setting name of slot 1 to 10.
    ''' </summary>
    Public Shared Function BuildSettingKey(ByVal index As Integer) As String
        Return SettingNames(index - 1)
    End Function

    Public Shared Function GetKeyInfo(ByVal index As Integer) As Tellenia.Utils.KeyInfo
        Return New Tellenia.Utils.KeyInfo(Tellenia.Utils.KeyInfo.NumberToKey(index Mod 10), True, False, True, False)
    End Function

    ''' <summary>
    ''' The project path stored in the slot, or Nothing when the slot is empty.
    ''' </summary>
    Public Shared Function GetSettingValue(ByVal index As Integer) As String
        Dim value As Object = SettingsModule.Settings(BuildSettingKey(index))
        If value Is Nothing OrElse String.IsNullOrEmpty(value.ToString()) Then Return Nothing
        Return value.ToString()
    End Function

End Class
