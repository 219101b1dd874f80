' Decides whether the application runs licensed or on trial, and keeps the result in
' CurrentCustomer. A license code is loaded from settings or the current user's registry and
' parsed by modProtectionLicenseReader. It is then checked against the accepted product codes, and
' the matching edition is set on FPInfo; each reload raises LicenseChanged. For unregistered use,
' two trial dates and a day-of-use counter are stored as encoded registry strings and combined
' into a remaining-days figure. SaveLicenseCode and CheckRegistryKey refresh the license, while
' UpdateTrialUsage advances the trial counter.
Imports Microsoft.Win32
Imports FastPaste
Imports FastPaste.modFeatureManager
Imports FastPaste.UI

Module LicenseManager

    Public Delegate Sub LicenseChangedHandler()

    ''' <summary>
    ''' Raised after each license reload and each trial counter write, so anything showing
    ''' CurrentCustomer can refresh.
    ''' </summary>
    Public Event LicenseChanged As LicenseChangedHandler
    ''' <summary>
    ''' Shared license state read by the checks below. ReadLicense replaces it, and because it is a
    ''' structure, copies held elsewhere do not see later changes.
    ''' </summary>
    Public CurrentCustomer As New stCustomerData

    Public Const StandardCodePrefix As String = "FPSTD"
    Public Const ProfessionalCodePrefix As String = "FPPRO"
    Private Const REGK_LICENSE As String = "SOFTWARE\Tellenia\FP\"
    Private Const REGHV_LICENSE As String = "LC"

    ''' <summary>
    ''' Set to today's date each time ShowTrialDialog runs.
    ''' </summary>
    Public LastPromptDate As DateTime? = Nothing
    Public RegistryKeyMissing As Boolean = False

    Private Const CRC32_ As String = "CRC32"
    Private Const CRC32_Integrity As String = "CRC32_Integrity"
    Private Const CRC32_Hash As String = "CRC32_Hash"
    Private Const CRC32Reg As String = "SOFTWARE\Tellenia\FP\" & CRC32_

    Public Const TrialDays As Integer = 14
    ''' <summary>
    ''' While the usage counter is below this value, GetRemainingTrialDays never reports fewer than
    ''' this minus the counter.
    ''' </summary>
    Private Const MAXINITIALTRIALDAYS As Integer = 7

    ''' <summary>
    ''' Date of the first UpdateTrialUsage call in this process; a later call on that same date
    ''' returns early.
    ''' </summary>
    Private fLastTrialCheck As DateTime?

    Public Const ExpiryWarningDays As Integer = 5
    Public Const ReminderDays As Integer = 45

    Private Sub RaiseCustomerDataChanged()
        RaiseEvent LicenseChanged()
    End Sub

    ''' <summary>
    ''' Opens without creating, so RegistryKeyMissing shows whether the trial key existed. The trial
    ''' methods call CreateSubKey on the same looked-up path and would make it exist. The license is
    ''' then reloaded.
    ''' </summary>
    Public Sub CheckRegistryKey()
        Dim k As RegistryKey = Registry.CurrentUser.OpenSubKey(StringTable.LookupString(14082))
        RegistryKeyMissing = (k Is Nothing)
        If Not k Is Nothing Then k.Close()
        ReadLicense()
    End Sub

    ''' <summary>
    ''' Parses without touching CurrentCustomer. An expiring license counts as invalid from its
    ''' expiry day on, because 0 days is below 1.
    ''' </summary>
    Public Function IsLicenseValid(licenseCode As String) As Boolean
        Dim tmpCustomerData As stCustomerData = modProtectionLicenseReader.ReadLicense(licenseCode)

        If tmpCustomerData.Registered AndAlso tmpCustomerData.ExpiringLicense AndAlso GetDaysToExpiration(tmpCustomerData) < 1 Then Return False Else Return tmpCustomerData.Registered
    End Function

    ''' <summary>
    ''' Rebuilds CurrentCustomer from the stored code, sets FPInfo.Edition and fills LicensedToName.
    ''' It raises LicenseChanged whether or not a code was found.
    ''' </summary>
    Private Sub ReadLicense()
        Dim code As String = LoadWarningLicenseCode(FPInfo.PortableMode)
        If code Is Nothing OrElse code = "" Then
            CurrentCustomer.Registered = False
        Else
            CurrentCustomer = modProtectionLicenseReader.ReadLicense(code)
        End If

        ' A code that fails to parse or names a product this build does not accept falls back to a
        ' fresh unregistered record, so no fields from the parse survive.
        If Not CurrentCustomer.Registered OrElse Not FeatureManager.GetAcceptedLicenseProductCodes.Contains(CurrentCustomer.Product) Then
            CurrentCustomer = New stCustomerData
            CurrentCustomer.Registered = False
            CurrentCustomer.LicensedToName = StringTable.LookupString(14126)
            CurrentCustomer.Product = ""
            ' The trial edition chosen in settings is used only if this build supports it;
            ' otherwise the trial runs as Professional.
            If FeatureManager.CurrentAppSupportedEditions.Contains(SettingsModule.Settings.TrialEdition) Then
                FPInfo.Edition = SettingsModule.Settings.TrialEdition
            Else
                FPInfo.Edition = eSTDLEdition.FastPasteProfessional
            End If
        Else
            ' A trial extension keeps the edition already set on FPInfo instead of deriving one
            ' from the product code.
            If Not CurrentCustomer.TrialExtensionLicense Then FPInfo.Edition = FeatureManager.GetEditionFromLicenseProductCode(CurrentCustomer.Product)
            If Not CurrentCustomer.AnonymousLicense Then
                If CurrentCustomer.CompanyLicense Then
                    CurrentCustomer.LicensedToName = CurrentCustomer.CompanyName
                Else
                    CurrentCustomer.LicensedToName = CurrentCustomer.FirstName & StringTable.LookupString(16847) & CurrentCustomer.LastName
                End If
            End If
        End If

        RaiseCustomerDataChanged()
    End Sub

    ''' <summary>
    ''' Stores a pasted code and reloads it. A Nothing result from RemoveBeginEndAndWhiteSpaces is
    ''' reported with a message box, and nothing is stored.
    ''' </summary>
    Public Sub SaveLicenseCode(licensecode As String)
        Dim failure As Boolean = False
        Try
            Dim cleanCode As String = modProtectionLicenseReader.RemoveBeginEndAndWhiteSpaces(licensecode)
            If cleanCode Is Nothing Then
                failure = True
            Else
                ' If settings already hold a code, the new code replaces it there as given.
                ' Otherwise the cleaned code goes to the registry value that
                ' LoadWarningLicenseCode reads back.
                If Not String.IsNullOrEmpty(SettingsModule.Settings.LC) Then
                    SettingsModule.Settings.LC = licensecode
                Else
                    Dim key As RegistryKey = Registry.CurrentUser.CreateSubKey(StringTable.LookupString(14139))
                    key.SetValue(StringTable.LookupString(12482), cleanCode)
                    key.Close()
                End If
            End If
        Catch ex As Exception
            failure = True
            Trace.Fail(StringTable.LookupString(12485) & ex.ToString)
            Exit Sub
        End Try
        If failure Then
            MsgBox(StringTable.LookupString(12526), MsgBoxStyle.Critical)
        Else
            ' Reloading makes the new code take effect at once and raises LicenseChanged.
            ReadLicense()
        End If
    End Sub

    ''' <summary>
    ''' Returns the stored license code
    ''' </summary>
    Private Function LoadWarningLicenseCode(ByVal aPortableMode As Boolean) As String
        ' Settings take precedence over the registry. CreateSubKey makes the key if it is absent,
        ' and a missing value yields Nothing, which ReadLicense treats like an empty code.
        Try
            If Not String.IsNullOrEmpty(SettingsModule.Settings.LC) Then Return SettingsModule.Settings.LC
            Dim key As RegistryKey = Registry.CurrentUser.CreateSubKey(StringTable.LookupString(14139))
            Return CStr(key.GetValue(StringTable.LookupString(12482)))
        Catch ex As Exception
            Trace.Fail(StringTable.LookupString(12334) & ex.ToString)
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Counts whole calendar days from today to the expiry date: 0 on the expiry day itself,
    ''' negative afterwards. Non-expiring data returns 1000, which exceeds every threshold callers
    ''' compare against.
    ''' </summary>
    Public Function GetDaysToExpiration(customerData As stCustomerData) As Integer
        If customerData.ExpiringLicense Then
            Return DateDiff(DateInterval.Day, Date.Now.Date, customerData.ExpirationDate.Date)
        End If
        Trace.Fail(StringTable.LookupString(12343))
        Return 1000
    End Function

    ''' <summary>
    ''' Picks the text by seat count. For single-user or one-seat licenses, the license ID is
    ''' included only when the license is anonymous and allowLicenseInclude is set. Named licenses
    ''' with up to three seats show the count; other cases append the count or a third of it.
    ''' </summary>
    Public Function GetLicenseDescription(allowLicenseInclude As Boolean) As String
        If CurrentCustomer.SingleUserLicense Or CurrentCustomer.NumberOfLicenses = 1 Then
            If CurrentCustomer.AnonymousLicense Then
                If allowLicenseInclude Then
                    Return StringTable.LookupString(12682) & CurrentCustomer.LicenseID
                Else
                    Return StringTable.LookupString(12688)
                End If
            Else
                If CurrentCustomer.NumberOfLicenses <= 3 Then
                    Dim str As String = StringTable.LookupString(12708)
                    If CurrentCustomer.NumberOfLicenses = 1 Then
                        str &= StringTable.LookupString(17630)
                    Else
                        str = str & CurrentCustomer.NumberOfLicenses & StringTable.LookupString(17641)
                    End If
                    Return str
                Else
                    ' CInt rounds the third, so 4 seats give 1 and 5 seats give 2.
                    Return StringTable.LookupString(12621) & CInt(CurrentCustomer.NumberOfLicenses / 3) & StringTable.LookupString(12610)
                End If
            End If
        Else
            Return StringTable.LookupString(12621) & CurrentCustomer.NumberOfLicenses & StringTable.LookupString(17662)
        End If
    End Function

    Public Function ShowTrialDialog(Optional showNotificationMessages As Boolean = True) As Boolean
        LastPromptDate = DateTime.Now.Date
        Using trialForm As New TrialForm
            If showNotificationMessages Then
                ' Without notification messages, the dialog is only shown over an existing main
                ' form. With no main form it is skipped after a trace.
                If frmMainInstance Is Nothing Then
                    trialForm.ShowDialog()
                Else
                    trialForm.ShowDialog(frmMainInstance)
                End If
            Else
                If frmMainInstance Is Nothing Then
                    Trace.Fail(StringTable.LookupString(12655))
                Else
                    trialForm.ShowDialog(frmMainInstance)
                End If
            End If
        End Using
        ' And binds tighter than Or here. False means an exhausted trial, or a registered expiring
        ' license past its expiry day; the expiry day itself still passes, since the test is below
        ' 0.
        If (Not CurrentCustomer.Registered AndAlso GetRemainingTrialDays() <= 0) Or CurrentCustomer.Registered And (CurrentCustomer.ExpiringLicense AndAlso GetDaysToExpiration(CurrentCustomer) < 0) Then
            Return False
        End If
        Return True
    End Function

    Public Function IsTrialLimited() As Boolean
        ' True while unregistered, for a trial extension, or for an expiring license within 5 days
        ' of expiry, including after it has expired.
        Return Not CurrentCustomer.Registered Or CurrentCustomer.Registered And (CurrentCustomer.ExpiringLicense AndAlso GetDaysToExpiration(CurrentCustomer) <= 5) Or CurrentCustomer.TrialExtensionLicense
    End Function

    Public Sub ShowLicenseMessage(licenseCode As String, parentForm As Form)
        SaveLicenseCode(licenseCode)
        If CurrentCustomer.CompanyLicense Then
            MsgBox(StringTable.LookupString(12557) & FeatureManager.GetApplicationName(True, False) & StringTable.LookupString(12551) & CurrentCustomer.CompanyName & StringTable.LookupString(23339), MsgBoxStyle.Information)
        Else
            MsgBox(StringTable.LookupString(12557) & FeatureManager.GetApplicationName(True, False) & StringTable.LookupString(12999) & CurrentCustomer.FirstName & StringTable.LookupString(12933), MsgBoxStyle.Information)
        End If
    End Sub

    ''' <summary>
    ''' Only tests that the value exists; its contents are not read.
    ''' </summary>
    Public Function HasLicenseRegistryValue() As Boolean
        Try
            Dim fkey As RegistryKey = Registry.CurrentUser.OpenSubKey(StringTable.LookupString(12972))
            If Not fkey Is Nothing Then
                If Not fkey.GetValue(StringTable.LookupString(12873)) Is Nothing Then
                    fkey.Close()
                    Return True
                Else
                    fkey.Close()
                End If
            End If
            Return False
        Catch ex As Exception
            Trace.Fail(ex.ToString)
            Return False
        End Try
    End Function

