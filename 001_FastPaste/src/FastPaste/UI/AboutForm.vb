' Shows an About dialog with the program title, version and edition, and the current license
' status. On load it fills in the year placeholder and then builds the registration text. The
' re-register button opens the unlock dialog modally and then rebuilds the same text, so changes
' made there show at once. The link handlers open fixed web pages or the support mail link through
' SystemBrowser.
Imports FastPaste.Utils

Namespace FastPaste.UI
Public Class AboutForm


	Private Sub btnReregister_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReregister.Click

		' The Using block disposes the modal dialog once it closes, before the labels are
		' refreshed.
		Using form As New UnlockForm
			form.ShowDialog(Me)
		End Using

		FillForm()

	End Sub

	Private Sub AboutForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
		' Runs only on Load because the placeholder is gone after the first replacement.
		lblInfo.Text = lblInfo.Text.Replace("%YEAR%", Date.Now.Year.ToString())

		FillForm()
	End Sub

	''' <summary>
	''' Called both on load and after the unlock dialog, so each branch sets color and alignment
	''' itself rather than keeping the previous state.
	''' </summary>
	Private Sub FillForm()

		lblProgramName.Text = My.Application.Info.Title
		lblVersion.Text = modFeatureManager.FeatureManager.GetVersionAndEdition()

		If LicenseManager.CurrentCustomer.Registered = False Then
			ToolTipMain.SetToolTip(btnReregister, "Activate or change registration number")

			lblRegisteredTo.Text = "UNREGISTERED COPY - for limited demo use (" & CStr(LicenseManager.GetRemainingTrialDays()) & " days left)"
			lblRegisteredTo.ForeColor = Color.DarkRed
			lblRegisteredTo.TextAlign = ContentAlignment.MiddleCenter
		Else
			lblRegisteredTo.ForeColor = Color.Black
			lblRegisteredTo.TextAlign = ContentAlignment.MiddleLeft
			lblRegisteredTo.Text = "Registered copy of FastPaste" & vbCrLf & "Licensed To: " & LicenseManager.CurrentCustomer.LicensedToName
			' Exactly one seat counts as single-user even when CompanyLicense is set. For example,
			' CompanyLicense with NumberOfLicenses = 1 shows "Single User License" and "(1 seat)".
			If LicenseManager.CurrentCustomer.SingleUserLicense OrElse LicenseManager.CurrentCustomer.NumberOfLicenses = 1 Then
				lblRegisteredTo.Text &= vbCrLf & "Single User License"
				If LicenseManager.CurrentCustomer.NumberOfLicenses = 1 Then
					lblRegisteredTo.Text &= vbCrLf & "(1 seat)"
				Else
					lblRegisteredTo.Text &= LicenseManager.CurrentCustomer.NumberOfLicenses & " seats)"
				End If

			ElseIf LicenseManager.CurrentCustomer.CompanyLicense Then
				lblRegisteredTo.Text &= vbCrLf & "Company license (up to " & LicenseManager.CurrentCustomer.NumberOfLicenses & " seats)"
			End If
			' Extra lines are added in a fixed order: name, license kind, commercial restriction,
			' then expiration.
			If LicenseManager.CurrentCustomer.CommercialUse = False Then
				lblRegisteredTo.Text &= vbCrLf & "Non-commercial use only"
			End If
			If LicenseManager.CurrentCustomer.ExpiringLicense Then
				lblRegisteredTo.Text &= vbCrLf & "Expiration Date: " & LicenseManager.CurrentCustomer.ExpirationDate.ToShortDateString
			End If
		End If
    End Sub

    Private Sub SupportMail_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)

        SystemBrowser.OpenUrl(modFeatureManager.FeatureManager.GetSupportMailToLink())

    End Sub

    Private Sub lnkTellenia_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkTellenia.LinkClicked

        SystemBrowser.OpenUrl("http://www.fastpaste.example/")

    End Sub

    Private Sub lblFAQ_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblFAQ.LinkClicked

        SystemBrowser.OpenUrl("http://www.fastpaste.com/download/faq")

    End Sub
End Class
End Namespace
