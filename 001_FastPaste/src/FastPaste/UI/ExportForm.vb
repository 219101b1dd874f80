' Renders a Savepoint as HTML in a web browser control, then lets the user print-preview it or
' save it to a file. Assigning Project converts it to HTML, and assigning Html pushes that text
' into the browser, so the preview tracks the latest conversion. Saving writes the same HTML
' string the browser shows.
Imports FastPaste.Model
Imports FastPaste.View

Namespace FastPaste.UI
Public Class ExportForm
    Public Sub New()
        InitializeComponent()
    End Sub
    Private _Project As Savepoint = Nothing
    Public Property Project As Savepoint
        Get
            Return _Project
        End Get
        Set(ByVal value As Savepoint)
            _Project = value
            ' Conversion runs inside the setter, so assigning Project alone refreshes the preview.
            RefreshProject()
        End Set
    End Property
    Public Sub RefreshProject()
        Html = New ProjectToHtmlConvertor().Convert(Project)
    End Sub
    Private _html As String = Nothing
    Private Property Html As String
        Get
            Return _html
        End Get
        Set(ByVal value As String)
            _html = value
            UpdateBrowserContent()
        End Set
    End Property
    Private Sub UpdateBrowserContent()
        MyWebBrowser.DocumentText = Html
    End Sub
    Private Sub PrintButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintButton.Click
        MyWebBrowser.ShowPrintPreviewDialog()
        MainForm.Instance.ShowStatus("Exportvorschau wird eingeblendet...", False)
    End Sub
    Private Sub MyOkButton_Click(sender As System.Object, e As System.EventArgs) Handles MyOkButton.Click
        If MySaveFileDialog.ShowDialog(Me) = DialogResult.OK Then
            Dim Writer As New Actions.WriteTextFile(Nothing)
            Writer.Content = Html
            Writer.Path = MySaveFileDialog.FileName
            ' When the write fails, the form stays open with no result set, so the user can choose
            ' another path.
            If Not Writer.Invoke Then Exit Sub

            ' DialogResult is set before Close so a caller using ShowDialog sees OK.
            DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
            MainForm.Instance.ShowStatus("Projektexport abgesendet...", False)
        End If
    End Sub
End Class
End Namespace
