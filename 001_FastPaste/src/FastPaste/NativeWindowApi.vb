Imports System.IO
Imports System.Text
Imports Microsoft.Win32.SafeHandles

Namespace FastPaste
''' <summary>
''' Window, file and OS calls. Calls handed a Form use Windows Forms; the others are the Win32
''' functions (stubs/win32 stands in for them off Windows).
''' </summary>
Public MustInherit Class NativeWindowApi

    <Flags()> _
    Public Enum CopyFileFlags As Integer
        FailIfExists = &H1
        FileRestartable = &H2
        AllowDecryptedDestination = &H8
    End Enum

    ''' <summary>
    ''' SHGetFolderPath: the folder of a CSIDL id (add &amp;H8000 to create it) into path; 0 on
    ''' success.
    ''' </summary>
    Public Declare Function SHGetSpecialFolderPath Lib "shell32" Alias "SHGetFolderPath" (ByVal hwnd As IntPtr, ByVal csidl As Integer, ByVal token As IntPtr, ByVal flags As Integer, ByVal path As StringBuilder) As Integer

    ''' <summary>
    ''' CopyFileEx; on failure Marshal.GetLastWin32Error holds the error code.
    ''' </summary>
    Public Declare Function CopyFileWithFlags Lib "kernel32" Alias "CopyFileEx" (ByVal source As String, ByVal destination As String, ByVal progressRoutine As IntPtr, ByVal data As IntPtr, ByRef cancel As Integer, ByVal flags As CopyFileFlags) As Boolean

    Public Declare Function CreateFile Lib "kernel32" (ByVal fileName As String, ByVal desiredAccess As UInteger, ByVal shareMode As FileShare, ByVal securityAttributes As IntPtr, ByVal creationDisposition As FileMode, ByVal flagsAndAttributes As Integer, ByVal templateFile As IntPtr) As SafeFileHandle

    Public Declare Function SetClipboardViewer Lib "user32" (ByVal hwnd As IntPtr) As IntPtr

    Public Declare Function ChangeClipboardChain Lib "user32" (ByVal hwndRemove As IntPtr, ByVal hwndNext As IntPtr) As Boolean

    Public Shared Function GetMessage(ByVal errorCode As Integer) As String
        Return New ComponentModel.Win32Exception(errorCode).Message
    End Function

    ''' <summary>
    ''' The HRESULT of a Win32 error code (FACILITY_WIN32).
    ''' </summary>
    Public Shared Function MakeHRFromErrorCode(ByVal errorCode As Integer) As Integer
        Return &H80070000 Or (errorCode And &HFFFF)
    End Function

    Public Shared ReadOnly Property IsWinXPOrHigher As Boolean
        Get
            Return Environment.OSVersion.Platform = PlatformID.Win32NT AndAlso Environment.OSVersion.Version >= New Version(5, 1)
        End Get
    End Property

    Public Shared ReadOnly Property IsWinVistaOrHigher As Boolean
        Get
            Return Environment.OSVersion.Platform = PlatformID.Win32NT AndAlso Environment.OSVersion.Version.Major >= 6
        End Get
    End Property

    Public Shared Sub SetForegroundWindow(ByVal f As Form)
        f.BringToFront()
        f.Activate()
    End Sub

    ''' <summary>
    ''' Puts the form on top of the others.
    ''' </summary>
    Public Shared Sub SetWindowPos(ByVal f As Form)
        f.BringToFront()
    End Sub

    Public Shared Sub ShowFPLogo(ByVal f As Form)
        SetForegroundWindow(f)
    End Sub

    ''' <summary>
    ''' Lets other windows come over the form.
    ''' </summary>
    Public Shared Sub HideFPLogo(ByVal f As Form)
        f.SendToBack()
    End Sub

    ''' <summary>
    ''' Puts a just-shown form on top of the others.
    ''' </summary>
    Public Shared Sub PutOnTop(ByVal f As Form)
        SetWindowPos(f)
    End Sub

    ''' <summary>
    ''' Gives a just-shown form the focus.
    ''' </summary>
    Public Shared Sub Activate(ByVal f As Form)
        f.Activate()
    End Sub

    ''' <summary>
    ''' Brings the form forward, as before a message about it.
    ''' </summary>
    Public Shared Sub BringForward(ByVal f As Form)
        SetForegroundWindow(f)
    End Sub

End Class
End Namespace
