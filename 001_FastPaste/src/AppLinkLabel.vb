''' <summary>
''' The link label of the application's dialogs, with the system hand cursor of
''' Tellenia.Forms.Controls.LinkLabel.
''' </summary>
Public Class AppLinkLabel
    Inherits Tellenia.Forms.Controls.LinkLabel
End Class
