Namespace FastPaste.UI.Controls
''' <summary>
''' Editor of script clips. The script is plain text, edited in a rich text box that offers an
''' IntelliSense list.
''' </summary>
Public Class ScriptEditor
    Implements IEditor(Of String)

#Region "Properties"
    Public ReadOnly Property EditorToolStrip As System.Windows.Forms.ToolStrip Implements IEditor.EditorToolStrip
        Get
            Return Me.CommandToolStrip
        End Get
    End Property

    Public ReadOnly Property IsValid As Boolean Implements IEditor.IsValid
        Get
            Return True
        End Get
    End Property

    ''' <summary>
    ''' True while the IntelliSense list is open. Escape then closes the list, not the dialog.
    ''' </summary>
    Public ReadOnly Property IsIntelliSenseShown As Boolean
        Get
            Return Me.ContentTextBox.IntelliSenseShown
        End Get
    End Property

    ''' <summary>
    ''' A rich text box separates lines with a bare LF; the content keeps CR LF like the text
    ''' editor's.
    ''' </summary>
    Public Property Content As String Implements IEditor(Of String).Content
        Get
            Return Me.ContentTextBox.Text.Replace(vbCrLf, vbLf).Replace(vbLf, vbCrLf)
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
            If value Is Nothing Then
                Me.Content = Nothing
            Else
                Me.Content = value.ToString
            End If
        End Set
    End Property
#End Region

#Region "Events"
    Public Event ContentChanged As EventHandler Implements IEditor.ContentChanged
#End Region

#Region "Methods"
    Public Overloads Sub Focus() Implements IEditor.Focus
        Me.ContentTextBox.Focus()
    End Sub

    Private Sub ContentTextBox_TextChanged(sender As Object, e As EventArgs) Handles ContentTextBox.TextChanged
        RaiseEvent ContentChanged(Me, e)
    End Sub

    Private Sub OpenFromFileToolStripButton_Click(sender As Object, e As EventArgs) Handles OpenFromFileToolStripButton.Click
        If Me.OpenFileDialog.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            With New UI.Actions.ReadTextFile(Me)
                .Path = Me.OpenFileDialog.FileName
                Dim res = .Invoke
                ' On Nothing the current text is kept as it is.
                If Not res Is Nothing Then
                    Me.ContentTextBox.Text = res
                    Me.ContentTextBox.Focus()
                End If
            End With
        End If
    End Sub

    Private Sub SaveToFileToolStripButton_Click(sender As Object, e As EventArgs) Handles SaveToFileToolStripButton.Click
        If Me.SaveFileDialog.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            With New UI.Actions.WriteTextFile(Me)
                .Path = Me.SaveFileDialog.FileName
                .Content = Me.Content
                .Append = False
                .Invoke()
            End With
        End If
    End Sub

    Private Sub DateTokenToolStripButton_Click(sender As Object, e As EventArgs) Handles DateTokenToolStripButton.Click
        Me.ContentTextBox.AppendText("<d>")
    End Sub

    Private Sub TimeTokenToolStripButton_Click(sender As Object, e As EventArgs) Handles TimeTokenToolStripButton.Click
        Me.ContentTextBox.AppendText("<t>")
    End Sub
#End Region

End Class
End Namespace
