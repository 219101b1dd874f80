Namespace FastPaste
''' <summary>
''' A top-level window of another program, such as the one that was active before this one.
''' </summary>
Public Class WindowHandle

    Private Declare Function GetForegroundWindow Lib "user32" () As IntPtr
    Private Declare Function SetForegroundWindow Lib "user32" (ByVal hwnd As IntPtr) As Boolean

    Private ReadOnly m_handle As IntPtr

    Public Sub New(ByVal handle As IntPtr)
        m_handle = handle
    End Sub

    Public ReadOnly Property Handle As IntPtr
        Get
            Return m_handle
        End Get
    End Property

    ''' <summary>
    ''' The window in the foreground now, or Nothing when the system reports none (as the user32
    ''' stand-in always does).
    ''' </summary>
    Public Shared Function GetForeground() As WindowHandle
        Dim hwnd As IntPtr = GetForegroundWindow()
        If hwnd = IntPtr.Zero Then Return Nothing
        Return New WindowHandle(hwnd)
    End Function

    ''' <summary>
    ''' Brings the window to the foreground; throws Win32Exception when the system refuses.
    ''' </summary>
    Public Sub Activate()
        If Not SetForegroundWindow(m_handle) Then
            Throw New ComponentModel.Win32Exception(Runtime.InteropServices.Marshal.GetLastWin32Error())
        End If
    End Sub

End Class
End Namespace
