Option Explicit On

Imports Microsoft.Win32
Imports System.Globalization
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Diagnostics
Imports System.ComponentModel

Namespace FastPaste
Public MustInherit Class modError

  'A decent error handler would log the errors and display
  '   info needed to reproduce the error
  '   date and time
  '   exception type
  '   The current state of key variables at the time of failure
  '   Error source information
  '      Project
  '      Module
  '      Routine
  '      LineNumber

  'A list of errors that has occurred so far
  'This list will aggregate similar occurences
  Private Shared m_mlstErrors As New List(Of String)
  'A list of indexes of the errors in the List above
  '   If the index is 3 then it will point to the third
  '   error in the m_mlstErrors list
  Private Shared m_mlstErrorOccurences As New List(Of Integer)

  ' Has the application exited ok when it was previously running?
  Public Shared ApplicationExitedOkLastTime As Boolean = False

  '===========================================================================
  Public Shared Sub HandleException(ByVal ex As Exception, ByVal strSource As String)

    ' Logs before any UI work, so the trace holds the error even if the cursor reset, shutdown or
    ' dialog then throws.
    LogError(ex, strSource, True)

    modWaitCursor.RemoveAllWaitCursors()

    modMessageListener.ForceShutdown()

    Using frmError As New UI.ErrorForm()
      frmError.DisplayException()
    End Using

  End Sub

  Public Shared Sub LogException(ByVal ex As Exception, ByVal strSource As String)
    LogError(ex, strSource, False)
  End Sub

  '===========================================================================
  Private Shared Sub LogError(ByVal mexError As Exception, ByVal strSource As String, ByVal blnSilent As Boolean)

    Dim strMessage As String

    ' The user-break text is appended only for non-silent calls. HandleException passes True, so
    ' its entries leave it empty.
    strMessage = String.Format(ModText.ModError_Logging_Error_Control_Failed_In__0__Error_Code__1__2, _
    strSource, Marshal.GetHRForException(mexError), _
    If(blnSilent, "", FP_User_Broke_))

    Trace.WriteLine(strMessage)

    Trace.WriteLine(mexError.ToString())

    Trace.WriteLine("")

    Trace.WriteLine("")

    ' Only access violations add the stack traces recorded by LogRecreateHandle, followed by the
    ' index of each occurrence into that list.
    If TypeOf mexError Is AccessViolationException Then
      Dim index As Integer = 0
      For Each msg As String In m_mlstErrors
        Trace.WriteLine("Error " & index)
        Trace.WriteLine(msg)
        index += 1
      Next

      Trace.WriteLine("")

      Trace.WriteLine(" Error Info: ")

      Trace.WriteLine(modString.IntegerArrayToString(m_mlstErrorOccurences))
    End If

  End Sub

  '===========================================================================
  Public Shared Sub LogRecreateHandle()
    Dim blnAlreadyLogged As Boolean
    Dim stk As StackTrace = New StackTrace

    'Determine if the error has already been logged
    blnAlreadyLogged = m_mlstErrors.Contains(stk.ToString())

    ' Each distinct stack trace is stored once. Repeats are recorded only as another index in
    ' m_mlstErrorOccurences.
    If Not blnAlreadyLogged Then
      'The error has not been logged so add it to the list of errors
      '   that have been logged
      m_mlstErrors.Add(stk.ToString())
    End If

    If m_mlstErrors.Count = 0 Then
      Return
    End If

    'Store the index of the error
    m_mlstErrorOccurences.Add(m_mlstErrors.IndexOf(stk.ToString()))

    'Only allow the # of errorOccurences to be 10,000.  If the
    '   collection gets to be over 10,000 then weed out the
    '   first 5000 items in the collection
    If m_mlstErrorOccurences.Count > 10000 Then

      Dim mlstTempErrorOccurences As New List(Of Integer)
      Dim intCount As Integer = 0

      'Add the most recent items to the new collection
      For Each intIndex As Integer In m_mlstErrorOccurences
        intCount += 1
        If intCount > 5000 Then
          mlstTempErrorOccurences.Add(intIndex)
        End If
      Next

      m_mlstErrorOccurences.Clear()

      m_mlstErrorOccurences = mlstTempErrorOccurences
    End If

  End Sub

  '===========================================================================
  Public Shared Function GenerateErrorReport(ByVal sEmail As String, ByVal sUserMsg As String) As String

    ' Trim throws on Nothing, so both arguments must be non-null. Blank or whitespace-only values
    ' are replaced with sNone.
    If sUserMsg.Trim() = "" Then
      sUserMsg = sNone
    End If

    'Make sure we have an email
    '   so we can get back with the user
    If sEmail.Trim() = "" Then
      sEmail = sNone
    End If

    'Sending a bunch of text to the developer
    '   so that we can find out what happened
    Dim msg As String = FP_Error_Information

    ' The licence line is empty when the Licensing feature is off, so LicenseManager is only
    ' consulted when licensing is enabled.
    msg = msg & _
            vbCrLf & "App: " & modFeatureManager.FeatureManager.GetApplicationName(False, False) & _
            vbCrLf & "Version: " & modFeatureManager.FeatureManager.GetVersion() & _
            vbCrLf & "Release #: " & modMain.FPInfo.ReleaseNumber & _
            vbCrLf & "License: " & If(modFeatureManager.FeatureManager.GetFeatureEnabled(eFeature.Licensing), If(LicenseManager.CurrentCustomer.Registered, FP_Registered, FP_Not_Registered), "") & _
            vbCrLf & "OS: " & GetOsBits() & " bit " & _
            vbCrLf & "OS: " & Environment.OSVersion.VersionString.ToString() & _
    vbCrLf & "CPU: " & GetCpuBits() & " bit " & _
    vbCrLf & "Path: " & Application.ExecutablePath & _
    vbCrLf & ".net Framework: " & Environment.Version.ToString() & _
    vbCrLf & ".net Framework Service Pack: " & GetDotNetFrameworkSP() & _
    vbCrLf & "CurrentCulture.DisplayName: " & CultureInfo.CurrentCulture.ToString() & _
    vbCrLf & "CurrentCulture.LCID: " & CultureInfo.CurrentCulture.LCID.ToString() & _
    vbCrLf & "CurrentUICulture.DisplayName: " & CultureInfo.CurrentUICulture.ToString() & _
    vbCrLf & "CurrentUICulture.LCID: " & CultureInfo.CurrentUICulture.LCID.ToString() & _
    vbCrLf & "InstalledUICulture.DisplayName: " & CultureInfo.InstalledUICulture.ToString() & _
    vbCrLf & "InstalledUICulture.LCID: " & CultureInfo.InstalledUICulture.LCID.ToString() & _
    vbCrLf & FP_Email_Int & sEmail & _
    vbCrLf & ErrorTitle & sUserMsg & _
    vbCrLf & NewLine

    msg = msg & FP_Trace & modMain.TraceListener.ToString() & FP_Developers_tra

    Return msg

  End Function

  '===========================================================================
  Private Shared Function GetOsBits() As Integer
    ' IntPtr.Size is 4 in a 32-bit process and 8 in a 64-bit one, so this reports the process
    ' bitness.
    If IntPtr.Size = 4 Then
      Return 32
    Else
      Return 64
    End If
  End Function

  '============================================================================
  Public Shared Sub Initialize(ByVal lastExitWasOk As Boolean)
    ApplicationExitedOkLastTime = lastExitWasOk

  End Sub

  '============================================================================
  Private Shared Function GetDotNetFrameworkSP() As String
    Dim objSubKey As RegistryKey
    Dim strVersionList As String

    Dim objBaseKey As RegistryKey = _
        Registry.LocalMachine.OpenSubKey("Software\Microsoft\.NETFramework", False)

    objSubKey = objBaseKey

    If objSubKey Is Nothing Then Return "Framework subkey missing or restricted."

    Try
      ' CInt of a missing value gives 0, so an absent value is treated as "not added". Exceptions
      ' other than the two caught below propagate.
      If CInt(objSubKey.GetValue("AddTestCriteria")) = 1 Then
        strVersionList = " " & vbTab & " "
        strVersionList = strVersionList & " SP: " & CStr(objSubKey.GetValue("AddTestCriteria_SP"))
        strVersionList = strVersionList & " Cert: " & CStr(objSubKey.GetValue("AddTestCriteria_Cert"))
      Else
        strVersionList = "Test criteria not added."
      End If

      Return strVersionList

    Catch ex As System.ObjectDisposedException
      Return "Framework subkey missing or restricted."

    Catch ex As System.Security.SecurityException
      Return "Framework subkey missing or restricted."

    Finally
      objSubKey.Close()
    End Try

  End Function

  '============================================================================
  Public Shared Function IsNet2SP2Installed() As Boolean
    Dim objSubKey As RegistryKey

    Dim objBaseKey As RegistryKey = _
        Registry.LocalMachine.OpenSubKey("Software\Microsoft\.NETFramework", False)

    objSubKey = objBaseKey

    If objSubKey Is Nothing Then Return False

    Try
      If CInt(objSubKey.GetValue("AddTestCriteria")) = 1 Then
        ' A service pack value of 2 or higher counts as installed.
        If CInt(objSubKey.GetValue("AddTestCriteria_SP")) >= 2 Then
          Return True
        Else
          Return False
        End If
      Else
        Return False
      End If

    Catch ex As System.ObjectDisposedException
      Return False

    Catch ex As System.Security.SecurityException
      Return False
    Catch ex As UnauthorizedAccessException
      Return False

    Catch ex As IO.IOException
      Return False
    Finally
      ' Runs on every path after the null check above, so the key is always closed.
      objSubKey.Close()
    End Try
  End Function

  '===========================================================================
  Private Shared Function GetCpuBits() As Integer
    Try
      Dim strArchitecture As String = Environment.GetEnvironmentVariable("PROCESSOR_ARCHITECTURE")
      ' Only the first three characters are compared, case-insensitively. A missing variable
      ' counts as 32 bit, and any failure gives 0.
      If String.IsNullOrEmpty(strArchitecture) OrElse String.Compare(strArchitecture, 0, "x86", 0, 3, True) = 0 Then
        Return 32
      Else
        Return 64
      End If
    Catch ex As Exception
      Return 0
    End Try
  End Function

  '===========================================================================
  Public Shared Sub KillApplication()
    'For Debugging
    Process.GetCurrentProcess().Kill()
  End Sub

  '===========================================================================
  Public Shared Sub RestartApplication()
    ' Restart starts the new instance, then Kill ends this process at once, without normal form
    ' closing.
    Application.Restart()
    Process.GetCurrentProcess().Kill()
  End Sub

End Class
End Namespace
