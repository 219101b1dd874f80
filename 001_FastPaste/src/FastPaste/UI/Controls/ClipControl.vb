' A user control that previews one clip item in a grid cell. It shows a text or image preview,
' lets the user type into unnamed text clips, and accepts Ctrl+V pastes of text, RTF, images or
' image files. It also opens a detail dialog, pastes the clip through a button, and swaps clips by
' drag and drop. RefreshItem pushes the item into the preview while a guard flag stops the
' TextChanged handler from writing that text back. Every edit path calls SetDirty to flag the
' current project, and several paths save automatically when the autosave option is on.
Imports Tellenia.Forms.Controls
Imports FastPaste.Model
Imports System.IO
Imports FastPaste.UI.Actions

Namespace FastPaste.UI.Controls
''' <summary>
''' Represents a clip preview item of the project items grid
''' </summary>
''' <remarks></remarks>
Public Class ClipControl

#Region " Properties "

    ''' <summary>
    ''' Each change to this value reapplies the number column's layout at once through RefreshStyle.
    ''' </summary>
    Private mShowNumber As Boolean = True
    Public Property ShowNumber() As Boolean
        Get
            Return mShowNumber
        End Get
        Set(ByVal value As Boolean)
            mShowNumber = value
            RefreshStyle()
        End Set
    End Property

    ''' <summary>
    ''' Both buttons receive the new style. RefreshItem later reads CopyButton.Style when it decides
    ''' whether a script clip's button may auto-size.
    ''' </summary>
    Private mButtonStyle As ButtonStyle = ButtonStyle.ImageAndText
    Public Property ButtonStyle() As ButtonStyle
        Get
            Return mButtonStyle
        End Get
        Set(ByVal value As ButtonStyle)
            mButtonStyle = value
            CopyButton.Style = value
            DetailButton.Style = value
        End Set
    End Property

    Private Property _number As Integer = Nothing
	Public Property Number() As Integer
		Get
			Return _number
		End Get
		Set(ByVal value As Integer)
            _number = value
            ' The label shows the number followed by '#', so item number 3 reads "3#".
            Label.Text = value & "#"
		End Set
    End Property

    ''' <summary>
    ''' Assigning an item runs RefreshItem, so the constructor and the drag-drop swap redraw the
    ''' preview simply by setting this property.
    ''' </summary>
    Private mClipItem As ClipItem = Nothing
    Public Property Item() As ClipItem
        Get
            Return mClipItem
        End Get
        Set(ByVal value As ClipItem)
            mClipItem = value
            RefreshItem()
        End Set
    End Property

    Private mHighlighted As Boolean = False
    Public Property IsHighlighted() As Boolean
        Get
            Return mHighlighted
        End Get
        Set(ByVal value As Boolean)
            ' An unchanged value returns early, so no new Font is built. Any failure while
            ' building the font is swallowed, so setting the highlight never throws.
            If mHighlighted = value Then Return
            mHighlighted = value
            Try
                If value Then
                    ' "Or Bold" adds bold and keeps the other style flags. "And Not Bold" removes
                    ' only bold.
                    Label.Font = New Font(Label.Font, Label.Font.Style Or FontStyle.Bold)
                Else
                    Label.Font = New Font(Label.Font, Label.Font.Style And Not FontStyle.Bold)
                End If
            Catch exc As Exception
            End Try
        End Set
    End Property

    Private mAllowControlMove As Boolean
    Public Property AllowControlMove() As Boolean
        Get
            Return mAllowControlMove
        End Get
        Set(ByVal value As Boolean)
            mAllowControlMove = value
        End Set
    End Property

#End Region

#Region " Constructor& Initialization "

    Public Sub New()

        ' Llamada necesaria para el diseñador.
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' The number is set first and the item last, so RefreshItem runs once, on a control whose
    ''' label is already filled.
    ''' </summary>
    Public Sub New(ByRef sourceItem As ClipItem, ByVal itemNumber As Integer)
        MyClass.New()
        MyClass.Number = itemNumber
        MyClass.Item = sourceItem
    End Sub

#End Region

#Region " Methods "

    ''' <summary>
    ''' The column layout and the preview are reapplied before the base repaint.
    ''' </summary>
    Public Overrides Sub Refresh()
        RefreshStyle()
        RefreshItem()
        MyBase.Refresh()
    End Sub

    ''' <summary>
    ''' Nothing happens without an item. The skip flag is raised for the whole body, so a nested
    ''' call returns at once and the Text assignments below don't reach PreviewTextBox_TextChanged.
    ''' </summary>
    Public Sub RefreshItem()
        If Me.Item Is Nothing Then Exit Sub
        If m_Skip_RefreshItem_Method Then Return
        m_Skip_RefreshItem_Method = True
        ' The picture box is used only for unnamed image clips that have content. A named image
        ' shows its display name as text instead.
        If Me.Item.Content IsNot Nothing AndAlso Me.Item.Type = ClipItem.TypeEnum.Image AndAlso String.IsNullOrEmpty(Me.Item.Name) Then
            Me.PreviewPictureBox.Visible = True
            Me.PreviewTextBox.Visible = False
        Else
            Me.PreviewPictureBox.Visible = False
            Me.PreviewPictureBox.Image = Nothing
            Me.PreviewTextBox.Visible = True
        End If

        ' Named clips, RTF clips and script clips show their display name read-only and without a
        ' tab stop. They are changed through the detail dialog, which a double-click opens.
        If (Not String.IsNullOrEmpty(Me.Item.Name)) OrElse         ' clip is named
            Me.Item.Type = ClipItem.TypeEnum.RtfText OrElse ' rtf texts can't be edited in the preview
            Me.Item.Type = ClipItem.TypeEnum.Script Then
            Me.PreviewTextBox.ReadOnly = True
            Me.PreviewTextBox.TabStop = False
            Me.PreviewTextBox.Text = Me.Item.GetDisplayName
        Else
            Me.PreviewTextBox.ReadOnly = False
            Me.PreviewTextBox.TabStop = True

            ' In the editable branch, empty content clears the text box, non-image content shows
            ' its display name, and image content goes to the picture box only.
            If Me.Item.Content Is Nothing Then
                Me.PreviewTextBox.Text = Nothing
            Else
                If Me.Item.Type <> ClipItem.TypeEnum.Image Then
                    Me.PreviewTextBox.Text = Me.Item.GetDisplayName
                Else
                    Me.PreviewPictureBox.Image = CType(Me.Item.Content, Image)
                End If
            End If
        End If

        ' The clip hotkey is bound again on each refresh, after the preview reflects the item's
        ' current state.
        MainForm.Instance.BindClipHotkey(Me.Item)

        If Me.Item.Type = ClipItem.TypeEnum.Script Then
            ' Script clips get the Execute label and icon, and auto-size is turned off unless the
            ' style is image-only. Other types restore the Paste label and auto-size.
            If Me.CopyButton.Style <> ButtonStyle.Image Then Me.CopyButton.AutoSize = False
            Me.CopyButton.Text = "Execute"
            Me.CopyButton.Image = My.Resources.Cog_16_n_p
        Else
            Me.CopyButton.Text = "Paste"
            Me.CopyButton.Image = My.Resources.Copy_16
            Me.CopyButton.AutoSize = True
        End If
        m_Skip_RefreshItem_Method = False
    End Sub
    ''' <summary>
    ''' This guard is shared by RefreshItem and PreviewTextBox_TextChanged. It is True only while
    ''' RefreshItem runs.
    ''' </summary>
    Private m_Skip_RefreshItem_Method As Boolean = False

    ''' <summary>
    ''' When numbers are shown, column 0 is set to width 0 and then auto-sized to fit its content.
    ''' When numbers are hidden, it is fixed at an absolute width of 0, which collapses it.
    ''' </summary>
    Private Sub RefreshStyle()
        If Me.ShowNumber Then
            Me.TableLayout.ColumnStyles(0).Width = 0
            Me.TableLayout.ColumnStyles(0).SizeType = SizeType.AutoSize
        Else
            Me.TableLayout.ColumnStyles(0).SizeType = SizeType.Absolute
            Me.TableLayout.ColumnStyles(0).Width = 0
        End If
    End Sub

