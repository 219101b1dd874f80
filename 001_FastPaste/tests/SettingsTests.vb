Imports System.Drawing
Imports System.Windows.Forms
Imports Tellenia.Utils

''' <summary>Settings are kept by PortableSettingsProvider in a file beside the program.</summary>
Public Class SettingsTests
    <Fact>
    Public Sub SavedSettingsComeBackAfterReload()
        Dim project As String = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".fp")
        Dim file As String = IO.Path.Combine(My.Paths.ApplicationDirectory, "App.config")
        ' A file that is no settings file is read as empty and written over.
        IO.File.WriteAllText(file, "not settings")
        Dim settings As New My.MySettings()
        settings.ClipDetailForm_Location = New Point(12, 34)
        settings.Options_ClipGrid_Rows = 15D
        settings.Options_DockStyle = Tellenia.Interop.DockStyle.Right
        settings.TrialEdition = FastPaste.eSTDLEdition.FastPasteProfessional
        settings(SettingKeys.QuickLoadProject3) = project
        settings.Options_ShowHideHotkey = New KeyInfo(Keys.F7, True, False, True, False)
        settings.Save()
        Assert.True(IO.File.Exists(file))

        Dim reloaded As New My.MySettings()
        Assert.Equal(New Point(12, 34), reloaded.ClipDetailForm_Location)
        Assert.Equal(15D, reloaded.Options_ClipGrid_Rows)
        Assert.Equal(Tellenia.Interop.DockStyle.Right, reloaded.Options_DockStyle)
        Assert.Equal(FastPaste.eSTDLEdition.FastPasteProfessional, reloaded.TrialEdition)
        Assert.Equal(project, reloaded(SettingKeys.QuickLoadProject3))
        Assert.Equal(New KeyInfo(Keys.F7, True, False, True, False), reloaded.Options_ShowHideHotkey)
        ' the other tests start from the defaults
        IO.File.Delete(file)
        My.Settings.Reload()
    End Sub
End Class
