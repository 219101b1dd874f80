Namespace FastPaste
''' <summary>
''' Reads licence codes. Reading a code is the licence check itself, and no code format is known
''' to this build, so every code is refused: the result is unregistered and carries a failure
''' message, and the trial runs as LicenseManager counts it.
''' </summary>
Public MustInherit Class modProtectionLicenseReader

    Public Shared Function ReadLicense(ByVal licenseCode As String) As stCustomerData
        Dim data As New stCustomerData
        data.Registered = False
        data.LicenseCode = licenseCode
        data.FailureMessage = "The license code is not valid."
        Return data
    End Function

    ''' <summary>
    ''' The code without surrounding white space; Nothing when nothing is left.
    ''' </summary>
    Public Shared Function RemoveBeginEndAndWhiteSpaces(ByVal licenseCode As String) As String
        If licenseCode Is Nothing Then Return Nothing
        Dim code As String = licenseCode.Trim()
        If code.Length = 0 Then Return Nothing
        Return code
    End Function

End Class
End Namespace
