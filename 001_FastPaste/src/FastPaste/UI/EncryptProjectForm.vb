' Dialog that turns password protection of the current project on or off and writes the choice
' directly into MainForm.Instance.CurrentProject. The two read-only flags tell the caller which
' action was taken once the dialog closes with OK.
Namespace FastPaste.UI
Public Class EncryptProjectForm
    Private _ProjectEncrypted As Boolean = False
    Private _ProjectDecrypted As Boolean = False

    Public ReadOnly Property ProjectEncrypted As Boolean
        Get
            Return _ProjectEncrypted
        End Get
    End Property


    Public ReadOnly Property ProjectDecrypted As Boolean
        Get
            Return _ProjectDecrypted
        End Get
    End Property

    Public Sub New()
        InitializeComponent()

        ' The checkbox starts from the project's current setting. When this changes its value,
        ' CheckedChanged fires and the password boxes are enabled to match.
        UsePasswordCheckBox.Checked = MainForm.Instance.CurrentProject.UsesCryptography

    End Sub

    Private Sub UsePasswordCheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles UsePasswordCheckBox.CheckedChanged
        PasswordTextBox.Enabled = UsePasswordCheckBox.Checked
        PasswordConfirmationTextBox.Enabled = UsePasswordCheckBox.Checked
    End Sub

    ''' <summary>
    ''' Both fields are checked before deciding, so every error icon is refreshed in one click. The
    ''' dialog closes with OK only when both checks pass.
    ''' </summary>
    Private Sub MyAcceptButton_Click(sender As Object, e As EventArgs) Handles MyAcceptButton.Click
        If UsePasswordCheckBox.Checked Then

            Dim Valid As Boolean = True

            If String.IsNullOrEmpty(PasswordTextBox.Text) Then

                MyErrorProvider.SetError(PasswordTextBox, "Please specify a password.")
                Valid = False

            Else

                MyErrorProvider.SetError(PasswordTextBox, String.Empty)

            End If

            ' An empty password with an empty confirmation passes this check but has already
            ' failed the one above.
            If PasswordTextBox.Text <> PasswordConfirmationTextBox.Text Then
                MyErrorProvider.SetError(PasswordConfirmationTextBox, "Passwords don't match.")
                Valid = False
            Else
                MyErrorProvider.SetError(PasswordConfirmationTextBox, String.Empty)
            End If

            If Valid Then
                With MainForm.Instance.CurrentProject
                    .UsesCryptography = True
                    .Password = PasswordTextBox.Text
                    _ProjectEncrypted = True
                    DialogResult = Windows.Forms.DialogResult.OK
                End With
            End If

        Else
            ' Clears any error icons left from an earlier checked attempt.
            MyErrorProvider.SetError(PasswordTextBox, String.Empty)
            MyErrorProvider.SetError(PasswordConfirmationTextBox, String.Empty)

            ' Only the flag is turned off. The stored Password is left as it was.
            MainForm.Instance.CurrentProject.UsesCryptography = False

            _ProjectDecrypted = True

            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If

    End Sub


End Class
End Namespace
