' Starts the application and keeps process-wide state and helpers. Main parses the command line
' into FPInfo.StartupParams and checks that each required component sits beside the executable. It
' then installs trace listeners, runs the environment check and hands control to
' modMainStartup.RunApplication, with exception handling chosen by ErrorHandlingOptions; any
' failed check ends Main before the UI starts. GetMsgboxOwner reads frmSplashInstance and
' frmMainInstance to pick a dialog owner. The helper functions build the deployment file list and
' compare values after converting them to a common type.
Imports System.Diagnostics
Imports System.IO

Namespace FastPaste
Public Module modMain


    ''' <summary>
    ''' Command-line tokens; the legacy token has no flag prefix, unlike the current one.
    ''' </summary>
    Public Const cnsMinimizedArgument As String = "-minimized"
    Public Const cnsLegacyMinimizedArgument As String = "nowindow"
    Public Const cnsCommandLineFlagPrefix As String = "-"

    Public ReadOnly FPInfo As New clsFPInfo
    Public frmSplashInstance As FastPaste.UI.SplashScreenForm = Nothing
    Private m_frmMainInstance As UI.MainForm
    ''' <summary>
    ''' Setting the property raises FrmMainCreated after the value is stored, even when the value is
    ''' Nothing or the same form.
    ''' </summary>
    Public Property frmMainInstance() As UI.MainForm
        Get
            Return m_frmMainInstance
        End Get
        Set(ByVal value As UI.MainForm)
            m_frmMainInstance = value
            OnFrmMainCreated()
        End Set
    End Property
    Public Event FrmMainCreated()

    Private Sub OnFrmMainCreated()
        RaiseEvent FrmMainCreated()
    End Sub

    Public TraceListener As clsStringTraceListener
    Public DefaultTraceListener As DefaultTraceListener

    <STAThread()>
    Public Sub Main()

        ' Parsed before anything else, so the startup options are filled even when a later check
        ' ends Main.
        FPInfo.StartupParams = modMainStartup.ProcessCommandLineArgs(Environment.GetCommandLineArgs)

        Dim mtx As New Threading.Mutex(False, StringTable.LookupString(18670))

        Application.SetCompatibleTextRenderingDefault(False)

        'Determines which (if any) of our custom components are missing
        Dim strAppDirectory As String = GetExecutableDirectory()
        ' Each required file must exist in the executable's directory. The first missing one shows
        ' a Yes/No warning, where Yes opens a looked-up address, and either answer ends Main
        ' before tracing starts or the UI runs.
        For Each strRequiredComponent As String In GetRequiredFPComponents()
            If Not File.Exists(Path.Combine(strAppDirectory, strRequiredComponent)) Then
                If MsgBox(StringTable.LookupString(9996) & FeatureManager.GetApplicationName(True, False) & StringTable.LookupString(10013) & strRequiredComponent & StringTable.LookupString(10026) & FeatureManager.GetApplicationName(True, False) & StringTable.LookupString(10041) & FeatureManager.GetApplicationName(True, False) & StringTable.LookupString(8390), MsgBoxStyle.Exclamation Or MsgBoxStyle.YesNo, FeatureManager.GetApplicationName(True, False)) = MsgBoxResult.Yes Then
                    UrlMailHelper.OpenUrl(StringTable.LookupString(8257))
                End If
                Exit Sub
            End If
        Next

        ' Trace output is also captured in TraceListener. The listener found by name is cast to
        ' DefaultTraceListener so that its assertion dialogs follow ShowDefaultAssertions.
        TraceListener = New clsStringTraceListener
        Trace.Listeners.Add(TraceListener)
        If Trace.Listeners(StringTable.LookupString(23933)) IsNot Nothing Then
            DefaultTraceListener = DirectCast(Trace.Listeners(StringTable.LookupString(23933)), DefaultTraceListener)
            DefaultTraceListener.AssertUiEnabled = ErrorHandlingOptions.ShowDefaultAssertions
        End If
        Trace.WriteLine(StringTable.LookupString(8318))

        ' False means the user chose to stop, so Main returns without running the application.
        If ShowApplicationHelperIfNeeded() = False Then
            Exit Sub
        End If

        Application.SetUnhandledExceptionMode(Windows.Forms.UnhandledExceptionMode.ThrowException)
        ' Mono keeps UI-thread exceptions inside Application.Run and raises this event instead.
        AddHandler Application.ThreadException, Sub(sender, args) modError.HandleException(args.Exception, StringTable.LookupString(8311))

        ' With CatchExceptions off, exceptions from RunApplication propagate out of Main
        ' unhandled.
        If ErrorHandlingOptions.CatchExceptions Then
            Try
                modMainStartup.RunApplication()
            Catch ex As Exception
                modError.HandleException(ex, StringTable.LookupString(8311))
            End Try
        Else
            modMainStartup.RunApplication()
        End If

        ' Keeps the mutex reachable until RunApplication returns, so the garbage collector cannot
        ' collect it and close its handle while the application runs.
        GC.KeepAlive(mtx)

    End Sub

    ''' <summary>
    ''' Returns True when the default requirement is met, or when the user answers No to carry on
    ''' anyway. Yes opens a looked-up address and returns False, and Cancel or closing the box also
    ''' returns False.
    ''' </summary>
    Private Function ShowApplicationHelperIfNeeded() As Boolean

        If EnvironmentCheck.IsSatisfied(EnvironmentCheck.DefaultRequirement) Then
            Return True
        End If

        Select Case MsgBox(StringTable.LookupString(8207) & FeatureManager.GetApplicationName(True, False) & StringTable.LookupString(8692) & FeatureManager.GetApplicationName(True, False) & StringTable.LookupString(8462) & FeatureManager.GetApplicationName(True, False) & StringTable.LookupString(8469), MsgBoxStyle.Exclamation Or MsgBoxStyle.YesNoCancel, FeatureManager.GetApplicationName(True, False))
            Case MsgBoxResult.Yes
                UrlMailHelper.OpenUrl(StringTable.LookupString(8511))
                Return False
            Case MsgBoxResult.No
                Return True
            Case Else
                Return False
        End Select

    End Function

