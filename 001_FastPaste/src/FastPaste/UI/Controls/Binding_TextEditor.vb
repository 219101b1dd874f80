Namespace FastPaste.UI.Controls
''' <summary>
''' Names of the properties of TextEditor's controls that take data bindings.
''' </summary>
Friend NotInheritable Class Binding_TextEditor
    Friend Const _ContentTextBox_Text As String = "Text"
End Class
End Namespace
