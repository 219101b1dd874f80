' Collects a name, email and message and sends them as feedback. On load, name and email are
' prefilled from saved settings and focus goes to the first empty field. On send, the email and
' message are checked, name and email are saved back to settings, and the send runs while a
' progress window is shown. Ctrl+Enter in the message box takes the same send path, and a failed
' send opens the support page in the system browser.
Imports System.Windows.Forms

Namespace FastPaste.UI
Public Class ContactForm
    Private Sub ContactForm_Load(sender As Object, e As EventArgs) Handles Me.Load

        txtName.Text = SettingsModule.Settings.ContactForm_Name
        txtEmail.Text = SettingsModule.Settings.ContactForm_Email

        ' Focus goes to the first empty field once the form shows.
        If Not String.IsNullOrEmpty(txtName.Text) Then
            If Not String.IsNullOrEmpty(txtEmail.Text) Then
                Me.ActiveControl = txtMessage
            Else
                Me.ActiveControl = txtEmail
            End If
        Else
            Me.ActiveControl = txtName
        End If

    End Sub

    Private Sub btnSend_Click(sender As Object, e As EventArgs) Handles btnSend.Click
        If Not EmailValidator.ValidateEmailAddress(txtEmail.Text) Then
            MsgBox("Invalid email address.", MsgBoxStyle.Exclamation)
            txtEmail.Focus()
            Return
        ElseIf txtMessage.Text.Trim().Length < 3 Then
            MsgBox("Please enter a meaningful message.", MsgBoxStyle.Exclamation)
            txtMessage.Focus()
            Return
        End If

        ' Settings are saved before sending, so they persist even if the send fails.
        SettingsModule.Settings.ContactForm_Name = txtName.Text
        SettingsModule.Settings.ContactForm_Email = txtEmail.Text

        Dim success As Boolean
        Using f As New ProgressForm
            f.ShowProgress = False
            modWaitCursor.ShowWaitCursor(False)
            f.Message = "Sending message..."
            f.Show()
            ' The send runs synchronously. The progress window closes and the wait cursor is
            ' removed only after it returns.
            success = FeedbackSender.SendFeedback(txtMessage.Text, txtEmail.Text, txtName.Text, FeedbackSender.FeedbackTarget.Primary)
            f.Close()
            modWaitCursor.RemoveWaitCursor()
        End Using

        If success Then
            MsgBox("Thank you for your feedback. It will be reviewed as soon as possible.", MsgBoxStyle.Information)
            Me.Close()
            Return
        Else
            MsgBox("Sorry, some unexpected issue happened. It is recommended you use the Support page in the website.", MsgBoxStyle.Critical)
            ' Both arguments are Nothing; the handler ignores them.
            lblSupportSection_LinkClicked(Nothing, Nothing)
        End If

        ' Reached only after a failed send. The form stays open with its text kept, and Cancel is
        ' relabelled so the user can dismiss it.
        btnCancel.Text = "Close"
        btnCancel.Focus()
    End Sub

    Private Sub txtMessage_KeyDown(sender As Object, e As KeyEventArgs) Handles txtMessage.KeyDown
        ' The check requires Control alone, so Ctrl+Shift+Enter does not send. Suppressing the key
        ' press keeps Enter from inserting a newline.
        If ModifierKeys = Keys.Control AndAlso e.KeyCode = Keys.Enter Then
            e.Handled = True
            e.SuppressKeyPress = True
            btnSend_Click(Nothing, Nothing)
        End If
    End Sub

    Private Sub lblSupportSection_LinkClicked(sender As Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblSupportSection.LinkClicked
        Utils.SystemBrowser.OpenUrl("https://support.example/")
    End Sub

End Class

End Namespace