#Region "TRIAL ADVANCED MANAGER"

    Public Sub UpdateTrialUsage()
        If CurrentCustomer.Registered Then Exit Sub
        If fLastTrialCheck.HasValue Then
            If fLastTrialCheck.Value = DateTime.Now.Date Then Exit Sub
        Else
            fLastTrialCheck = DateTime.Now.Date
        End If
        ' No initialization date means this is the first trial use. Both dates are set to today,
        ' so the test below finds today and the counter is not bumped on that first call.
        Dim p As Nullable(Of DateTime) = GetTrialEndDate()
        If Not p.HasValue Then
            MarkTrialInitializationStartDate()
            MarkTrialStartDate()
        End If
        p = GetInitialTrialStartDate()
        ' Any other day of use moves the start mark to today and adds one to the counter, so the
        ' counter grows by at most one per calendar day.
        If Not p.HasValue OrElse GetInitialTrialStartDate().Value.Date <> DateTime.Now.Date Then
            MarkTrialStartDate()
            SetTrialDoped(RawTrialDopedTimes() + 1)
        End If

        RaiseCustomerDataChanged()
    End Sub

    ''' <summary>
    ''' Returns the remaining trial days
    ''' </summary>
    Public Function GetRemainingTrialDays() As Integer
        ' Combines days since the initialization date with the usage counter. Example: 10 days
        ' elapsed with a counter of 2 give 14 - 10 = 4 from the date and 7 - 2 = 5 from the
        ' counter, and the larger value, 5, is returned. Once the counter reaches 7, only the date
        ' figure counts.
        Dim trialStartDate As DateTime? = GetTrialEndDate()

        If trialStartDate.HasValue Then
            Dim dopedTimes As Integer = RawTrialDopedTimes()
            ' Days since the date written by MarkTrialInitializationStartDate. Named apart from the
            ' constant TrialDays, which a local of the same name would hide.
            Dim elapsedDays As Integer = DateDiff(DateInterval.Day, trialStartDate.Value, DateTime.Now.Date)

            ' A date in the future, as after the clock is turned back, counts as the whole trial
            ' already used, leaving 0.
            If elapsedDays < 0 Then
                elapsedDays = TrialDays
            End If

            Dim diffFromStartDate As Integer = TrialDays - elapsedDays
            If diffFromStartDate < 0 Then diffFromStartDate = 0

            Dim daysLeft As Integer
            If dopedTimes >= MAXINITIALTRIALDAYS Then
                daysLeft = diffFromStartDate
            Else
                Dim firstDopedDays As Integer = MAXINITIALTRIALDAYS - dopedTimes
                If firstDopedDays < 0 Then
                    firstDopedDays = 0
                End If
                daysLeft = If(diffFromStartDate > firstDopedDays, diffFromStartDate, firstDopedDays)
            End If

            ' When nothing is left and the initialization date is more than 120 days back, the
            ' trial state is reset and a full trial is granted again.
            If daysLeft = 0 Then
                If trialStartDate.HasValue Then
                    If DateDiff(DateInterval.Day, DateTime.Now.Date, trialStartDate.Value) < -120 Then
                        MarkTrialInitializationStartDate()
                        MarkTrialStartDate()
                        SetTrialDoped(0)
                        Return TrialDays
                    End If
                End If
            End If

            Return daysLeft
        End If
        ' With no readable initialization date, the full trial is reported.
        Return TrialDays
    End Function

    ''' <summary>
    ''' The counter is stored as a date that many days after the base date used in SetTrialDoped. A
    ''' missing value reads as 0, whose one-character string fails the length test in
    ''' DecryptRegistryCode, so the count is 0.
    ''' </summary>
    Private Function RawTrialDopedTimes() As Integer
        Dim times As Integer

        Try
            Dim r1 As RegistryKey = Registry.CurrentUser.CreateSubKey(StringTable.LookupString(14082))
            Dim p1 As String = CStr(r1.GetValue(StringTable.LookupString(12864), 0))
            r1.Close()

            Dim p2 As DateTime? = DecryptRegistryCode(p1)
            If p2.HasValue Then
                times = CInt(DateDiff(DateInterval.Day, New DateTime(2020, 1, 1), p2.Value))
                If times < 0 Then
                    times = 0
                End If
            Else
                times = 0
            End If
        Catch ex As Exception
            Trace.Fail(StringTable.LookupString(12891) & ex.ToString)
            times = 0
        End Try

        Return times
    End Function

    ''' <summary>
    ''' Stores the number of days counted from 1/1/2020
    ''' </summary>
    ''' <param name="ndays"></param>
    Private Sub SetTrialDoped(ByVal ndays As Integer)
        ' Encodes the count as the base date plus ndays, so RawTrialDopedTimes recovers it with
        ' DateDiff; passing 0 clears the counter.
        Try
            Dim r1 As RegistryKey = Registry.CurrentUser.CreateSubKey(StringTable.LookupString(14082))
            Dim startDate As DateTime = New DateTime(2020, 1, 1)
            Dim p1 As String = EncryptTrialRegistryTarget(startDate.AddDays(ndays))
            r1.SetValue(StringTable.LookupString(12864), p1)
            r1.Close()
            RaiseCustomerDataChanged()
        Catch ex As Exception
            Trace.Fail(StringTable.LookupString(12901) & ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Reads the date written by MarkTrialInitializationStartDate, which GetRemainingTrialDays
    ''' measures elapsed days from.
    ''' </summary>
    Private Function GetTrialEndDate() As DateTime?
        Try
            Dim r1 As RegistryKey = Registry.CurrentUser.CreateSubKey(StringTable.LookupString(14082))
            Dim result As DateTime? = DecryptRegistryCode(r1.GetValue(StringTable.LookupString(12815), StringTable.LookupString(12046)).ToString)
            r1.Close()
            Return result
        Catch ex As Exception
            Trace.Fail(StringTable.LookupString(12805) & ex.ToString)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Reads the date written by MarkTrialStartDate, which UpdateTrialUsage moves to each new day
    ''' of use.
    ''' </summary>
    Private Function GetInitialTrialStartDate() As DateTime?
        Try
            Dim r1 As RegistryKey = Registry.CurrentUser.CreateSubKey(StringTable.LookupString(14082))
            Dim result As DateTime? = DecryptRegistryCode(r1.GetValue(StringTable.LookupString(12833), StringTable.LookupString(12046)).ToString)
            r1.Close()
            Return result
        Catch ex As Exception
            Trace.Fail(StringTable.LookupString(12849) & ex.ToString)
            Return Nothing
        End Try
    End Function

    Private Sub MarkTrialInitializationStartDate()
        Try
            Dim r1 As RegistryKey = Registry.CurrentUser.CreateSubKey(StringTable.LookupString(14082))
            r1.SetValue(StringTable.LookupString(12815), EncryptTrialRegistryTarget(DateTime.Now.Date))
            r1.Close()
        Catch ex As Exception
            Trace.Fail(StringTable.LookupString(13276) & ex.ToString)
        End Try
    End Sub

    Private Sub MarkTrialStartDate()
        Try
            Dim r1 As RegistryKey = Registry.CurrentUser.CreateSubKey(StringTable.LookupString(14082))
            r1.SetValue(StringTable.LookupString(12833), EncryptTrialRegistryTarget(DateTime.Now.Date))
            r1.Close()
        Catch ex As Exception
            Trace.Fail(StringTable.LookupString(13305) & ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' converts the datetime to an encoded string
    ''' </summary>
    ''' <param name="trialEndDate"></param>
    ''' <returns></returns>
    Private Function EncryptTrialRegistryTarget(trialEndDate As DateTime) As String
        ' Builds a 14-character string: a random digit from 1 to 8, then three four-digit numbers
        ' mixing year, month and day, then another random digit. Example: day 5 and month 1 give
        ' d2 = 8978 - 90 = 8888 and d4 = 4523 + 2 + 35 = 4560, while r3 is the year plus 3256.
        ' Because of the random digits, the same date encodes differently each time.
        Dim r As New Random

        Dim d5 As Integer = trialEndDate.Day
        Dim m5 As Integer = trialEndDate.Month
        Dim y5 As Integer = trialEndDate.Year
        Dim d2 As Integer = 8978 - d5 * 18
        Dim d4 As Integer = 4523 + m5 * 2 + d5 * 7
        Dim r3 As Integer = 3213 + y5 - m5 * 2 + d5 * 9
        Return r.Next(1, 9).ToString & r3.ToString & d2.ToString & d4.ToString & r.Next(1, 9).ToString
    End Function

    ''' <summary>
    ''' Reverses EncryptTrialRegistryTarget and skips the random first and last digits. The day is
    ''' solved first, so m5 ends up holding the day and d5 the month, matching DateSerial's year,
    ''' month, day order. Example: 8888 gives (8888 - 8978) * -1 / 18 = 5, then (4560 - 4523 - 35) /
    ''' 2 = 1.
    ''' </summary>
    Private Function DecryptRegistryCode(code As String) As Nullable(Of DateTime)
        ' Any length other than 14 cannot come from EncryptTrialRegistryTarget, so no date is
        ' returned.
        If code.Length <> 14 Then Return New Nullable(Of DateTime)
        Dim yearstr, monthstr, daystr As String

        Try
            yearstr = code.Substring(1, 4)
            monthstr = code.Substring(5, 4)
            daystr = code.Substring(9, 4)

            ' Implicit string-to-Integer conversion; non-numeric text throws, and the Catch then
            ' returns no date.
            Dim m5 As Integer = monthstr
            m5 = (m5 - 8978) * -1 / 18
            Dim d5 As Integer = daystr
            d5 = (d5 - 4523 - m5 * 7) / 2
            Dim y5 As Integer = yearstr
            y5 = y5 - 3213 + d5 * 2 - m5 * 9
            Return DateSerial(y5, d5, m5)
        Catch ex As Exception
            Trace.Fail(StringTable.LookupString(13189) & ex.ToString)

            Return New Nullable(Of DateTime)
        End Try

    End Function

#End Region

End Module
