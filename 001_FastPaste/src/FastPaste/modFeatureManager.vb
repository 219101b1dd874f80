Namespace FastPaste
''' <summary>
''' What this build is called and which features each edition has. Standard lacks scripts,
''' encryption and portable deploy, the features an upgrade is offered for; Professional has them
''' all. FPInfo.Edition comes from the licence or, in the trial, from the edition the user picked.
''' </summary>
Public Module modFeatureManager

    Public NotInheritable Class FeatureManager

        Private Const ApplicationName As String = "FastPaste"
        Private Const HelpFileName As String = "FastPaste.chm"

        ''' <summary>
        ''' Editions this build can run as, also as a trial.
        ''' </summary>
        Public Shared ReadOnly CurrentAppSupportedEditions As eSTDLEdition() = {eSTDLEdition.FastPasteStandard, eSTDLEdition.FastPasteProfessional}

        Private Sub New()
        End Sub

        ''' <summary>
        ''' Licence product codes this build accepts, one per edition.
        ''' </summary>
        Public Shared Function GetAcceptedLicenseProductCodes() As String()
            Return New String() {LicenseManager.StandardCodePrefix, LicenseManager.ProfessionalCodePrefix}
        End Function

        Public Shared Function GetEditionFromLicenseProductCode(ByVal productCode As String) As eSTDLEdition
            If productCode = LicenseManager.ProfessionalCodePrefix Then Return eSTDLEdition.FastPasteProfessional
            Return eSTDLEdition.FastPasteStandard
        End Function

        Public Shared Function GetFeatureEnabled(ByVal feature As eFeature) As Boolean
            Select Case feature
                Case eFeature.Scripts, eFeature.Encryption, eFeature.DeployableToUSB
                    Return FPInfo.Edition = eSTDLEdition.FastPasteProfessional
                Case Else
                    Return True
            End Select
        End Function

        Private Shared Function GetEditionName() As String
            If FPInfo.Edition = eSTDLEdition.FastPasteProfessional Then Return "Professional"
            Return "Standard"
        End Function

        ''' <summary>
        ''' Release 30 with minor version 3 gives "3.3".
        ''' </summary>
        Public Shared Function GetVersion() As String
            Return CStr(FPInfo.ReleaseNumber \ 10) & "." & clsFPInfo.VersionMinor
        End Function

        ''' <summary>
        ''' For example "FastPaste", "FastPaste Professional", "FastPaste 3.3" or
        ''' "FastPaste 3.3 Professional".
        ''' </summary>
        Public Shared Function GetApplicationName(ByVal includeEdition As Boolean, ByVal includeVersion As Boolean) As String
            Dim name As String = ApplicationName
            If includeVersion Then name &= " " & GetVersion()
            If includeEdition Then name &= " " & GetEditionName()
            Return name
        End Function

        Public Shared Function GetVersionAndEdition() As String
            Return "Version " & GetVersion() & " " & GetEditionName()
        End Function

        Public Shared Function GetHelpFileName() As String
            Return HelpFileName
        End Function

        Public Shared Function GetIcon() As Icon
            Return My.Resources.FP_Icon
        End Function

        Public Shared Function GetSplashForeColor() As Color
            Return Color.DimGray
        End Function

        Public Shared Function GetSupportMailToLink() As String
            Return EmailValidator.cMailTo & TelleniaWeb.EMAIL_Support
        End Function

        Public Shared Function GetSupportURL() As String
            Return TelleniaWeb.URL_FP_Support
        End Function

        ''' <summary>
        ''' Opens the purchase page. With offerUpgrade, a registered Standard customer gets the
        ''' upgrade page instead.
        ''' </summary>
        Public Shared Sub LaunchBuyURL(ByVal offerUpgrade As Boolean)
            If offerUpgrade AndAlso LicenseManager.CurrentCustomer.Registered AndAlso FPInfo.Edition = eSTDLEdition.FastPasteStandard Then
                LaunchUpgradeToHigherEditionURL()
            Else
                UrlMailHelper.OpenUrl(TelleniaWeb.URL_FP_Buy)
            End If
        End Sub

        Public Shared Sub LaunchUpgradeToHigherEditionURL()
            UrlMailHelper.OpenUrl(TelleniaWeb.URL_FP_UpgradeToProfessional())
        End Sub

    End Class

End Module
End Namespace
