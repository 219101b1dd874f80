Imports System.Runtime.InteropServices

Namespace Tellenia.Forms
    ''' <summary>
    ''' General Form Utilities.
    ''' </summary>
    ''' <remarks>
    ''' </remarks>
    Public Class Utils

#Region "DLL Declarations"

        <DllImport("user32.dll")> _
        Private Shared Function SendMessage(ByVal hWnd As IntPtr, ByVal wMsg As Integer, ByVal wParam As IntPtr, ByVal lParam As IntPtr) As IntPtr
        End Function


        ''' <summary>
        ''' WM_SETREDRAW: wParam 0 stops the control redrawing, and 1 allows it again.
        ''' </summary>
        Private Const WM_SETREDRAW As Int32 = 11    '<-- not in the VB Constants

#End Region

#Region "Public Members"

        ''' <summary>
        ''' Pair each call with EnableRepaint. Reading Handle creates the window handle if it does
        ''' not exist yet.
        ''' </summary>
        Public Shared Sub DisableRepaint(ByVal control As Control)

            ' Using the example from http://msdn.microsoft.com/en-us/library/aa904949(VS.80).aspx
            Utils.SendMessage(control.Handle, WM_SETREDRAW, CType(0, IntPtr), IntPtr.Zero)

        End Sub

        ''' <summary>
        ''' Re-enabling does not repaint by itself. Call Invalidate or Refresh to show changes made
        ''' while redraw was off.
        ''' </summary>
        Public Shared Sub EnableRepaint(ByVal control As Control)

            ' Using the example from http://msdn.microsoft.com/en-us/library/aa904949(VS.80).aspx
            Utils.SendMessage(control.Handle, WM_SETREDRAW, CType(1, IntPtr), IntPtr.Zero)

        End Sub

#End Region

    End Class

End Namespace