#Region "Helper functions"


    ''' <summary>
    ''' Four file names from the string table; Main requires each one beside the executable, and the
    ''' USB deployment list includes them.
    ''' </summary>
    Public Function GetRequiredFPComponents() As String()
        Return New String() _
        {
    StringTable.LookupString(8878), _
    StringTable.LookupString(8777), _
    StringTable.LookupString(8787), _
    StringTable.LookupString(8820)
}
    End Function

    Private Function GetRequiredHelpFiles() As String()
        Return New String() {FeatureManager.GetHelpFileName()}
    End Function

    ''' <summary>
    ''' The order is the executable, then the components, then the help file. The executable keeps
    ''' its base name but its extension is lowercased, so App.EXE becomes App.exe.
    ''' </summary>
    Public Function GetFilesToDeployToUSB() As String()

        Dim arrFiles As New List(Of String)
        arrFiles.Add(Path.GetFileNameWithoutExtension(Application.ExecutablePath) & Path.GetExtension(Application.ExecutablePath).ToLowerInvariant)
        arrFiles.AddRange(GetRequiredFPComponents)
        arrFiles.AddRange(GetRequiredHelpFiles)
        Return arrFiles.ToArray

    End Function

    Public Function GetExecutableDirectory() As String
        Return IO.Path.GetDirectoryName(Application.ExecutablePath)
    End Function

    Public Function GetExecutableFileName() As String
        Return IO.Path.GetFileName(Application.ExecutablePath)
    End Function

    ''' <summary>
    ''' Either the portable flag or a non-empty portable database path counts as portable mode.
    ''' </summary>
    Public Function IsPortableMode() As Boolean
        If Settings.Application_IsPortableMode = True OrElse Not String.IsNullOrEmpty(Settings.DBPortablePath) Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Prefers the splash screen. The main form is used only while it is visible and not minimized;
    ''' otherwise Nothing leaves the message box without an owner.
    ''' </summary>
    Public Function GetMsgboxOwner() As Form
        If frmSplashInstance IsNot Nothing Then
            Return frmSplashInstance
        ElseIf frmMainInstance IsNot Nothing AndAlso _
            Not frmMainInstance.WindowState = FormWindowState.Minimized AndAlso _
            frmMainInstance.Visible = True Then
            Return frmMainInstance
        End If
        Return Nothing
    End Function

    ''' <summary>
    ''' Assigns through ByRef and returns the same value, so an assignment can sit inside an
    ''' expression such as a loop condition.
    ''' </summary>
    Public Function InlineAssignHelper(Of T)(ByRef target As T, ByVal value As T) As T
        target = value
        Return value
    End Function

    ''' <summary>
    ''' Both values are converted to tType before Equals, so TypedEquals(GetType(Integer), "5", 5L)
    ''' turns each into Integer 5 and returns True.
    ''' </summary>
    Public Function TypedEquals(ByVal tType As Type, ByVal oValueA As Object, ByVal oValueB As Object) As Boolean
        Return (Equals(_ChangeType(oValueA, tType), _ChangeType(oValueB, tType)))
    End Function

    ''' <summary>
    ''' For Nullable(Of T) targets, Nothing stays Nothing and any other value is converted to T.
    ''' </summary>
    Private Function _ChangeType(ByVal value As Object, ByVal conversionType As Type) As Object

        If conversionType Is Nothing Then
            Throw New ArgumentNullException(StringTable.LookupString(8722))
        End If

        If conversionType.IsGenericType Then
            If conversionType.GetGenericTypeDefinition().Equals(GetType(Nullable(Of ))) Then
                If value Is Nothing Then
                    Return Nothing
                End If

                Dim nullableConverter As New ComponentModel.NullableConverter(conversionType)
                conversionType = nullableConverter.UnderlyingType
            End If
        End If

        ' Enums are built from the raw value by [Enum].ToObject, ahead of the null check below.
        If Not conversionType.IsGenericType AndAlso conversionType.IsEnum Then
            Return [Enum].ToObject(conversionType, value)
        End If

        ' Nothing becomes the default for value types (for example 0 for Integer) and stays
        ' Nothing for reference types.
        If value Is Nothing Then
            If conversionType.IsValueType Then
                Return Activator.CreateInstance(conversionType)
            End If
            Return Nothing
        End If

        ' Convert.ChangeType throws InvalidCastException when value is not IConvertible, unless it
        ' already has the target type.
        Return Convert.ChangeType(value, conversionType)

    End Function

