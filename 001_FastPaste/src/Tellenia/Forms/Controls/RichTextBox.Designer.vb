Namespace Tellenia.Forms.Controls
    Partial Class RichTextBox

        Private Sub InitializeComponent()
            Me.SuspendLayout()
            Me.ResumeLayout(False)

        End Sub

    End Class
End Namespace
