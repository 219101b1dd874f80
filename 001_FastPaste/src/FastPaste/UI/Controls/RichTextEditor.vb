' A rich text editing control with a toolbar that edits one RichTextBox and exposes its content to
' a host as an RTF string through IEditor(Of String). Files enter through a ReadTextFile action
' and are tried as RTF before falling back to plain text; saving picks the stream format from the
' file extension. Toolbar and shortcut actions change the formatting of the selection and raise
' ContentChanged themselves. A single handler on SelectionChanged and TextChanged keeps the
' buttons' checked and enabled states in step with the caret. Content moves RTF through a hidden
' buffer box so that only the visible box's text is selected and returned.
Imports System.Text
Imports FastPaste.UI.Actions
Imports System.IO

Namespace FastPaste.UI.Controls
Partial Public Class RichTextEditor
    Implements IEditor(Of String)
    ''' <summary>
    ''' Each entry is a display label and wildcard pattern pair, and the constructor builds both
    ''' dialog filters from this array, so a pair added here appears in both dialogs.
    ''' </summary>
    Dim SupportedExt As Object() = {New Object() {"RTF文本", "*.rtf"}, New Object() {"TEXT文件", "*.txt"}}
    ''' <summary>
    ''' Hidden box used only by Content to convert between whole-document RTF and selected RTF; it
    ''' is shared by the getter and setter, and each of them overwrites or clears it before use.
    ''' </summary>
    Dim bufferRichTextBox As New RichTextBox

    Sub New()
        ' 此调用是设计器所必需的。
        InitializeComponent()
        ' 在 InitializeComponent() 调用之后添加任何初始化。
        ContentRichTextBox.Focus()
        ' Mono drops the formatting of Rtf set before the text box has a handle.
        Me.CreateControl()
        ' With the two pairs above, filterInfo becomes "RTF文本|*.rtf|TEXT文件|*.txt|" with a trailing
        ' pipe, so the save filter can append its catch-all entry directly, and filterExtensions
        ' becomes "*.rtf;*.txt" once the last semicolon is trimmed.
        Dim filterInfoBuilder As New StringBuilder
        Dim filterExtensionsBuilder As New StringBuilder
        For Each item As Object() In SupportedExt
            filterInfoBuilder.Append(String.Format("{0}|{1}|", item(0), item(1)))
            filterExtensionsBuilder.Append(item(1)).Append(";")
        Next
        Dim filterInfo As String = filterInfoBuilder.ToString
        Dim filterExtensions As String = filterExtensionsBuilder.ToString.TrimEnd(";")
        ' The save dialog lists each type separately, but SaveToFile chooses the format from the
        ' chosen name's extension, not from the selected filter.
        SaveFileDialog.Filter = String.Format("{0}所有文件|*.*", filterInfo)
        ' The open dialog's first entry joins every supported pattern into one, so both kinds of
        ' file show at once.
        OpenFileDialog.Filter = String.Format("所有支持文件|{0}|所有文件|*.*", filterExtensions)
    End Sub

    Public ReadOnly Property EditorToolStrip As ToolStrip Implements IEditor.EditorToolStrip
        Get
            Return Me.CommandToolStrip
        End Get
    End Property

    Public Sub Focus() Implements IEditor.Focus
        Me.ContentRichTextBox.Focus()
    End Sub

    Private Sub OpenFromFileToolStripButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles OpenFromFileToolStripButton.Click
        ' A cancelled dialog leaves the content unchanged.
        Dim dr = OpenFileDialog.ShowDialog(Me)
        If dr = Windows.Forms.DialogResult.OK Then
            ReadFromFile(OpenFileDialog.FileName)
        End If
    End Sub

    Private Sub SaveToFileToolStripButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SaveToFileToolStripButton.Click
        Dim dr = Me.SaveFileDialog.ShowDialog(Me)
        If dr = Windows.Forms.DialogResult.OK Then
            SaveToFile(SaveFileDialog.FileName)
        End If
    End Sub
    ''' <summary>
    ''' The action returns the file's text, or Nothing, in which case nothing changes. The text is
    ''' tried as RTF first, and the ArgumentException that the Rtf setter raises for text that is
    ''' not RTF sends it to Text instead, so a .txt file holding "hello" loads as plain "hello".
    ''' </summary>
    Public Sub ReadFromFile(ByVal path As String)
        Dim s As String = New ReadTextFile(Me) With {.Path = path}.Invoke
        If s IsNot Nothing Then
            Try
                Me.ContentRichTextBox.Rtf = s
            Catch ex As ArgumentException
                Me.ContentRichTextBox.Text = s
            End Try
            ' Mono raises no TextChanged when Rtf is set.
            RaiseEvent ContentChanged(Me, EventArgs.Empty)
            Me.ContentRichTextBox.Focus()
        End If
    End Sub

    ''' <summary>
    ''' The extension is compared in lower case, so "NOTE.TXT" is saved as plain text, while any
    ''' other extension, or none, is saved as RTF.
    ''' </summary>
    Public Sub SaveToFile(ByVal path As String)
        Dim fi As New FileInfo(path)
        If fi.Extension.ToLower = ".txt" Then
            Me.ContentRichTextBox.SaveFile(path, RichTextBoxStreamType.PlainText)
        Else
            ContentRichTextBox.SaveFile(path, RichTextBoxStreamType.RichText)
        End If
    End Sub

    ''' <summary>
    ''' TextChanged is also handled by the selection handler below, so each text edit both refreshes
    ''' the toolbar and notifies the host.
    ''' </summary>
    Private Sub ContentRichTextBox_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ContentRichTextBox.TextChanged
        RaiseEvent ContentChanged(Me, e)
    End Sub
    Public Event ContentChanged As EventHandler _
        Implements IEditor(Of String).ContentChanged
    
    ''' <summary>
    ''' Also called directly, with e as Nothing, after the font and color dialogs, and it never
    ''' reads e. SelectionFont is Nothing when the selection mixes fonts, which unchecks and
    ''' disables the style buttons; otherwise each button is enabled only if its style can be built
    ''' for the current font, so SetStyle never meets a null SelectionFont from a button.
    ''' </summary>
    Private Sub ContentRichTextBox_SelectionChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ContentRichTextBox.SelectionChanged, ContentRichTextBox.TextChanged
        Me.UndoToolStripButton.Enabled = Me.ContentRichTextBox.CanUndo
        Me.RedoToolStripButton.Enabled = Me.ContentRichTextBox.CanRedo
        Dim FormatFont As Font = Me.ContentRichTextBox.SelectionFont
        If FormatFont IsNot Nothing Then
            Me.BoldToolStripButton.Checked = FormatFont.Bold
            Me.ItalicToolStripButton.Checked = FormatFont.Italic
            Me.UnderlineToolStripButton.Checked = FormatFont.Underline
            Me.StrikeToolStripButton.Checked = FormatFont.Strikeout
            Me.BulletToolStripButton.Checked = Me.ContentRichTextBox.SelectionBullet
            Me.BoldToolStripButton.Enabled = CanChangeFont(FormatFont, FontStyle.Bold)
            Me.ItalicToolStripButton.Enabled = CanChangeFont(FormatFont, FontStyle.Italic)
            Me.UnderlineToolStripButton.Enabled = CanChangeFont(FormatFont, FontStyle.Underline)
            Me.StrikeToolStripButton.Enabled = CanChangeFont(FormatFont, FontStyle.Strikeout)
            Me.BulletToolStripButton.Enabled = True
        Else
            Me.BoldToolStripButton.Checked = False
            Me.ItalicToolStripButton.Checked = False
            Me.UnderlineToolStripButton.Checked = False
            Me.StrikeToolStripButton.Checked = False
            Me.BulletToolStripButton.Checked = False
            Me.BoldToolStripButton.Enabled = False
            Me.ItalicToolStripButton.Enabled = False
            Me.UnderlineToolStripButton.Enabled = False
            Me.StrikeToolStripButton.Enabled = False
            Me.BulletToolStripButton.Enabled = False
        End If
        ' Alignment is refreshed in both branches, since it does not depend on SelectionFont.
        SetAlignState()
    End Sub

    ''' <summary>
    ''' AppendText adds the token at the end of the text, not at the caret.
    ''' </summary>
    Private Sub TimeTokenToolStripButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TimeTokenToolStripButton.Click
        ContentRichTextBox.AppendText("{time}")
    End Sub

    Private Sub ToolStripButton1_Click(ByVal sender As Object, ByVal e As EventArgs)
        ContentRichTextBox.AppendText("{date}")
    End Sub

    ''' <summary>
    ''' Modifiers must equal Control exactly, so Ctrl+Shift+B does nothing here; the shortcut goes
    ''' through PerformClick so it follows the same path as a mouse click on the toolbar button.
    ''' </summary>
    Private Sub ContentRichTextBox_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles ContentRichTextBox.KeyDown
        Select Case e.KeyCode
            Case Keys.B
                Select Case e.Modifiers
                    Case Keys.Control
                        Me.BoldToolStripButton.PerformClick()
                        e.Handled = True
                End Select
            Case Keys.I
                If e.KeyCode = Keys.I AndAlso e.Modifiers = Keys.Control Then
                    Me.ItalicToolStripButton.PerformClick()
                    e.Handled = True
                End If
            Case Keys.U
                If e.KeyCode = Keys.U AndAlso e.Modifiers = Keys.Control Then
                    Me.UnderlineToolStripButton.PerformClick()
                    e.Handled = True
                End If
        End Select
        ' SuppressKeyPress stops a handled shortcut from also reaching the box as a keystroke.
        If e.Handled Then
            e.SuppressKeyPress = True
        End If
    End Sub

    Private Sub BoldToolStripButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BoldToolStripButton.Click
        SetStyle(Me.BoldToolStripButton, FontStyle.Bold)
    End Sub

    Private Sub ItalicToolStripButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ItalicToolStripButton.Click
        SetStyle(Me.ItalicToolStripButton, FontStyle.Italic)
    End Sub

    Private Sub UnderlineToolStripButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles UnderlineToolStripButton.Click
        SetStyle(Me.UnderlineToolStripButton, FontStyle.Underline)
    End Sub

    Private Sub StrikeToolStripButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles StrikeToolStripButton.Click
        SetStyle(Me.StrikeToolStripButton, FontStyle.Strikeout)
    End Sub

    ''' <summary>
    ''' The button's Checked state is read as the wanted on or off state; the flag is ORed in or
    ''' masked out so other styles survive, e.g. Bold|Italic with Italic unchecked gives Bold. The
    ''' new font is applied only when it can be built.
    ''' </summary>
    Private Sub SetStyle(ByRef styleToolStripButton As ToolStripButton, ByVal newStyle As FontStyle)
        Dim requestedStyle As FontStyle
        If styleToolStripButton.Checked Then
            requestedStyle = ContentRichTextBox.SelectionFont.Style Or newStyle
        Else
            requestedStyle = ContentRichTextBox.SelectionFont.Style And Not newStyle
        End If
        If CanChangeFont(ContentRichTextBox.SelectionFont, requestedStyle) Then
            ' The new Font keeps the selection font's family and size and changes only its style.
            ContentRichTextBox.SelectionFont = New Font(ContentRichTextBox.SelectionFont, requestedStyle)
            ' Mono raises no TextChanged for a change of format.
            RaiseEvent ContentChanged(Me, EventArgs.Empty)
        End If
    End Sub

    ''' <summary>
    ''' The dialog starts from the selection's font but from the whole box's ForeColor, and its
    ''' chosen color is applied to ForeColor of the whole box while the font applies only to the
    ''' selection.
    ''' </summary>
    Private Sub FontToolStripButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles FontToolStripButton.Click
        Me.FontDialog.Font = ContentRichTextBox.SelectionFont
        Me.FontDialog.Color = ContentRichTextBox.ForeColor
        If Me.FontDialog.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            Me.ContentRichTextBox.SelectionFont = Me.FontDialog.Font
            Me.ContentRichTextBox.ForeColor = Me.FontDialog.Color
            ' The toolbar is refreshed by hand so that its buttons match the new font at once.
            ContentRichTextBox_SelectionChanged(ContentRichTextBox, Nothing)
            RaiseEvent ContentChanged(Me, EventArgs.Empty)
        End If
    End Sub

    Private Sub FontColorToolStripButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles FontColorToolStripButton.Click
        ' The dialog starts from the box's ForeColor, but the result is applied only to the
        ' selection through SelectionColor.
        Me.ColorDialog.Color = ContentRichTextBox.ForeColor
        If Me.ColorDialog.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            Me.ContentRichTextBox.SelectionColor = Me.ColorDialog.Color
            Me.ContentRichTextBox_SelectionChanged(Me.ContentRichTextBox, Nothing)
            RaiseEvent ContentChanged(Me, EventArgs.Empty)
        End If
    End Sub

    ''' <summary>
    ''' Probes a style by building and disposing a throwaway Font; any exception, such as a family
    ''' lacking that style, gives False. Used both to enable buttons and to guard SetStyle.
    ''' </summary>
    Private Function CanChangeFont(ByVal FormatFont As Font, ByVal NewStyle As FontStyle) As Boolean
        Try
            Using New Font(FormatFont, NewStyle)
                Return True
            End Using
        Catch ex As Exception
            Return False
        End Try
    End Function


    Private Sub UndoToolStripButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles UndoToolStripButton.Click
        ContentRichTextBox.Undo()
    End Sub

    Private Sub RedoToolStripButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles RedoToolStripButton.Click
        ContentRichTextBox.Redo()
    End Sub

    Private Sub BulletToolStripButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BulletToolStripButton.Click
        ' The bullet state follows the button's Checked state, as the style buttons do.
        ContentRichTextBox.SelectionBullet = BulletToolStripButton.Checked
        RaiseEvent ContentChanged(Me, EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' One handler serves all three buttons, and sender identity picks the alignment;
    ''' ContentChanged is raised in every case.
    ''' </summary>
    Private Sub AlignToolStripButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles LeftAlignToolStripButton.Click, CenterAlignToolStripButton.Click, _
                RightAlignToolStripButton.Click
        If sender Is LeftAlignToolStripButton Then
            Me.ContentRichTextBox.SelectionAlignment = HorizontalAlignment.Left
        ElseIf sender Is CenterAlignToolStripButton Then
            Me.ContentRichTextBox.SelectionAlignment = HorizontalAlignment.Center
        ElseIf sender Is RightAlignToolStripButton Then
            Me.ContentRichTextBox.SelectionAlignment = HorizontalAlignment.Right
        End If
        RaiseEvent ContentChanged(Me, EventArgs.Empty)
    End Sub
    
    ''' <summary>
    ''' All three are cleared first so that at most one stays checked, the one matching the current
    ''' selection's alignment.
    ''' </summary>
    Private Sub SetAlignState()
        LeftAlignToolStripButton.Checked = False
        CenterAlignToolStripButton.Checked = False
        RightAlignToolStripButton.Checked = False
        Select Case ContentRichTextBox.SelectionAlignment
            Case HorizontalAlignment.Left
                LeftAlignToolStripButton.Checked = True
            Case HorizontalAlignment.Right
                RightAlignToolStripButton.Checked = True
            Case HorizontalAlignment.Center
                CenterAlignToolStripButton.Checked = True
        End Select
    End Sub

#Region "实现IEditor接口"
    Public ReadOnly Property IsValid() As Boolean Implements FastPaste.UI.Controls.IEditor.IsValid
        Get
            ' Any content is accepted, so the host never sees this editor as invalid.
            Return True
        End Get
    End Property

    Public Property Content() As String Implements FastPaste.UI.Controls.IEditor(Of String).Content
        Get
            ' An empty box returns Nothing. Otherwise the loop body runs once and returns, copying
            ' the full RTF into the buffer and selecting the first len characters; for a box
            ' holding "abc", len is 3 and the RTF of those three characters is returned.
            Dim len = Me.ContentRichTextBox.TextLength
            Dim c = 0
            While len > c
                bufferRichTextBox.Rtf = ContentRichTextBox.Rtf
                ' Mono's SelectAll selects nothing after Rtf is set, and its Rtf adds a last empty
                ' line, so exactly the visible box's text is selected.
                bufferRichTextBox.Select(0, len)
                Return bufferRichTextBox.SelectedRtf
            End While
            Return Nothing
        End Get
        Set(ByVal value As String)
            ' The value is inserted as selected RTF into the cleared buffer, whose whole RTF then
            ' replaces the visible box's RTF.
            bufferRichTextBox.Clear()
            If Not value Is Nothing Then
                bufferRichTextBox.SelectedRtf = value
                ContentRichTextBox.Rtf = bufferRichTextBox.Rtf
            Else
                ' Mono reads the Rtf of an empty box as one empty line.
                ContentRichTextBox.Clear()
            End If
        End Set
    End Property

    ''' <summary>
    ''' MyClass calls this class's own String Content, and any non-null object is passed on as its
    ''' ToString text.
    ''' </summary>
    Private Property ContentAsObject() As Object Implements IEditor.Content
        Get
            Return MyClass.Content
        End Get
        Set(ByVal value As Object)
            If value Is Nothing Then
                MyClass.Content = Nothing
            Else
                MyClass.Content = value.ToString
            End If
        End Set
    End Property

#End Region

End Class
End Namespace
