Namespace Tellenia.Forms.Controls
''' <summary>
''' The Windows calls of the controls in this namespace. The version checks are those of
''' FastPaste.NativeWindowApi.
''' </summary>
Friend NotInheritable Class NativeMethods

    Private Sub New()
    End Sub

    ''' <summary>
    ''' Sends a message whose wParam is a BOOL and whose lParam is a Unicode string, such as
    ''' EM_SETCUEBANNER (5377).
    ''' </summary>
    Friend Declare Unicode Function SendMessage Lib "user32.dll" Alias "SendMessageW" (ByVal hWnd As IntPtr, ByVal msg As Integer, ByVal wParam As Boolean, ByVal lParam As String) As IntPtr

    Friend Shared ReadOnly Property IsWinXPOrHigher As Boolean
        Get
            Return Global.FastPaste.NativeWindowApi.IsWinXPOrHigher
        End Get
    End Property

    Friend Shared ReadOnly Property IsWinVistaOrHigher As Boolean
        Get
            Return Global.FastPaste.NativeWindowApi.IsWinVistaOrHigher
        End Get
    End Property

End Class
End Namespace
