Namespace FastPaste.UI
''' <summary>
''' Asks the password of an encrypted project and decrypts it. The dialog ends with OK only when
''' Project was decrypted; Cancel leaves it encrypted.
''' </summary>
Public Class DecryptSavepointForm

    Private _Project As Model.Savepoint = Nothing

    Public Property Project As Model.Savepoint
        Get
            Return _Project
        End Get
        Set(value As Model.Savepoint)
            _Project = value
            If value IsNot Nothing AndAlso value.File IsNot Nothing Then
                FormHeader.SubText = "The project " & value.File.Name & " is protected by a password."
            End If
        End Set
    End Property

    Private Sub MyAcceptButton_Click(sender As Object, e As EventArgs) Handles MyAcceptButton.Click
        If Project.Decrypt(PasswordTextBox.Text) Then
            MyErrorProvider.SetError(PasswordTextBox, String.Empty)
            Me.DialogResult = Windows.Forms.DialogResult.OK
        Else
            ' A wrong password keeps the dialog open for another try.
            MyErrorProvider.SetError(PasswordTextBox, "The password is not correct.")
            PasswordTextBox.SelectAll()
            PasswordTextBox.Focus()
        End If
    End Sub

End Class
End Namespace