#End Region

#Region " Event Handlers "

    ''' <summary>
    ''' Script clips open the dialog only if the Scripts feature is enabled. Otherwise registered
    ''' customers get an upgrade offer, then an offer to turn the clip into text, and unregistered
    ''' ones get a buy offer. Every other type opens the dialog directly.
    ''' </summary>
    Private Sub DetailButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
                                                          Handles DetailButton.Click

        Select Case Me.Item.Type
            Case ClipItem.TypeEnum.Script
                Const SCRIPT_FEATURE_CODE As eFeature = eFeature.Scripts

                If FeatureManager.GetFeatureEnabled(SCRIPT_FEATURE_CODE) Then
                    Dim detailf As New ClipDetailForm
                    detailf.Item = Me.Item
                    ' After an OK result the project is flagged dirty, the preview is redrawn, and
                    ' the project is saved if autosave is on. The other branches repeat the same
                    ' order.
                    If MainForm.Instance.ShowClipDetailForm(detailf) = DialogResult.OK Then
                        SetDirty()
                        Me.RefreshItem()
                        If SettingsModule.Settings.Options_AutosaveProjects Then
                            MainForm.Instance.Actions.SaveChanges(True)
                        End If
                    End If
                ElseIf LicenseManager.CurrentCustomer.Registered Then
                    If MsgBox("Scripts feature is not available on demo version. Please upgrade the application in order to enjoy the complete product." & _
                              vbNewLine & _
                              vbNewLine & _
                              "Unlock Script feature now?", _
                       MsgBoxStyle.YesNo Or MsgBoxStyle.Question, _
                       FeatureManager.GetApplicationName(False, False)) = MsgBoxResult.Yes Then

                        FeatureManager.LaunchUpgradeToHigherEditionURL()
                    ElseIf MsgBox("Do you wish to convert this item to TEXT?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                        ' The item is cleared and then retyped as Text, so the script content is
                        ' gone before the clip is marked dirty, redrawn and possibly autosaved.
                        Me.Item.Clear()
                        Me.Item.Type = ClipItem.TypeEnum.Text
                        Me.SetDirty()
                        Me.RefreshItem()
                        If SettingsModule.Settings.Options_AutosaveProjects Then
                            MainForm.Instance.Actions.SaveChanges(True)
                        End If
                    End If
                Else
                    If MsgBox("Scripts feature is not available on free version. Please upgrade the application in order to enjoy the complete product." & _
                              vbNewLine & _
                              vbNewLine & _
                              "Unlock Script feature now?", _
                       MsgBoxStyle.YesNo Or MsgBoxStyle.Question, _
                       FeatureManager.GetApplicationName(False, False)) = MsgBoxResult.Yes Then

                        FeatureManager.LaunchBuyURL(True)
                    End If
                End If
            Case Else
                Dim detailf As New ClipDetailForm
                detailf.Item = Me.Item
                If MainForm.Instance.ShowClipDetailForm(detailf) = DialogResult.OK Then
                    SetDirty()
                    Me.RefreshItem()
                    If SettingsModule.Settings.Options_AutosaveProjects Then
                        MainForm.Instance.Actions.SaveChanges(True)
                    End If
                End If
        End Select
    End Sub

    Private Sub CopyButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
                                                          Handles CopyButton.Click
        ' The clip is handed to the shared ClipActions instance, which does the paste.
        ClipActions.Instance.CopyAndPaste(Me.Item, False)
    End Sub

    Private Sub PreviewTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
                                                          Handles PreviewTextBox.TextChanged
        ' Text set by RefreshItem is ignored here. Only changes the user types reach the item.
        If Me.m_Skip_RefreshItem_Method Then Return
        If String.IsNullOrEmpty(Me.Item.Name) Then
            ' Unnamed clips take typed text only if they are Text or empty, so an empty clip
            ' becomes a text clip on the first keystroke. Image and RTF clips are left alone.
            If Me.Item.Type = ClipItem.TypeEnum.Text OrElse Me.Item.IsEmpty Then
                Me.Item.Type = ClipItem.TypeEnum.Text
                Me.Item.Content = Me.PreviewTextBox.Text
                Me.SetDirty()
                MainForm.Instance.BindClipHotkey(Me.Item)
            End If
        Else
            ' For a named clip, the text box holds the name, so an edit renames the clip instead
            ' of changing its content.
            Me.Item.Name = Me.PreviewTextBox.Text
            Me.SetDirty()
        End If
    End Sub

    Private Sub PreviewTextBox_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) _
                                                           Handles PreviewTextBox.DoubleClick
        ' The selection is cleared before the detail dialog opens, so a double-click on read-only
        ' text doesn't leave a word highlighted.
        If Me.PreviewTextBox.ReadOnly Then
            PreviewTextBox.SelectionLength = 0
            DetailButton.PerformClick()
        End If
    End Sub

    Private Sub PreviewTextBox_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) _
                                                          Handles PreviewTextBox.KeyDown

        ' Only Ctrl+V with no other modifier is handled. The branch order sets the priority: plain
        ' text, then RTF into an empty clip, then an image, then the first file of a copied file
        ' list.
        Select Case e.KeyCode
            Case Keys.V
                Select Case e.Modifiers
                    Case Keys.Control
                        ' Text goes into the clip only if the clip is empty or already Text. For
                        ' example, when the clipboard holds text and the clip is an image, this
                        ' branch is skipped and the later checks decide.
                        If (System.Windows.Forms.Clipboard.ContainsText() And (Me.Item.IsEmpty OrElse Me.Item.Type = ClipItem.TypeEnum.Text)) Then
                            Dim text As String = Clipboard.GetText

                            ' Text containing an RTF header is stored as plain text. It replaces
                            ' an empty clip or is appended after a newline, the name is cleared,
                            ' and the caret moves to the end. Suppressing the key press stops the
                            ' text box's own paste from inserting the text a second time.
                            If Not (text Is Nothing) And text.Contains("{\rtf") Then
                                Me.Item.Type = ClipItem.TypeEnum.Text
                                If Me.Item.IsEmpty Then
                                    Me.Item.Content = text
                                Else
                                    Me.Item.Content = String.Concat(Me.Item.Content.ToString, vbNewLine, text)
                                End If
                                Me.Item.Name = Nothing
                                Me.SetDirty()
                                Me.RefreshItem()
                                Me.PreviewTextBox.SelectionStart = Me.PreviewTextBox.Text.Length
                                e.SuppressKeyPress = True
                                e.Handled = True
                            ElseIf Not Me.PreviewTextBox.ReadOnly Then
                                ' Mono's text box pastes nothing once this handler has read the
                                ' clipboard, so the text box's own paste is done here.
                                Me.PreviewTextBox.Paste(text)
                                e.SuppressKeyPress = True
                            End If
                        ElseIf System.Windows.Forms.Clipboard.ContainsData(DataFormats.Rtf) And Me.Item.IsEmpty Then
                            Dim inputRtf As Object = Clipboard.GetData(DataFormats.Rtf)
                            Me.Item.Type = ClipItem.TypeEnum.RtfText
                            Me.Item.Content = inputRtf
                            Me.SetDirty()
                            Me.RefreshItem()
                            e.SuppressKeyPress = True
                            e.Handled = True
                        ElseIf System.Windows.Forms.Clipboard.ContainsImage() Then
                            Dim confirm As Boolean = False
                            ' A non-empty clip that isn't already an image needs the user's
                            ' confirmation before it is replaced. Empty clips and image clips are
                            ' replaced without asking. A No answer returns before the key is
                            ' suppressed.
                            If Not Me.Item.IsEmpty AndAlso Me.Item.Type <> ClipItem.TypeEnum.Image Then
                                Dim result As DialogResult = MessageBox.Show(Me.ParentForm, "Do you want to replace this clip with an image?", "Paste image", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                                If result = Windows.Forms.DialogResult.Yes Then confirm = True
                            Else
                                confirm = True
                            End If
                            If Not confirm Then Return

                            Me.Item.Type = ClipItem.TypeEnum.Image
                            Me.Item.Content = Clipboard.GetImage
                            Me.SetDirty()
                            Me.RefreshItem()
                            e.SuppressKeyPress = True
                            e.Handled = True
                        ElseIf System.Windows.Forms.Clipboard.ContainsFileDropList() Then
                            ' Only the first path in the list is used. It must exist and load as
                            ' an image. Any load failure is swallowed and leaves the clip
                            ' unchanged.
                            Dim dirs As Specialized.StringCollection = Clipboard.GetFileDropList
                            If dirs.Count <= 0 Then Return
                            Dim filepath As String = dirs.Item(0)
                            If Not File.Exists(filepath) Then Return

                            Try
                                Dim img As Image = Image.FromFile(filepath)
                                Dim confirm As Boolean = False
                                If Not Me.Item.IsEmpty AndAlso Me.Item.Type <> ClipItem.TypeEnum.Image Then
                                    Dim result As DialogResult = MessageBox.Show(Me.ParentForm, "Do you want to replace this clip with an image?", "Paste image", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                                    If result = Windows.Forms.DialogResult.Yes Then confirm = True
                                Else
                                    confirm = True
                                End If
                                If confirm Then
                                    Me.Item.Type = ClipItem.TypeEnum.Image
                                    Me.Item.Content = img
                                    Me.SetDirty()
                                    Me.RefreshItem()
                                    e.SuppressKeyPress = True
                                    e.Handled = True
                                Else
                                    ' A declined image is never stored, so it is disposed here to
                                    ' release the file.
                                    img.Dispose()
                                End If
                            Catch
                            End Try
                        End If
                End Select
        End Select
    End Sub

    Private Sub PreviewPictureBox_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PreviewPictureBox.Click
        ' Clicking the image preview behaves like the detail button.
        DetailButton.PerformClick()
    End Sub

    Private Sub PreviewTextBox_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PreviewTextBox.Leave
        ' When autosave is on, inline edits are saved once focus leaves the preview.
        If SettingsModule.Settings.Options_AutosaveProjects Then
            MainForm.Instance.Actions.SaveChanges(True)
        End If
    End Sub

    ''' <summary>
    ''' All modification paths in this control end here. Trial usage is updated first, then the
    ''' current project is flagged dirty.
    ''' </summary>
    Private Sub SetDirty()
        LicenseManager.UpdateTrialUsage()
        MainForm.Instance.CurrentProject.IsDirty = True
    End Sub

#Region " Drag & Drop "

    ''' <summary>
    ''' A drag starts from the picture or the number label, and only when move mode is enabled in
    ''' settings. The control itself is the drag payload.
    ''' </summary>
    Private Sub MouseDown_Handler(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) _
                    Handles PreviewPictureBox.MouseDown, Label.MouseDown

        If Not SettingsModule.Settings.ClipGrid_MoveModeEnabled Then Return
        Me.DoDragDrop(Me, DragDropEffects.Move)
    End Sub


    Private Sub ClipControl_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Me.DragEnter
        ' Only payloads of type ClipControl are accepted. The target turns dark gray, and
        ' DragLeave or DragDrop resets the colour.
        If e.Data.GetDataPresent(GetType(ClipControl)) Then

            e.Effect = DragDropEffects.Move

            ' control is being dragged
            Me.TableLayout.BackColor = System.Windows.Forms.Control.DefaultBackColor

            Me.BackColor = Color.DarkGray

        Else

            e.Effect = DragDropEffects.None

        End If
    End Sub

    Private Sub ClipControl_DragLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.DragLeave
        Me.BackColor = System.Windows.Forms.Control.DefaultBackColor
    End Sub

    ''' <summary>
    ''' The project model swaps the two items first, then the controls swap their Item values, and
    ''' each assignment reruns RefreshItem. For example, dropping the "5#" control on "2#" leaves
    ''' both numbers in place while their clips trade places.
    ''' </summary>
    Private Sub ClipControl_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Me.DragDrop
        ' Get the ClipControl which is being dragged.
        Dim ctrl As ClipControl = CType(e.Data.GetData(GetType(ClipControl)), ClipControl)

        Dim item1 As ClipItem = Me.Item
        Dim item2 As ClipItem = ctrl.Item
        MainForm.Instance.CurrentProject.SwitchItems(item1, item2)
        Dim aux As ClipItem = Me.Item
        Me.Item = ctrl.Item
        ctrl.Item = aux

        Me.BackColor = System.Windows.Forms.Control.DefaultBackColor
        ctrl.BackColor = System.Windows.Forms.Control.DefaultBackColor

        Me.SetDirty()
    End Sub

    Private Sub ClipControl_GiveFeedback(ByVal sender As Object, ByVal e As System.Windows.Forms.GiveFeedbackEventArgs) Handles Me.GiveFeedback
        ' The default cursors are kept unless the effect is Move. A custom cursor is built below
        ' in either case.
        e.UseDefaultCursors = Not (e.Effect = DragDropEffects.Move)

        ' The bitmap is 5 pixels larger each way, and the control is drawn at offset (5,5). This
        ' leaves a top-left margin for the arrow drawn later.
        Dim shadowSize As New Size(Me.Size.Width + 5, Me.Size.Height + 5)
        Dim x As Integer, y As Integer, ctrlbounds As Drawing.Bitmap, ctrlcolor As Drawing.Color, ctrlcolorTrs As Drawing.Color
        ' Draw the control to a bitmap.
        ctrlbounds = New Drawing.Bitmap(shadowSize.Width, shadowSize.Height, Imaging.PixelFormat.Format32bppArgb)

        Me.DrawToBitmap(ctrlbounds, New Drawing.Rectangle(5, 5, Me.Width, Me.Height))

        ' Loop thru each pixel and alpha the color.
        For x = 5 To ctrlbounds.Width - 1
            For y = 5 To ctrlbounds.Height - 1
                ctrlcolor = ctrlbounds.GetPixel(x, y)
                ' FromArgb keeps the pixel's RGB and sets alpha to 200 of 255, about 78% opacity,
                ' so the dragged image looks faded.
                ctrlcolorTrs = Drawing.Color.FromArgb(200, ctrlcolor)
                ctrlbounds.SetPixel(x, y, ctrlcolorTrs)
            Next y
        Next x

        ctrlbounds.MakeTransparent(System.Drawing.SystemColors.Control)

        Dim g As Drawing.Graphics = Drawing.Graphics.FromImage(ctrlbounds)

        Try
            ' Smooth graphics is nice.
            g.SmoothingMode = Drawing.Drawing2D.SmoothingMode.AntiAlias
            g.InterpolationMode = Drawing.Drawing2D.InterpolationMode.HighQualityBicubic


            ' Draw cursor to the picture
            Windows.Forms.Cursors.Arrow.Draw(g, New Drawing.Rectangle(0, 0, Me.Width, Me.Height))


        Finally
            If Not (g Is Nothing) Then g.Dispose()

        End Try

        ' Set Cursor
        Windows.Forms.Cursor.Current = CursorFactory.CreateCursor(ctrlbounds, 0, 0)
        ctrlbounds.Dispose()

    End Sub

#End Region

#End Region

End Class
End Namespace
