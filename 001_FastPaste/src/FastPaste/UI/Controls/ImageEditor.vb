' A user control that holds one image in a PictureBox and lets the user open it from a file, paste
' it from the clipboard or save it. The constructor builds both file dialog filters from one table
' and fills saveFormats in the same order, so TrySave can map the chosen filter index to a format.
' The Content setter only swaps the image and updates the view. Paste and open go through
' SetPictureBoxImage, which also raises ContentChanged.
Imports System.Text
Imports System.Drawing.Imaging
Imports DevExpress.XtraEditors

Namespace FastPaste.UI.Controls
Public Class ImageEditor
    Implements IEditor(Of Image)

    Public ReadOnly Property EditorToolStrip As ToolStrip Implements IEditor.EditorToolStrip
        Get
            Return CommandToolStrip
        End Get
    End Property

    Public ReadOnly Property IsValid As Boolean Implements IEditor.IsValid
        Get
            ' Always True: any image, and also no image, counts as valid content.
            Return True
        End Get
    End Property

    ''' <summary>
    ''' Raised only from SetPictureBoxImage, so it fires after a paste or an open from file but not
    ''' when Content is assigned.
    ''' </summary>
    Public Shadows Event ContentChanged(ByVal sender As Object, ByVal e As EventArgs) Implements IEditor.ContentChanged

    Public Property Content As Image Implements IEditor(Of Image).Content
        Get
            Return PictureBox.Image
        End Get
        Set(value As Image)
            PictureBox.Image = value
            ' Assigning Content updates the placeholder panel but raises no ContentChanged.
            Me.CheckAndUpdateView()
        End Set
    End Property
    Private Property ContentAsObject As Object Implements IEditor.Content
        Get
            Return Content
        End Get
        Set(ByVal value As Object)
            ' Nothing clears the image; a value of any type other than Image throws
            ' ArgumentException instead.
            If (value Is Nothing) Then
                Content = Nothing
                Return
            End If
            If Not (TypeOf value Is Image) Then Throw New ArgumentException("Invalid value")
            Content = CType(value, Image)
        End Set
    End Property

    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()

        Dim filterInfoBuilder As StringBuilder = New StringBuilder()
        Dim filterExtensionsBuilder As StringBuilder = New StringBuilder()
        ' Each row holds a format, a description and a pattern list; the row order sets the filter
        ' index order.
        Dim filterTokens() As Object = New Object() {
            New Object() {System.Drawing.Imaging.ImageFormat.Jpeg, "JPEG Image", "*.jpg;*.jpeg;*.jpe;*.jfif"},
            New Object() {System.Drawing.Imaging.ImageFormat.Png, "PNG Image", "*.png"},
            New Object() {System.Drawing.Imaging.ImageFormat.Gif, "GIF Image", "*.gif"},
            New Object() {System.Drawing.Imaging.ImageFormat.Bmp, "Bitmap (BMP) Image", "*.bmp"},
            New Object() {System.Drawing.Imaging.ImageFormat.Tiff, "Tiff Image", "*.tif;*.tiff"}
        }
        Dim filterToken As Object()

        For Each filterToken In filterTokens
            saveFormats.Add(CType(filterToken(0), ImageFormat))
            ' For the PNG row this appends "PNG Image (*.png)|*.png|". The trailing pipe lets "All
            ' files|*.*" follow directly in the save filter.
            filterInfoBuilder.Append(String.Format("{0} ({1})|{1}|", filterToken(1).ToString(), filterToken(2).ToString()))
            filterExtensionsBuilder.Append(filterToken(2).ToString()).Append(";")
        Next

        Dim filterInfo As String = filterInfoBuilder.ToString()
        ' Removes the final separator, giving "*.jpg;*.jpeg;*.jpe;*.jfif;*.png;...;*.tif;*.tiff"
        ' for a single combined entry.
        Dim filterExtensions As String = filterExtensionsBuilder.ToString().TrimEnd(";"c)

        ' Add any initialization after the InitializeComponent() call.
        SaveFileDialog.Filter = String.Format("{0}All files|*.*", filterInfo)
        ' The open dialog has only two entries, so its index is never used to pick a format.
        OpenFileDialog.Filter = String.Format("All supported image files|{0}|All files|*.*", filterExtensions)
    End Sub

    ''' <summary>
    ''' The format of each type in the save dialog's filter, in its order; "All files" has none.
    ''' </summary>
    Private ReadOnly saveFormats As New List(Of ImageFormat)

    ''' <summary>
    ''' Shadows the base Focus so that a call through the interface focuses the control itself.
    ''' </summary>
    Public Shadows Sub Focus() Implements IEditor.Focus
        MyBase.Focus()
    End Sub

    Private Sub SetPictureBoxImage(ByVal img As System.Drawing.Image)
        Me.PictureBox.Image = img
        Me.CheckAndUpdateView()
        RaiseEvent ContentChanged(Me, New EventArgs)
    End Sub

    ''' <summary>
    ''' The placeholder panel is visible exactly when there is no image.
    ''' </summary>
    Private Sub CheckAndUpdateView()
        If Me.PictureBox.Image IsNot Nothing Then
            Me.InfoPanel.Visible = False
        Else
            Me.InfoPanel.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' An unreadable file makes Image.FromFile throw, and the exception reaches the caller; the
    ''' open button catches it.
    ''' </summary>
    Public Sub ReadFromFile(ByVal path As String)
        Dim newImg = LoadFromFile(path)
        If (newImg IsNot Nothing) Then
            SetPictureBoxImage(newImg)
        End If
    End Sub

    Private Function LoadFromFile(ByVal path As String) As System.Drawing.Image
        Return System.Drawing.Image.FromFile(path)
    End Function

    ''' <summary>
    ''' Saves in the type chosen in the save dialog; with "All files" the image keeps its own
    ''' format. Any exception from saving becomes False instead of propagating.
    ''' </summary>
    Private Function TrySave(ByVal path As String, ByRef img As System.Drawing.Image) As Boolean
        Try
            ' FilterIndex is 1-based, so indices 1 to 5 map to saveFormats(0) to saveFormats(4).
            ' For example, PNG at index 2 picks saveFormats(1), and index 6 ("All files") takes
            ' the Else branch. With no image, img is Nothing, the call throws, and the method
            ' returns False.
            If SaveFileDialog.FilterIndex <= saveFormats.Count Then
                img.Save(path, saveFormats(SaveFileDialog.FilterIndex - 1))
            Else
                img.Save(path)
            End If
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    Private Sub ImageEditor_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.V
                ' Equality with Keys.Control accepts only plain Ctrl+V, so Ctrl+Shift+V is
                ' ignored; a paste that fails or is declined beeps.
                If e.Modifiers = Keys.Control Then
                    If Me.TryPasteImage() Then
                        e.Handled = True
                    Else
                        Beep()
                    End If
                End If
        End Select
    End Sub

    Private Sub OpenFromFileToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenFromFileToolStripButton.Click
        Dim clickResult As DialogResult = OpenFileDialog.ShowDialog(Me)
        ' Cancel or closing the dialog leaves the current image unchanged.
        Select Case clickResult
            Case Windows.Forms.DialogResult.OK
                Try
                    ReadFromFile(OpenFileDialog.FileName)
                Catch ex As Exception
                    ' Any exception while reading is reported as "not an image", whatever its
                    ' cause.
                    MessageBox.Show(Me, "The file is not an image!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End Try
        End Select
    End Sub

    Private Sub SaveToFileToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveToFileToolStripButton.Click
        Dim clickResult As DialogResult = SaveFileDialog.ShowDialog(Me)
        Select Case clickResult
            Case Windows.Forms.DialogResult.OK
                If Not TrySave(SaveFileDialog.FileName, PictureBox.Image) Then
                    MessageBox.Show(Me, "The image could not be saved!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
        End Select
    End Sub

    ''' <summary>
    ''' The panel shows only while there is no image, so the paste runs without a replace prompt; if
    ''' it fails, the open dialog is shown instead.
    ''' </summary>
    Private Sub InfoLabel_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles InfoTableLayoutPanel.MouseUp, InfoLabelControl.MouseUp
        If Not Me.TryPasteImage() Then
            Me.OpenFromFileToolStripButton.PerformClick()
        End If
    End Sub

    Private Sub PictureBox_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox.MouseUp
        ' Clicking the picture gives the control focus so that its KeyDown handler receives
        ' Ctrl+V.
        Me.Focus()
    End Sub

    Private Sub PasteToolStripButton_Click(sender As System.Object, e As System.EventArgs) Handles PasteToolStripButton.Click
        ' Passing False replaces an existing image without asking.
        If Not TryPasteImage(False) Then
            MessageBox.Show(Me, "Clipboard not contains any image!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    Private Function TryPasteImage(Optional ByVal checkCurrentValue As Boolean = True) As Boolean
        Dim newImg As System.Drawing.Image = Nothing
        ' A clipboard bitmap wins over a file list. Of a file list, only the first file is tried,
        ' and a failed load leaves newImg as Nothing.
        If System.Windows.Forms.Clipboard.ContainsImage() Then
            newImg = System.Windows.Forms.Clipboard.GetImage()
        ElseIf System.Windows.Forms.Clipboard.ContainsFileDropList() Then
            'files copied in Explorer arrive as a file drop list
            Dim coll = System.Windows.Forms.Clipboard.GetFileDropList()
            If coll.Count > 0 Then
                Try
                    newImg = System.Drawing.Image.FromFile(coll.Item(0))
                Catch
                End Try
            End If
        End If
        ' Pasting is allowed when no check is asked for, when the editor is empty, or when the
        ' user answers Yes.
        Dim canPaste As Boolean = False
        If (newImg IsNot Nothing) Then
            If (checkCurrentValue) Then
                If (Me.Content IsNot Nothing) Then
                    If (MessageBox.Show(Me, "Current object has content, would you replace it?", "Question", MessageBoxButtons.YesNo, MessageBoxIcon.Information) = DialogResult.Yes) Then
                        canPaste = True
                    End If
                Else
                    canPaste = True
                End If
            Else
                canPaste = True
            End If
        End If
        If (canPaste) Then
            SetPictureBoxImage(newImg)
            Return True
        End If
        ' A declined image is not shown, so it is released here (one read from a file locks it).
        If newImg IsNot Nothing Then newImg.Dispose()
        ' False covers both an empty clipboard or unreadable file and a replacement the user
        ' declined.
        Return False
    End Function
End Class
End Namespace
