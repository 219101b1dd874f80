Imports System.Configuration
Imports System.Reflection
Imports System.Windows.Forms
Imports DevExpress.XtraBars
Imports FastPaste.Model
Imports FastPaste.UI

''' <summary>What the tests of the main window share: the window as the start makes it, a menu click and waiting for its work.</summary>
Friend Module MainFormHost

    Friend Const Flags As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance

    ''' <summary>The main window as the start makes it, with the given project (else a new one) loaded.</summary>
    Friend Function OpenMainForm(Optional projectFile As String = Nothing) As MainForm
        ' The windows of earlier tests are gone: their settings watchers stop listening.
        GetType(ApplicationSettingsBase).GetField("SettingsSaving", Flags).SetValue(SettingsModule.Settings, Nothing)
        ' Every clip has its default hotkey.
        SettingsModule.Settings.Application_ClipHotkeys = ""
        ForgetClipHotkeys()
        Dim form As New MainForm()
        form.OpenProject(projectFile)
        WaitFor(Function() Not form.OpenProjectBackgroundWorker.IsBusy AndAlso form.IsProjectOpened AndAlso form.ClipTable.Items Is form.CurrentProject.Items)
        Return form
    End Function

    ''' <summary>Drops the clip hotkeys that ClipItemShortcuts keeps, so the next read parses the setting again.</summary>
    Friend Sub ForgetClipHotkeys()
        GetType(ClipItemShortcuts).GetField("m_shortcuts", BindingFlags.NonPublic Or BindingFlags.Static).SetValue(Nothing, Nothing)
    End Sub

    ''' <summary>Lets the window work (the load worker reports through it) until done holds.</summary>
    Friend Sub WaitFor(done As Func(Of Boolean))
        Dim until As DateTime = DateTime.Now.AddSeconds(20)
        Do
            Application.DoEvents()
        Loop While Not done() AndAlso DateTime.Now < until
    End Sub

    ''' <summary>Accepts each dialog that opens (file dialogs, message boxes) with its default button, as Enter does.</summary>
    Friend Function Accept() As Timer
        Dim timer As New Timer With {.Interval = 300}
        AddHandler timer.Tick, Sub()
                                   For Each dialog As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                       If dialog.Modal AndAlso dialog.AcceptButton IsNot Nothing Then dialog.AcceptButton.PerformClick()
                                   Next
                               End Sub
        timer.Start()
        Return timer
    End Function

    ''' <summary>Clicks a menu or toolbar item.</summary>
    Friend Sub Click(item As BarItem)
        GetType(BarItem).GetMethod("OnClick", Flags).Invoke(item, New Object() {Nothing})
    End Sub
End Module
