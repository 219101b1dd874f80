' Shows a borderless splash window that is kept out of the taskbar, with version and license text
' drawn over its picture box. The Load handler works out both strings once and stores them in
' fields. The Paint handler only reads those fields and places them at fixed fractions of the form
' size. Painting before Load leaves both strings empty.
Namespace FastPaste.UI
Public NotInheritable Class SplashScreenForm
    Private Const CS_DROPSHADOW As Integer = &H20000
    Private tagFontForDate As Font = New Font("Segoe UI", 11, FontStyle.Regular)
    Private tagFontForLicense As Font = New Font("Segoe UI", 9, FontStyle.Regular)
    Private tagBrushForText As SolidBrush = New SolidBrush(FeatureManager.GetSplashForeColor())
    Private tagLicenseStatus As String = ""

    Private tagFontForFullVersion As Font = New Font("Segoe UI", 12, FontStyle.Bold)
    Private tagBrushForFullVersion As SolidBrush = New SolidBrush(Color.Black)
    Private tagFullVersion As String = ""

    Protected Overrides ReadOnly Property CreateParams() As CreateParams
        Get
            Dim oCreateParameters As CreateParams = MyBase.CreateParams
            ' The drop-shadow class style is added only when the OS reports drop-shadow support,
            ' because the form has no border.
            If OSFeature.IsPresent(SystemParameter.DropShadow) Then
                oCreateParameters.ClassStyle = oCreateParameters.ClassStyle Or CS_DROPSHADOW
            End If
            Return oCreateParameters
        End Get
    End Property

    Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.ShowInTaskbar = False
        Me.FormBorderStyle = Windows.Forms.FormBorderStyle.None
        Me.Icon = FeatureManager.GetIcon()
        Me.Text = FeatureManager.GetApplicationName(True, False)
    End Sub

    Private Sub SplashScreenForm_Load(sender As Object, e As EventArgs) Handles Me.Load
        InitializeLabels()
    End Sub

    Private Sub InitializeLabels()
        Me.tagFullVersion = FeatureManager.GetVersionAndEdition()

        ' When licensing is disabled, tagLicenseStatus stays empty, and the Paint handler skips
        ' that line under the same check.
        If Not FeatureManager.GetFeatureEnabled(eFeature.Licensing) Then Return
        If LicenseManager.CurrentCustomer.Registered Then
            If LicenseManager.CurrentCustomer.AnonymousLicense Then
                Me.tagLicenseStatus = My.Resources.License.About_APP_TRIAL_UNLIMITED & LicenseManager.CurrentCustomer.LicenseID
            Else
                Me.tagLicenseStatus = My.Resources.License.About_APP_LICENSED_FOR & LicenseManager.CurrentCustomer.LicensedToName
            End If
        Else
            ' With 5 days left, the text is the trial prefix, "5", then the day-left suffix; zero
            ' or fewer days gives the no-license text.
            Dim iTrialdays As Integer = LicenseManager.GetRemainingTrialDays()
            If iTrialdays > 0 Then
                Me.tagLicenseStatus = My.Resources.License.About_APP_IN_TRIAL_FOR & CStr(iTrialdays) & My.Resources.License.About_APP_DAY_LEFT
            Else
                Me.tagLicenseStatus = My.Resources.License.About_APP_NO_LICENSE
            End If
        End If
    End Sub

    Private Sub picSplash_Paint(sender As Object, e As PaintEventArgs) Handles picSplash.Paint
        ' Painting is skipped while the form is being disposed or after it has been disposed.
        If Me.Disposing Or Me.IsDisposed Then Return

        Const drawingRectXRatio As Double = 0.3229166666666667
        Const drawingVersionYRatio As Double = 0.5071428571428571
        Const drawingLicenseYRatio As Double = 0.6071428571428571

        ' Positions scale with the form; for 480x280, x is 155, the version y is 142 and the
        ' license y is 170.
        Dim iXPos As Integer = CInt(Me.Size.Width * drawingRectXRatio)
        Dim iYPos As Integer = CInt(Me.Size.Height * drawingVersionYRatio)


        ' The point keeps the version y before iYPos is reused for the license line.
        Dim oPoint = New Point(iXPos, iYPos)

        If FeatureManager.GetFeatureEnabled(eFeature.Licensing) Then
            iYPos = CInt(Me.Size.Height * drawingLicenseYRatio)
            e.Graphics.DrawString(Me.tagLicenseStatus, tagFontForDate, tagBrushForText, New Point(iXPos, iYPos), StringFormat.GenericDefault)
        End If

        e.Graphics.DrawString(Me.tagFullVersion, Me.tagFontForFullVersion, tagBrushForFullVersion, oPoint, StringFormat.GenericDefault)
    End Sub
End Class
End Namespace
