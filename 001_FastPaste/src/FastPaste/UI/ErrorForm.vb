Namespace FastPaste.UI
''' <summary>
''' Error dialog with two modes. Exception mode always ends in a restart or exit. Assertion mode can
''' return to the caller.
''' </summary>
Public Class ErrorForm
    Inherits System.Windows.Forms.Form

#Region " Private State "

    Private Enum DisplayMode
        Exception
        Assertion
    End Enum

    Dim mbeBehaviour As DisplayMode
    Dim mblnWasAlreadyVisible As Boolean = False

#End Region

#Region " Public Interface "

    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Public Sub DisplayException()
        ' This will display the error form in exception handling mode. When in exception
        ' handling mode this form will display an error and exit or restart the program.
        Me.mbeBehaviour = DisplayMode.Exception
        ' The result is ignored because closing in this mode never returns control normally.
        Me.ShowDialog()
    End Sub

    Public Function DisplayAssertion() As System.Windows.Forms.DialogResult
        ' This will display the error form in assertion handling mode. When in
        ' assertion handling mode this form will display an error and optionally exit
        ' the application and return.

        Me.mbeBehaviour = DisplayMode.Assertion
        ' Only the Continue button returns OK, through its DialogResult. Escape, the title bar and
        ' a successful submit close through Close() and return Cancel.
        Return Me.ShowDialog()

    End Function

#End Region

#Region " Form Events "

    Private Sub ErrorForm_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) _
        Handles Me.FormClosed

        DoFormClosed()

    End Sub

    Private Sub ErrorForm_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) _
        Handles Me.KeyDown

        ' Close the form if escape is pressed.
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If

    End Sub

    Private Sub ErrorForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles Me.Load

        ' Setup the form differently based on which mode we're operating in.
        Select Case Me.mbeBehaviour

            Case DisplayMode.Assertion

                ' The Continue button stays hidden in assertion mode until a submit fails. Until
                ' then the dialog can only be closed by Escape, the title bar or a successful
                ' submit.
                Me.btnClose.Visible = False
                Me.btnClose.Text = "Continue"
                Me.FormHeader.HeaderText = "An Unexpected Condition Has Occurred"
                Me.FormHeader.Picture = My.Resources.Warning_48
                Me.chkRestart.Visible = True
                Me.chkRestart.Checked = False
                ' Stays disabled until Exit is ticked; see chkExit_CheckedChanged.
                Me.chkRestart.Enabled = False
                Me.chkExit.Visible = True
                Me.chkExit.Checked = False
                System.Media.SystemSounds.Asterisk.Play()

            Case DisplayMode.Exception

                Me.FormHeader.HeaderText = "An Unexpected Error Has Occurred"
                Me.FormHeader.Picture = My.Resources.Error_Round_Red_48
                Me.chkExit.Visible = False
                Me.chkRestart.Enabled = True
                Me.chkRestart.Visible = True

                ' Offer a restart if the application exited normally last time.
                Me.chkRestart.Checked = modError.ApplicationExitedOkLastTime
                System.Media.SystemSounds.Hand.Play()

        End Select

        ' Load the user's email address.
        Try
            Me.txtEmail.Text = SettingsModule.Settings.ContactForm_Email

            If Me.txtEmail.Text.Trim = "" Then
                Me.txtEmail.Text = "someone@example.com"
            End If
        Catch ex As Exception
            modMain.TraceListener.WriteLine("Error while loading email setting. " & ex.ToString)
            'Trap any errors with settings and continue.
        End Try

    End Sub

#End Region

