Imports System.Reflection
Imports System.Windows.Forms
Imports Microsoft.Win32
Imports FastPaste
Imports FastPaste.UI

''' <summary>The trial that LicenseManager counts in the registry, and the codes it refuses.</summary>
Public Class LicenceTests
    Private Const Hidden As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Static

    ''' <summary>A new, unregistered trial: no trial values, no stored code, no use day counted yet.</summary>
    Private Shared Sub StartTrial()
        Registry.CurrentUser.DeleteSubKeyTree(StringTable.LookupString(14082), False)
        Registry.CurrentUser.DeleteSubKeyTree(StringTable.LookupString(14139), False)
        SettingsModule.Settings.LC = ""
        SettingsModule.Settings.TrialEdition = eSTDLEdition.FastPasteStandard
        LicenseManager.CurrentCustomer = New stCustomerData
        GetType(LicenseManager).GetField("fLastTrialCheck", Hidden).SetValue(Nothing, Nothing)
        ' no main window of an earlier test owns the dialogs
        FastPaste.modMain.frmMainInstance = Nothing
    End Sub

    ''' <summary>Stores a date under a trial value, encoded the way LicenseManager stores it.</summary>
    Private Shared Sub StoreDate(ByVal valueName As Integer, ByVal day As Date)
        Dim code As Object = GetType(LicenseManager).GetMethod("EncryptTrialRegistryTarget", Hidden).Invoke(Nothing, {day})
        Using key As RegistryKey = Registry.CurrentUser.CreateSubKey(StringTable.LookupString(14082))
            key.SetValue(StringTable.LookupString(valueName), code)
        End Using
    End Sub

    <Fact>
    Public Sub TrialDaysCountFromTheFirstStartAndUseDaysAndRestartAfter120Days()
        StartTrial()
        LicenseManager.UpdateTrialUsage()
        Assert.Equal(LicenseManager.TrialDays, LicenseManager.GetRemainingTrialDays())

        ' Ten days after the first start and last used yesterday: today is one use day, however
        ' often it is used.
        StoreDate(12815, Date.Today.AddDays(-10))
        StoreDate(12833, Date.Today.AddDays(-1))
        GetType(LicenseManager).GetField("fLastTrialCheck", Hidden).SetValue(Nothing, Nothing)
        LicenseManager.UpdateTrialUsage()
        LicenseManager.UpdateTrialUsage()
        Assert.Equal(6, LicenseManager.GetRemainingTrialDays())

        ' With seven use days only the calendar counts; a start date in the future uses the trial up.
        StoreDate(12864, New Date(2020, 1, 8))
        Assert.Equal(4, LicenseManager.GetRemainingTrialDays())
        StoreDate(12815, Date.Today.AddDays(-20))
        Assert.Equal(0, LicenseManager.GetRemainingTrialDays())
        StoreDate(12815, Date.Today.AddDays(3))
        Assert.Equal(0, LicenseManager.GetRemainingTrialDays())

        ' Used up and begun more than 120 days ago: a full trial starts again.
        StoreDate(12815, Date.Today.AddDays(-121))
        Assert.Equal(LicenseManager.TrialDays, LicenseManager.GetRemainingTrialDays())
        Assert.Equal(LicenseManager.TrialDays, LicenseManager.GetRemainingTrialDays())
    End Sub

    <Fact>
    Public Sub EnteredCodeIsRefusedAndLeavesTheTrialAsItWas()
        StartTrial()
        LicenseManager.UpdateTrialUsage()
        StoreDate(12815, Date.Today.AddDays(-5))
        For Each code As String In {LicenseManager.StandardCodePrefix & "-1234-5678-9ABC", LicenseManager.ProfessionalCodePrefix & "-1234-5678-9ABC", " "}
            Assert.False(LicenseManager.IsLicenseValid(code))
        Next

        ' Stored as the unlock dialog stores a code, it is read back at the next start and refused.
        LicenseManager.SaveLicenseCode(" FPPRO-1234-5678-9ABC ")
        LicenseManager.CheckRegistryKey()
        Assert.False(LicenseManager.CurrentCustomer.Registered)
        Assert.True(LicenseManager.IsTrialLimited())
        Assert.Equal(9, LicenseManager.GetRemainingTrialDays())
        Assert.Equal(eSTDLEdition.FastPasteStandard, modMain.FPInfo.Edition)

        ' The About box tells the same.
        Using about As New AboutForm
            about.Show()
            Assert.Contains("(9 days left)", about.lblRegisteredTo.Text)
        End Using
    End Sub

    <Fact>
    Public Sub TrialDialogContinuesWhileDaysAreLeftAndStopsTheStartWhenExpired()
        StartTrial()
        LicenseManager.UpdateTrialUsage()
        Dim continueEnabled As New List(Of Boolean)
        Using timer As New Timer With {.Interval = 200}
            ' Closes the dialog as its title bar does, noting whether Continue was offered.
            AddHandler timer.Tick, Sub()
                                       For Each dialog As TrialForm In Application.OpenForms.OfType(Of TrialForm)().ToList()
                                           continueEnabled.Add(dialog.btnContinue.Enabled)
                                           dialog.Close()
                                       Next
                                   End Sub
            timer.Start()
            Assert.True(LicenseManager.ShowTrialDialog(True))
            StoreDate(12815, Date.Today.AddDays(-20))
            StoreDate(12864, New Date(2020, 1, 8))
            Assert.False(LicenseManager.ShowTrialDialog(True))
        End Using
        Assert.Equal({True, False}, continueEnabled)
    End Sub
End Class
