Namespace FastPaste
''' <summary>
''' Shows the help file that FeatureManager names, from the program's folder.
''' </summary>
Public MustInherit Class HelpLauncher

    ''' <summary>
    ''' An empty topic opens the help file at its start.
    ''' </summary>
    Public Shared Sub ShowHelp(ByVal owner As Form, ByVal topic As String)
        Dim helpFile As String = IO.Path.Combine(GetExecutableDirectory(), modFeatureManager.FeatureManager.GetHelpFileName())
        If String.IsNullOrEmpty(topic) Then
            System.Windows.Forms.Help.ShowHelp(owner, helpFile)
        Else
            System.Windows.Forms.Help.ShowHelp(owner, helpFile, HelpNavigator.Topic, topic)
        End If
    End Sub

End Class
End Namespace