#Region " Private Methods "

    Private Sub DoFormClosed()
        ' Perform actions taken when the form is closed.

        Select Case Me.mbeBehaviour

            Case DisplayMode.Assertion

                ' Restart needs Exit as well, so a ticked Restart on its own never ends the
                ' application.
                If Me.chkExit.Checked AndAlso Me.chkRestart.Checked Then

                    ' Restart the application.
                    modWaitCursor.ShowWaitCursor(False)
                    modError.RestartApplication()

                ElseIf Me.chkExit.Checked = True Then

                    ' Exit the application.
                    modWaitCursor.ShowWaitCursor(False)
                    modError.KillApplication()

                Else

                    ' Return back to the calling code.
                    Me.Hide()

                    ' Bring the main form back into view if it is still available.
                    If Me.mblnWasAlreadyVisible Then
                        If frmMainIsAvailable() Then
                            modMain.frmMainInstance.TopMost = True           'to force into focus
                            NativeWindowApi.SetWindowPos(modMain.frmMainInstance)
                        End If
                    End If

                End If

            ' Exception mode has no path back to the caller. Every close, whether by Escape, the
            ' title bar or a successful submit, either restarts or ends the application.
            Case Else

                modWaitCursor.ShowWaitCursor(False)

                If Me.chkRestart.Checked = True Then

                    ' Restart the application.
                    modError.RestartApplication()

                Else

                    ' Close the application.
                    modError.KillApplication()

                End If

        End Select
    End Sub

    ''' <summary>
    ''' Also rejects a form that is part-way through disposal, not only one already disposed.
    ''' </summary>
    Private Function frmMainIsAvailable() As Boolean
        ' Check that the main form exists and has not been disposed.
        If modMain.frmMainInstance Is Nothing OrElse
            modMain.frmMainInstance.IsDisposed OrElse
            modMain.frmMainInstance.Disposing Then
            Return False
        End If

        Return True
    End Function

#End Region

    ''' <summary>
    ''' Restart is only offered together with Exit: ticking Exit enables and ticks Restart, and
    ''' unticking it clears and disables Restart again. DoFormClosed restarts in assertion mode only
    ''' when both boxes are ticked.
    ''' </summary>
    Private Sub chkExit_CheckedChanged(sender As Object, e As EventArgs) Handles chkExit.CheckedChanged
        Me.chkRestart.Enabled = Me.chkExit.Checked
        Me.chkRestart.Checked = Me.chkExit.Checked
    End Sub

    Private Sub lblDebugInfo_LinkClicked(sender As System.Object, e As System.EventArgs) Handles lblDebugInfo.LinkClicked

        Try

            Using frmDebug As New Form

                With frmDebug

                    .SuspendLayout()
                    .ClientSize = New System.Drawing.Size(450, 350)
                    .FormBorderStyle = System.Windows.Forms.FormBorderStyle.Sizable
                    .MaximizeBox = True
                    .MinimizeBox = False
                    .ShowIcon = False
                    .ShowInTaskbar = False
                    .StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
                    .Text = "Debug Information"
                    .KeyPreview = True
                    ' KeyPreview lets the debug form see Escape and Ctrl+A before the read-only
                    ' textbox does.
                    AddHandler .KeyDown, AddressOf KeyDownEventHandler

                    ' Add the textbox
                    Dim txtDebugInfo As New System.Windows.Forms.TextBox

                    With txtDebugInfo

                        .Name = "DebugInfo"
                        .Multiline = True
                        .ScrollBars = System.Windows.Forms.ScrollBars.Both
                        .ReadOnly = True
                        .Dock = System.Windows.Forms.DockStyle.Fill
                        .Text = modError.GenerateErrorReport(Me.txtEmail.Text, Me.txtReport.Text)
                        ' Select the whole report.
                        .SelectionStart = 0
                        .SelectionLength = .TextLength

                    End With

                    ' Add and show the textbox
                    .Controls.Add(txtDebugInfo)

                    .ResumeLayout(False)
                    .PerformLayout()

                    Try

                        ' Show the error report.
                        .ShowDialog(Me)

                    Catch ex As Exception

                        Trace.WriteLine("Failed to generate an error report.")
                        Trace.WriteLine(ex.ToString)
                        Trace.WriteLine("")
                        Trace.WriteLine("")
                        ' Rethrows to the outer Catch, which shows the message to the user. A
                        ' failure in GenerateErrorReport skips this trace and goes straight to the
                        ' outer Catch.
                        Throw

                    End Try

                End With

            End Using

        Catch ex As Exception
            MsgBox("An error occurred while generating the error report:" & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Shared and driven only by sender, so the handler holds no reference to this form and works
    ''' for any form that contains a "DebugInfo" textbox.
    ''' </summary>
    Private Shared Sub KeyDownEventHandler(sender As Object, e As System.Windows.Forms.KeyEventArgs)

        ' Close the dialog if escape is pressed.
        If e.KeyCode = System.Windows.Forms.Keys.Escape Then

            CType(sender, Form).Close()

        ElseIf e.KeyCode = System.Windows.Forms.Keys.A Then

            ' Select all of the text.
            If e.Modifiers = System.Windows.Forms.Keys.Control Then

                ' This lookup depends on the name "DebugInfo" set on the textbox. If either is
                ' renamed, the lookup finds nothing and Ctrl+A throws.
                CType(CType(sender, Form).Controls("DebugInfo"), TextBox).SelectAll()

            End If

        End If

    End Sub

    Private Sub btnSubmit_Click(sender As System.Object, e As System.EventArgs) Handles btnSubmit.Click
        ' Submit the report.

        Dim blnOK As Boolean

        ' Show a wait cursor.
        modWaitCursor.ShowWaitCursor(False)

        ' Display a progress form
        Using frmWait As New ProgressForm

            frmWait.ShowProgress = False
            frmWait.Message = "Attempting to submit report..."
            frmWait.Show(Me)
            frmWait.Refresh()

            ' Send the user's error report.
            blnOK = FeedbackSender.SendFeedback(
                modError.GenerateErrorReport(Me.txtEmail.Text,
                                             Me.txtReport.Text),
                    Me.txtEmail.Text,
                    "Bug report",
                    FeedbackSender.FeedbackTarget.Secondary)
            frmWait.Close()

        End Using

        ' Remove the mouse's wait cursor.
        modWaitCursor.RemoveWaitCursor()

        If blnOK = True Then

            ' Display a message confirming success.
            MsgBox("Your error report has been sent. Thank you for making FastPaste better!" & vbNewLine & vbNewLine &
                    "We have been notified about this problem and will address this error as soon as possible. Thank you for your patience.", MsgBoxStyle.Information)
            ' Closing raises FormClosed, so in exception mode a successful submit goes on to
            ' restart or end the application.
            Close()

        Else

            MsgBox("There was a problem submitting your error report. Please try again later.", MsgBoxStyle.Exclamation)
            ' After a failed send the Continue button is shown, so an assertion dialog can be
            ' dismissed without submitting.
            Me.btnClose.Visible = True

        End If

        ' The email is saved whether or not the send succeeded.
        Try
            ' Remember this email address for the next time this form opens.
            SettingsModule.Settings.ContactForm_Email = Me.txtEmail.Text

        Catch ex As Exception
            modMain.TraceListener.WriteLine("Error while saving email setting. " & ex.ToString)
            'Trap any errors with settings and continue

        End Try
    End Sub

    Private Sub btnCopyToClipboard_Click(sender As System.Object, e As System.EventArgs) _
        Handles btnCopyToClipboard.Click

        ' Copy the error report to the clipboard.
        Try

            ' The report is built again from the current textbox contents, so it includes any
            ' edits made since the debug view was opened.
            System.Windows.Forms.Clipboard.SetText(
                modError.GenerateErrorReport(Me.txtEmail.Text,
                                             Me.txtReport.Text))

        Catch ex As Exception

            MsgBox("An error occurred while attempting to copy the error report to the clipboard:" &
                ex.Message)

        End Try

    End Sub

End Class
End Namespace
