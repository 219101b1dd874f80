' Shows a five-page guide in which every change of page goes through the Page property. The Next
' and Previous buttons step Page by one. The setter checks the range, enables or greys out both
' buttons, shows the matching step panel and rewrites the header. The links open the help or
' contact form through the main form instance, or launch the support mail link or support URL.
Namespace FastPaste.UI
Public Class QuickGuide
    Inherits AbstractForm

    Public Sub New()

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
        PreviousButton.ForeColor = Color.Gray
        PreviousButton.Enabled = False
        ' The original header is saved before Page is first set, so every later rewrite starts
        ' from text that still holds the "#" placeholder.
        mHeaderText = lblHeader.Text
        ' The field already holds 1, but assigning Page still runs the setter, which shows panel 1
        ' and hides the other panels.
        Page = 1
    End Sub

    Private Sub CloseButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CloseButton.Click
        Me.Close()
    End Sub

    Private Sub NextButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles NextButton.Click
        ' Next is disabled on page 5, so this normally stays in range; a value outside 1 to 5
        ' would throw in the setter.
        Page += 1
    End Sub

    Private Sub PreviousButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PreviousButton.Click
        Page -= 1
    End Sub

    Private Sub linklblHelp_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles linklblHelp.LinkClicked
        frmMainInstance.ShowHelpForm(Me)
    End Sub

    Private Sub linklblContactUs_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles linklblContactUs.LinkClicked
        frmMainInstance.ShowContactForm(Me)
    End Sub

    Private Sub linklblEmail_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles linklblEmail.LinkClicked
        UrlMailHelper.StartApplication(FeatureManager.GetSupportMailToLink())
    End Sub

    Private Sub linklblVisitSupport_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles linklblVisitSupport.LinkClicked
        UrlMailHelper.StartApplication(FeatureManager.GetSupportURL())
    End Sub

    Private mHeaderText As String
    Private Const MINPAGE As Integer = 1
    Private Const MAXPAGE As Integer = 5
    Private mCurrentPage As Integer = 1
    Public Property Page() As Integer
        Get
            Return mCurrentPage
        End Get
        Set(ByVal value As Integer)
            If value < MINPAGE Then
                Throw New ArgumentOutOfRangeException("Page must be larger/equal to " & MINPAGE & ".")
            ElseIf value > MAXPAGE Then
                Throw New ArgumentOutOfRangeException("Page must be smaller/equal to " & MAXPAGE & ".")
            End If

            mCurrentPage = value

            If Page = MINPAGE Then
                PreviousButton.ForeColor = Color.Gray
                PreviousButton.Enabled = False
            Else
                PreviousButton.ForeColor = DefaultForeColor
                PreviousButton.Enabled = True
            End If

            If Page = MAXPAGE Then
                NextButton.ForeColor = Color.Gray
                NextButton.Enabled = False
            Else
                NextButton.ForeColor = DefaultForeColor
                NextButton.Enabled = True
            End If

            ' Two passes are used: this one shows the new panel and tags the others, and the next
            ' loop hides the tagged ones, so the new panel appears before the old one is hidden.
            For Each pnlStep As Panel In New Panel() {pnlStep1, pnlStep2, pnlStep3, pnlStep4, pnlStep5}
                ' Panels are matched by the last character of their name, so pnlStep3 is shown
                ' when Page is 3; this holds only while page numbers stay single digits.
                If Microsoft.VisualBasic.Right(pnlStep.Name, 1) = Page.ToString() Then
                    pnlStep.Tag = "visible"
                    pnlStep.Visible = True
                Else
                    pnlStep.Tag = "invisible"
                End If
            Next

            For Each pnlStep As Panel In New Panel() {pnlStep1, pnlStep2, pnlStep3, pnlStep4, pnlStep5}
                If pnlStep.Tag.ToString() = "invisible" Then
                    pnlStep.Visible = False
                End If
            Next


            ' On page 2, each "#" in the saved header becomes "2".
            lblHeader.Text = mHeaderText.Replace("#", Page.ToString())
        End Set
    End Property

End Class
End Namespace
