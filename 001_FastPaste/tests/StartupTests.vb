Imports System.Net
Imports System.Windows.Forms
Imports Microsoft.Win32
Imports FastPaste
Imports FastPaste.UI

''' <summary>The start's own pieces, the error report, the contact form and the quick guide.</summary>
Public Class StartupTests

    ''' <summary>Closes the message boxes that the forms under test open.</summary>
    Private Shared Function CloseMessageBoxes() As Timer
        Dim timer As New Timer With {.Interval = 200}
        AddHandler timer.Tick, Sub()
                                   For Each box As Form In Application.OpenForms.Cast(Of Form)().Where(Function(f) f.GetType().Name = "MessageBoxForm").ToList()
                                       box.Close()
                                   Next
                               End Sub
        timer.Start()
        Return timer
    End Function

    <Fact>
    Public Sub CommandLineStartsMinimizedAndNamesTheProject()
        Dim plain As modMain.stProgramStartupParams = modMainStartup.ProcessCommandLineArgs({"App.exe"})
        Assert.False(plain.Minimized)
        Assert.Null(plain.DatabaseFile)
        For Each flag As String In {"-minimized", "NOWINDOW", "-nowindow"}
            Assert.True(modMainStartup.ProcessCommandLineArgs({"App.exe", flag}).Minimized)
        Next
        Dim withProject As modMain.stProgramStartupParams = modMainStartup.ProcessCommandLineArgs({"App.exe", "-other", "/tmp/a.fastpaste", "/tmp/b.fastpaste"})
        Assert.False(withProject.Minimized)
        Assert.Equal("/tmp/a.fastpaste", withProject.DatabaseFile)
    End Sub

    <Fact>
    Public Sub AutostartRunValueFollowsTheOption()
        Dim command As String = """" & My.Paths.ApplicationPath & """"
        For Each enabled As Boolean In {True, False}
            SettingsModule.Settings.Options_Autostart = enabled
            ' As the start passes it on.
            Assert.True(StartupRegistry.TrySetStartup("FastPaste", command, True, SettingsModule.Settings.Options_Autostart))
            Using run As RegistryKey = Registry.CurrentUser.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Run")
                Assert.Equal(If(enabled, command, Nothing), run.GetValue("FastPaste"))
            End Using
        Next
    End Sub

    <Fact>
    Public Sub ErrorReportOffersRestartAfterAGoodExitAndCopiesTheReport()
        ' Main sets up the trace that the report carries.
        If modMain.TraceListener Is Nothing Then modMain.TraceListener = New clsStringTraceListener
        For Each exitedOk As Boolean In {True, False}
            modError.Initialize(exitedOk)
            ' Shown as DisplayException shows it, without a modal loop.
            Dim report As New ErrorForm
            report.Show()
            Assert.Equal(exitedOk, report.chkRestart.Checked)
            report.txtEmail.Text = "ann@example.org"
            report.txtReport.Text = "It broke on start."
            report.btnCopyToClipboard.PerformClick()
            Dim copied As String = Clipboard.GetText()
            Assert.Contains("ann@example.org", copied)
            Assert.Contains("It broke on start.", copied)
            ' Closing in exception mode ends the process; the assertion mode closes back to the caller.
            Dim mode As Reflection.FieldInfo = GetType(ErrorForm).GetField("mbeBehaviour", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
            mode.SetValue(report, [Enum].Parse(mode.FieldType, "Assertion"))
            report.Close()
        Next
    End Sub

    <Fact>
    Public Sub ContactFormRefusesAWrongAddressAndSendsNameAndEmailInTheirFields()
        Dim posts As New List(Of String)
        Using listener As New HttpListener, boxes As Timer = CloseMessageBoxes()
            listener.Prefixes.Add("http://localhost:80/" & StringTable.LookupString(9872).Split("/"c).Last() & "/")
            listener.Start()
            listener.BeginGetContext(Sub(result)
                                         Dim context As HttpListenerContext = listener.EndGetContext(result)
                                         posts.Add(New StreamReader(context.Request.InputStream).ReadToEnd())
                                         Dim accepted As Byte() = Text.Encoding.ASCII.GetBytes(StringTable.LookupString(24315))
                                         context.Response.OutputStream.Write(accepted, 0, accepted.Length)
                                         context.Response.Close()
                                     End Sub, Nothing)
            Using contact As New ContactForm
                contact.Show()
                contact.txtName.Text = "Ann Tester"
                contact.txtEmail.Text = "not an address"
                contact.txtMessage.Text = "The grid is fine."
                contact.btnSend.PerformClick()
                Assert.Empty(posts)
                contact.txtEmail.Text = "ann@example.org"
                contact.btnSend.PerformClick()
                Assert.False(contact.Visible)
            End Using
        End Using
        Assert.Single(posts)
        Assert.Contains(StringTable.LookupString(9558) & "ann%40example.org", posts(0))
        Assert.Contains(StringTable.LookupString(9975) & "Ann%20Tester", posts(0))
    End Sub

    <Fact>
    Public Sub QuickGuideTurnsItsFivePages()
        Using guide As New QuickGuide
            guide.Show()
            For page As Integer = 2 To 5
                guide.NextButton.PerformClick()
                Assert.Equal(page, guide.Page)
            Next
            Assert.False(guide.NextButton.Enabled)
            Assert.True(guide.pnlStep5.Visible)
            Assert.False(guide.pnlStep4.Visible)
            guide.PreviousButton.PerformClick()
            Assert.Equal(4, guide.Page)
            Assert.True(guide.NextButton.Enabled)
        End Using
    End Sub
End Class
