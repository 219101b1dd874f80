' A license-unlock dialog that takes a code typed into txtCode or found on the clipboard, checks
' it with LicenseManager.IsLicenseValid and passes a valid code to AttemptUnlock. AttemptUnlock is
' the shared exit path: it sets the success flag, shows the license message and closes the form.
' Clipboard watching starts when the form is shown and is unhooked both on close and inside
' AttemptUnlock. FormClosing reads the success flag to refuse an OK close that did not unlock.
Namespace FastPaste.UI
Public Class UnlockForm
    Inherits AbstractForm

    Private mbUnlockSuccessful As Boolean
    ''' <summary>
    ''' The Close button uses this flag so its first click can offer to use the typed code and its
    ''' second click always closes.
    ''' </summary>
    Private mbIsFirstClick As Boolean = False

    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
    End Sub


    Private Sub StopMonitoringClipboard()
        RemoveHandler modMessageListener.ClipboardChanged, AddressOf MonitorClipboard
    End Sub

    Private Sub StartMonitoringClipboard()
        AddHandler modMessageListener.ClipboardChanged, AddressOf MonitorClipboard
        ' Checks the clipboard once right away, so a code copied before the dialog opened is found
        ' without waiting for a change event.
        Me.MonitorClipboard()
    End Sub

    Private Sub MonitorClipboard()
        'Don't monitor if we don't have to
        Dim bRegistered As Boolean = LicenseManager.CurrentCustomer.Registered
        ' A registered customer whose license is not expiring has nothing to unlock, so the
        ' clipboard is ignored; unregistered or expiring customers are still watched.
        If bRegistered Then
            If Not LicenseManager.CurrentCustomer.ExpiringLicense Then Exit Sub

        End If

        'Monitor for unlock codes in the clipboard
        Dim licenseCode As String = Trim(System.Windows.Forms.Clipboard.GetText())
        If LicenseManager.IsLicenseValid(licenseCode) Then
            txtCode.Text = licenseCode
            ' The dialog is hidden before AttemptUnlock shows the license message with this form
            ' as owner.
            Me.Visible = False

            'Try to unlock with the new text
            Me.AttemptUnlock(licenseCode)
        End If
    End Sub

    Public ReadOnly Property UnlockSuccessful() As Boolean
        Get
            Return mbUnlockSuccessful
        End Get
    End Property

#Region "Form Events"
    '*******************************Form Events**********************************
    'Form Events. Just Mapping Control Events to Class methods
    '****************************************************************************
    Private Sub UnlockForm_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        'Set focus and monitor the clipboard for unlock codes
        Me.txtCode.Focus()

        Me.StartMonitoringClipboard()

    End Sub

    Private Sub UnlockForm_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        Me.StopMonitoringClipboard()
    End Sub

    Private Sub UnlockForm_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' An OK result without a successful unlock cancels the close and keeps the dialog open;
        ' any other DialogResult closes freely.
        If Me.DialogResult = Windows.Forms.DialogResult.OK Then
            If Not mbUnlockSuccessful Then
                e.Cancel = True
            End If
        End If
    End Sub

    Private Sub AttemptUnlock(ByVal licenseCode As String)
        ' Unhooking first stops a clipboard change during the message from re-entering
        ' AttemptUnlock.
        Me.StopMonitoringClipboard()
        ' Set before Close so FormClosing lets the close through and UnlockSuccessful reports true
        ' to the caller.
        mbUnlockSuccessful = True
        LicenseManager.ShowLicenseMessage(licenseCode, Me)
        Me.Close()
    End Sub

    Private Sub txtCode_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCode.KeyDown
        ' Only a bare Enter counts. An invalid code on Enter does nothing, with no error message,
        ' unlike the Unlock button.
        If e.KeyCode = Keys.Enter AndAlso e.Modifiers = 0 Then
            Dim sKey As String = Trim(txtCode.Text)
            If LicenseManager.IsLicenseValid(sKey) Then
                e.SuppressKeyPress = True
                e.Handled = True
                Me.AttemptUnlock(sKey)
            End If
        End If

    End Sub

    Private Sub txtCode_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCode.TextChanged
        'Enable the unlock button only is there is some text in the text control
        btnUnlock.Enabled = txtCode.Text.Trim <> String.Empty
    End Sub


    Private Sub btnUnlock_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnUnlock.Click
        Dim licenseCode As String = Trim(txtCode.Text)

        modWaitCursor.ShowWaitCursor(False)
        ' Blocks the UI thread for one second under the wait cursor before validating.
        Threading.Thread.Sleep(1000)
        If LicenseManager.IsLicenseValid(licenseCode) Then
            modWaitCursor.RemoveWaitCursor()

            Me.AttemptUnlock(licenseCode)

        Else
            modWaitCursor.RemoveWaitCursor()
            MsgBox("You have entered an invalid unlock code.", MsgBoxStyle.Exclamation)

        End If
    End Sub

    Private Sub btnPurchase_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPurchase.Click
        modFeatureManager.FeatureManager.LaunchBuyURL(True)
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        If mbIsFirstClick Then
            Me.Close()

        Else
            Me.mbIsFirstClick = True

            ' Select Case True runs the first true case; the three empty cases let unregistered,
            ' expiring or trial-extension customers fall through to the code check, while anyone
            ' else exits and the next click closes.
            Select Case True
                Case Not LicenseManager.CurrentCustomer.Registered
                Case LicenseManager.CurrentCustomer.ExpiringLicense
                Case LicenseManager.CurrentCustomer.TrialExtensionLicense
                Case Else : Exit Sub
            End Select

            ' A valid code in the box prompts the user; either answer leaves the form open unless
            ' the unlock closes it.
            If LicenseManager.IsLicenseValid(txtCode.Text) Then
                If MsgBox("Would you like to use your new code to unlock Fast Paste now?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    Me.AttemptUnlock(txtCode.Text)
                End If
                Exit Sub
            End If
        End If
    End Sub

#End Region

End Class
End Namespace
