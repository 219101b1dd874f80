' Shows the trial or upgrade reminder window, choosing its wording, colour and button state from
' the current customer's license and remaining time held by LicenseManager. Load computes
' nDaysLeft once, and both the Continue button's enabled state and the initial focus depend on it.
' A testimonial picture is picked from the elapsed trial days and then cycled on each click
' through nTestimonialImageIdx. Every action button first calls HideFPLogo, dropping TopMost so
' that dialogs or the browser opened next are not kept behind this form.
Namespace FastPaste.UI
Public Class TrialForm


    ''' <summary>
    ''' Days or months still left, depending on the license branch taken in Load; zero means
    ''' Continue is disabled and Purchase gets focus.
    ''' </summary>
    Private nDaysLeft As Integer
    ''' <summary>
    ''' Index of the testimonial picture currently shown, so a click can advance to the next one.
    ''' </summary>
    Private nTestimonialImageIdx As Integer

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        If (LicenseManager.HasLicenseRegistryValue()) Then
            ' Users that already carry a license registry value get a different background image
            ' from first-time trial users.
            Me.TableLayoutPanel2.BackgroundImage = My.Resources.TrialFormForVersion2Users
        Else
            Me.TableLayoutPanel2.BackgroundImage = My.Resources.TrialForm
        End If
    End Sub

    Private Sub TrialForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim didRegister As Boolean = LicenseManager.CurrentCustomer.Registered

        If Not didRegister Then
            ' Values below 1 fall through to "Last day", so zero or negative counts read the same
            ' while the colour turns crimson.
            Me.nDaysLeft = LicenseManager.GetRemainingTrialDays()
            If Me.nDaysLeft > 1 Then
                Me.lblDaysLeft.Text = Me.nDaysLeft & " Days Left"
            ElseIf Me.nDaysLeft = 1 Then
                Me.lblDaysLeft.Text = Me.nDaysLeft & " Day Left"
            Else
                Me.lblDaysLeft.Text = "Last day"
            End If
            If Me.nDaysLeft <= 3 Then Me.lblDaysLeft.ForeColor = Color.Crimson
        ElseIf LicenseManager.CurrentCustomer.Registered AndAlso LicenseManager.CurrentCustomer.ExpiringLicense Then
            'most likely upgrading

            Me.nDaysLeft = LicenseManager.GetDaysToExpiration(LicenseManager.CurrentCustomer)
            If Me.nDaysLeft < 0 Then Me.nDaysLeft = 0
            Select Case Me.nDaysLeft
                Case Is > 1
                    Me.lblDaysLeft.Text = "Upgrade " & Me.nDaysLeft & " months left"
                Case 1
                    Me.lblDaysLeft.Text = "Upgrade a month left!"
                Case 2
                    Me.lblDaysLeft.Text = "Upgrade 2 days left"
                Case Else
                    Me.lblDaysLeft.Text = "Upgrade today!"
            End Select
            If (Me.nDaysLeft <= 5) Then Me.lblDaysLeft.ForeColor = Color.Red
        ElseIf LicenseManager.CurrentCustomer.Registered AndAlso LicenseManager.CurrentCustomer.TrialExtensionLicense AndAlso (Not LicenseManager.CurrentCustomer.ExpiringLicense) Then
            Dim rnd As New Random
            ' Random value from 1 to 19, never zero, so Continue stays enabled while the label
            ' stays blank.
            Me.nDaysLeft = rnd.Next(1, 20)

            'Don't show the number of days left.
            Me.lblDaysLeft.Text = ""
        Else
            ' No branch here assigns nDaysLeft, so it stays at its default of zero and Continue
            ' ends up disabled.
            Trace.Fail("Invalid ending for code. This should be handed over during registration check instead.")
        End If

        ' Appends the label text to the caption, giving a bare trailing dash when the label is
        ' empty.
        Me.Text &= " - " & lblDaysLeft.Text

        Me.ChangeTestimonialPhoto()

        Me.ShowFPLogo()

        ' A disabled Continue button takes on the Contact button's font and greyed text so it
        ' visibly reads as unavailable.
        If (Me.nDaysLeft = 0) Then
            btnContinue.Enabled = False
            btnContinue.Font = btnContact.Font
            btnContinue.ForeColor = SystemColors.GrayText
            btnContinue.SplitGlyphScaling = 1.0F
            btnPurchase.Focus()
        Else
            btnContinue.Focus()
        End If

        ' Bolds whichever edition menu item matches the stored trial edition; the other item is
        ' set to regular weight.
        Select Case SettingsModule.Settings.TrialEdition
            Case eSTDLEdition.FastPasteStandard
                mnuStandard.Font = FontHelper.CreateFont("Tahoma", mnuStandard.Font.Size, True)
                mnuProfessional.Font = FontHelper.CreateFont("Tahoma", mnuStandard.Font.Size, False)
            Case eSTDLEdition.FastPasteProfessional
                mnuStandard.Font = FontHelper.CreateFont("Tahoma", mnuStandard.Font.Size, False)
                mnuProfessional.Font = FontHelper.CreateFont("Tahoma", mnuStandard.Font.Size, True)
        End Select

    End Sub

    ''' <summary>
    ''' A zero argument picks by elapsed trial days; any other value is used directly and wraps past
    ''' 6 back to 1.
    ''' </summary>
    Private Sub ChangeTestimonialPhoto(Optional ByVal nIdx As Integer = 0)
        Dim testimonialIdx As Integer
        Select Case nIdx
            Case 0
                ' Elapsed days, assuming a 14-day trial: with 10 days left this gives 4, which
                ' maps to picture 3.
                testimonialIdx = 14 - LicenseManager.GetRemainingTrialDays()
                Select Case testimonialIdx
                    Case 0 To 2
                        testimonialIdx = 1
                    Case 3
                        testimonialIdx = 2
                    Case 4
                        testimonialIdx = 3
                    Case 5
                        testimonialIdx = 4
                    Case 6
                        testimonialIdx = 5
                    Case 7
                        testimonialIdx = 6
                    Case 8 To 31
                        ' With 2 days left the value is 12, and 12 Mod 6 + 1 gives picture 1.
                        testimonialIdx = testimonialIdx Mod 6 + 1
                    Case Is > 31
                        ' Random.Next excludes the upper bound, so this yields pictures 1 to 5.
                        testimonialIdx = New Random().Next(1, 6)
                End Select
            Case Else
                testimonialIdx = nIdx
                If (testimonialIdx > 6) Then testimonialIdx = 1
        End Select

        ' The picture is looked up by resource name, so resources testimonial_1 through
        ' testimonial_6 are expected.
        Dim img As Image = CType(My.Resources.ResourceManager.GetObject("testimonial_" & testimonialIdx.ToString), Image)
        Me.picTestimonial.BackgroundImageLayout = ImageLayout.None
        Me.picTestimonial.BackgroundImage = img
        Me.picTestimonial.BackColor = Color.White
        Me.nTestimonialImageIdx = testimonialIdx
    End Sub

    Private Sub picTestimonial_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picTestimonial.Click
        ' Repeated clicks cycle the pictures 1 to 6 because values above 6 wrap to 1.
        Me.ChangeTestimonialPhoto(Me.nTestimonialImageIdx + 1)
    End Sub


    Private Sub lblOrderingHelp_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblOrderingHelp.LinkClicked
        HideFPLogo()
        Utils.SystemBrowser.OpenUrl("https://www.fastpaste.example/support")
    End Sub

    Private Sub btnUnlock_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUnlock.Click
        Me.HideFPLogo()
        Dim didRegister As Boolean
        Using frm As New UnlockForm
            frm.ShowDialog(Me)
            didRegister = frm.UnlockSuccessful
        End Using
        If didRegister Then
            ' A successful unlock reuses the Continue path, which closes this form.
            btnContinue_Click(Nothing, Nothing)
        End If
    End Sub

    Private Sub btnContinue_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnContinue.Click
        ' Only unregistered users get their edition set from the trial edition selection.
        If Not LicenseManager.CurrentCustomer.Registered Then FPInfo.Edition = SettingsModule.Settings.TrialEdition
        Me.HideFPLogo()
        Me.Close()
    End Sub

    Private Sub btnContact_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnContact.Click
        Me.HideFPLogo()
        Using frm As New ContactForm
            frm.ShowDialog(Me)
        End Using
    End Sub

    Private Sub btnPurchase_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPurchase.Click
        HideFPLogo()
        FeatureManager.LaunchBuyURL(True)
    End Sub

    Private Sub tmrTopMostInsurance_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrTopMostInsurance.Tick
        'Add some insurance to show on top
        With tmrTopMostInsurance
            ' Disabling the timer first makes this a one-shot reassertion of the top-most state.
            .Enabled = False
            NativeWindowApi.ShowFPLogo(Me)
            Me.TopMost = True
        End With
        NativeWindowApi.ShowFPLogo(Me)
    End Sub

    Private Sub ShowFPLogo()
        NativeWindowApi.ShowFPLogo(Me)
        Me.TopMost = True
    End Sub

    Private Sub HideFPLogo()
        NativeWindowApi.HideFPLogo(Me)
        Me.TopMost = False
    End Sub

    Private Sub TrialForm_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' Repeats the focus choice from Load now that the form is visible.
        If (nDaysLeft = 0) Then
            btnPurchase.Focus()
        Else
            btnContinue.Focus()
        End If
    End Sub

    Private Sub mnuStandard_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuStandard.Click
        With SettingsModule.Settings
            .TrialEdition = eSTDLEdition.FastPasteStandard
            ' The choice is saved before continuing, so it persists and Continue then applies it
            ' as the running edition.
            .Save()
        End With
        Me.btnContinue_Click(Nothing, Nothing)
    End Sub

    Private Sub mnuProfessional_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuProfessional.Click
        With SettingsModule.Settings
            .TrialEdition = eSTDLEdition.FastPasteProfessional
            .Save()
        End With
        Me.btnContinue_Click(Nothing, Nothing)
    End Sub
End Class
End Namespace