#End Region

    ''' <summary>
    ''' Mutable shared application info, held in the single FPInfo instance.
    ''' </summary>
    Public Class clsFPInfo

        Public AppDataLocal As String
        Public Edition As eSTDLEdition = eSTDLEdition.FastPasteStandard
        Public ReadOnly ReleaseNumber As Integer = 30
        Public Const VersionMinor As String = "3"
        Public FirstStart As Boolean = False

        ''' <summary>
        ''' Filled once by Main from the parsed command line.
        ''' </summary>
        Public StartupParams As stProgramStartupParams

        ''' <summary>
        ''' Portable mode means FastPaste is running from a USB pen drive
        ''' </summary>
        Public PortableMode As Boolean = False

    End Class

    ''' <summary>
    ''' Parsed startup options, stored in FPInfo.StartupParams.
    ''' </summary>
    Public Structure stProgramStartupParams
        Public Minimized As Boolean
        Public DatabaseFile As String
    End Structure

    ''' <summary>
    ''' Holds only constants and a shared function, and MustInherit stops direct instantiation, so
    ''' members are reached through the type name.
    ''' </summary>
    Public MustInherit Class TelleniaWeb
        Private Const SecureHomepageUrl As String = "https://www.vendor.example/"
        Private Const URL_Internal_HTTP As String = "http://x.vendor.example/"
        Private Const URL_FP_UpgradeFromStandard As String = "https://www.vendor.example/upgrade/from-fastpaste-3-standard"

        Public Const URL_Homepage As String = "https://www.vendor.example/"
        Public Const URL_Homepage_Without_HTTP As String = "www.vendor.example"
        Public Const URL_Blog As String = "https://www.vendor.example/blog"

