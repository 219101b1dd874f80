''' <summary>
''' The text box with a placeholder that the forms and ShortcutTextBox use. The work is done by
''' Tellenia.Forms.Controls.TextBox.
''' </summary>
Public Class PlaceholderTextBox
    Inherits Tellenia.Forms.Controls.TextBox
End Class
