''' <summary>
''' Switches painting of a control off and on by sending the Win32 WM_SETREDRAW message, with 0 or
''' 1, to its handle; call DisableRedraw before bulk changes and EnableRedraw after them.
''' </summary>
Friend Class RedrawHelper

    Private Declare Function SendMessage Lib "user32" (ByVal hwnd As System.IntPtr, ByVal wMsg As Integer, ByVal wParam As System.IntPtr, ByVal lParam As System.IntPtr) As System.IntPtr
    Const WM_SETREDRAW = 11
    Shared Sub DisableRedraw(ByVal control As Control)
        SendMessage(control.Handle, WM_SETREDRAW, New System.IntPtr(0), System.IntPtr.Zero)
    End Sub
    Shared Sub EnableRedraw(ByVal control As Control)
        SendMessage(control.Handle, WM_SETREDRAW, New System.IntPtr(1), System.IntPtr.Zero)
    End Sub
End Class