#Region "General customer support"
        Public Const URL_Support_General As String = "https://www.vendor.example/support"
#End Region

#Region "Purchase"
        Public Const URL_FAQ_How_To_Buy As String = "https://www.vendor.example/faqs/general/licensing-ordering#how-to-buy-product"
        Public Const URL_FP_Buy As String = "https://www.vendor.example/buy/fastpaste"
#End Region

#Region "FastPaste"
        Public Const URL_STDL As String = "https://www.vendor.example/swift-to-do-list-software"

        Public Const URL_FP_Support As String = "https://www.vendor.example/support/fastpaste"
        Public Const URL_FP_Download As String = "https://www.vendor.example/download/fastpaste"
        Public Const URL_FP_UpgradeFromFastPaste2 As String = "https://www.vendor.example/upgrade/from-fastpaste-2"

        Public Const URL_FP_Homepage As String = "https://www.vendor.example/fastpaste"
        Public Const URL_FP_Features As String = "https://www.vendor.example/fastpaste/features"
        Public Const URL_FP_Screenshots As String = "https://www.vendor.example/fastpaste/screenshots"
        Public Const URL_FP_FAQ As String = "https://www.vendor.example/support/fastpaste"
        Public Const URL_FP_Testimonials As String = "https://www.vendor.example/testimonials"

        Public Const URL_FP_ArialFontDownload As String = "http://go.vendor.example/arial-font-package"
#End Region

#Region "STDL"
        Public Const URL_STDL_Facebook As String = "https://www.facebook.com/ExampleVendorProduct"
        Public Const URL_STDL_GooglePlus As String = "http://go.vendor.example/stdl-google-plus"

#End Region

#Region "Twitter"
        Public Const URL_Twitter As String = "https://twitter.com/ExampleVendor"
#End Region

        Public Const EMAIL_Support As String = "support@vendor.example"
        Public Const EMAIL_ErrorReport As String = "error@vendor.example"

        Public Const URL_NET4_DOWNLOAD As String = "https://download.microsoft.com/download/9/5/A/95A9616B-7A37-4AF6-BC36-D6EA96C8DAAE/dotNetFx40_Full_x86_x64.exe"

#Region "Internal FP URLs"
        Public Const INTERNALURL_UpdateChecker As String = "https://www.vendor.example/update-checker"
        Public Const INTERNALURL_ContactFormSender As String = "http://x.vendor.example/support_requests"

#End Region

        ''' <summary>
        ''' Both conditions are evaluated because And does not short-circuit. A single-user license
        ''' with more than one seat suggests a third of the count, rounded by CInt: 7 licenses gives
        ''' 7/3 = 2.33, so 2 is appended. Any other case appends the license count itself to a
        ''' different looked-up prefix.
        ''' </summary>
        Public Shared Function URL_FP_UpgradeToProfessional() As String

            Dim intNumUsersSuggestedProfessionalEdition As Integer
            If LicenseManager.CurrentCustomer.SingleUserLicense And LicenseManager.CurrentCustomer.NumberOfLicenses > 1 Then
                intNumUsersSuggestedProfessionalEdition = CInt(LicenseManager.CurrentCustomer.NumberOfLicenses / 3)

                If intNumUsersSuggestedProfessionalEdition < 0 Then intNumUsersSuggestedProfessionalEdition = 1

                Return StringTable.LookupString(8737) & intNumUsersSuggestedProfessionalEdition.ToString
            Else
                Return StringTable.LookupString(9184) & LicenseManager.CurrentCustomer.NumberOfLicenses.ToString
            End If

        End Function

    End Class

End Module
End Namespace
