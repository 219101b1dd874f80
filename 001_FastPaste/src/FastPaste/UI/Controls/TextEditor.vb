' Wraps a multiline text box as a string editor, exposing its text through both the typed and the
' Object-typed Content of the editor interface. Edits made in the box are re-raised as
' ContentChanged from this control. Toolbar buttons load the text from a file or save it to one,
' each through a file dialog followed by a read or write action. Other buttons append fixed tokens
' to the end of the text.
Namespace FastPaste.UI.Controls
Public Class TextEditor
    Implements IEditor(Of String)

#Region "公开属性"
    Public ReadOnly Property EditorToolStrip As System.Windows.Forms.ToolStrip Implements IEditor.EditorToolStrip
        Get
            Return Me.CommandToolStrip
        End Get
    End Property

    ''' <summary>
    ''' Any string is accepted as content, so validity is constant.
    ''' </summary>
    Public ReadOnly Property IsValid As Boolean Implements IEditor.IsValid
        Get
            Return True
        End Get
    End Property

    ''' <summary>
    ''' 获取或设置内容数据绑定
    ''' </summary>
    Public Property ContentBinding As Binding
        Get
            ' The getter looks up the text box binding by the key held in Binding_TextEditor,
            ' while the setter adds to the text box's binding collection instead of replacing an
            ' existing binding.
            Return Me.ContentTextBox.DataBindings(Binding_TextEditor._ContentTextBox_Text)
        End Get
        Set(value As Binding)
            Me.ContentTextBox.DataBindings.Add(value)
        End Set
    End Property
#End Region
#Region "公开属性"

    Public Property Content As String Implements IEditor(Of String).Content
        Get
            Return Me.ContentTextBox.Text
        End Get
        Set(value As String)
            Me.ContentTextBox.Text = value
        End Set
    End Property

    Private Property ContentAsObject As Object Implements IEditor.Content
        Get
            Return Me.Content
        End Get
        Set(value As Object)
            ' Nothing passes through unchanged, and any other object is stored as its ToString, so
            ' an integer 42 becomes "42".
            If value Is Nothing Then
                Me.Content = Nothing
            Else
                Me.Content = value.ToString
            End If
        End Set
    End Property
#End Region
#Region "公开事件"
    ''' <summary>
    ''' 内容发生改变时发生
    ''' </summary>
    Public Event ContentChanged As EventHandler Implements IEditor.ContentChanged
#End Region
#Region "公开方法"
    ''' <summary>
    ''' 获取焦点
    ''' </summary>
    Public Overloads Sub Focus() Implements IEditor.Focus
        Me.ContentTextBox.Focus()
    End Sub
#End Region

#Region "私有方法"
#Region "代理方法"
    ''' <summary>
    ''' Typing, file loads and token appends all change the box, so all of them surface here with
    ''' the editor as sender.
    ''' </summary>
    Private Sub ContentBox_TextChanged(sender As Object, e As EventArgs) Handles ContentTextBox.TextChanged
        RaiseEvent ContentChanged(Me, e)
    End Sub
#End Region

    Private Sub OpenFromFileToolStripButton_Click(sender As Object, e As EventArgs) Handles OpenFromFileToolStripButton.Click
        Dim dialogResult = Me.OpenFileDialog.ShowDialog(Me)

        ' Any result other than OK, such as a cancel, leaves the text untouched.
        If dialogResult = Windows.Forms.DialogResult.OK Then
            Me.ReadFromFile(Me.OpenFileDialog.FileName)
        End If
    End Sub

    Private Sub SaveToFileToolStripButton_Click(sender As Object, e As EventArgs) Handles SaveToFileToolStripButton.Click
        Dim dialogResult = Me.SaveFileDialog.ShowDialog(Me)

        If dialogResult = Windows.Forms.DialogResult.OK Then
            Me.SaveToFile(Me.SaveFileDialog.FileName)
        End If
    End Sub

    Sub ReadFromFile(path As String)
        With New UI.Actions.ReadTextFile(Me)
            .Path = path
            Dim res = .Invoke

            ' The text and focus change only when the read action returns a non-Nothing result.
            If Not res Is Nothing Then
                Me.ContentTextBox.Text = res
                Me.ContentTextBox.Focus()
            End If
        End With
    End Sub

    Sub SaveToFile(path As String)
        With New UI.Actions.WriteTextFile(Me)
            .Path = path
            .Content = Me.ContentTextBox.Text
            .Append = False
            .Invoke()
        End With
    End Sub

    Private Sub InsertDateToolStripButton_Click(sender As Object, e As EventArgs)
        Me.ContentTextBox.AppendText("<d>")
    End Sub

    Private Sub TimeTokenToolStripButton_Click(sender As Object, e As EventArgs) Handles TimeTokenToolStripButton.Click
        ' AppendText adds at the end whatever the caret position, and it triggers TextChanged and
        ' therefore ContentChanged.
        Me.ContentTextBox.AppendText("<t>")
    End Sub

#End Region
End Class
End Namespace
