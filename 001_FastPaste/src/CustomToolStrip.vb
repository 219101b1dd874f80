''' <summary>
''' The tool strip of the option pages: Tellenia.Forms.Controls.ToolStrip, whose first click on an
''' inactive window reaches the item.
''' </summary>
Public Class CustomToolStrip
    Inherits Tellenia.Forms.Controls.ToolStrip
End Class
