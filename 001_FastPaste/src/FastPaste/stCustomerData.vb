' Holds one parsed license: the registration outcome, who and what it covers, and its purchase and
' expiry details. LicenseManager keeps one instance as CurrentCustomer and replaces it wholesale
' whenever a code is read.
Namespace FastPaste
    Public Structure stCustomerData
        Public Registered As Boolean
        Public LicenseCode, LicensedToName, FailureMessage As String
        Public AnonymousLicense As Boolean
        Public LicenseID As String

        Public FirstName, LastName, CompanyName As String
        Public CompanyLicense As Boolean
        Public NumberOfLicenses As Integer
        Public Product As String
        Public CommercialUse As Boolean
        Public PurchaseDate As DateTime
        Public ExpiringLicense As Boolean
        Public ExpirationDate As DateTime
        Public TrialExtensionLicense As Boolean
        Public SingleUserLicense As Boolean
        Public FamilyLicense As Boolean

        ''' <summary>
        ''' True for anything not fully licensed: unregistered data, or a registered trial extension
        ''' license.
        ''' </summary>
        Public ReadOnly Property IsTrial As Boolean
            Get
                If Not Registered OrElse TrialExtensionLicense Then
                    Return True
                End If
                Return False
            End Get
        End Property
    End Structure
End Namespace
