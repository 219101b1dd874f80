' Gives the Windows Forms link label the system hand cursor: whenever Windows asks the control
' which cursor to show, it sets that cursor itself through two user32 calls. Every other message
' goes to the base class as usual.
Imports System.Windows.Forms
Imports System.Runtime.InteropServices
Namespace Tellenia.Forms.Controls
    ''' <summary>
    ''' Uses the system hand cursor for LinkLabel
    ''' </summary>
    Public Class LinkLabel
        Inherits System.Windows.Forms.LinkLabel

        'Windows specific
        Private Const WM_SETCURSOR As Integer = &H20
        Private Const IDC_HAND As Integer = 32649

        'Windows specific
        <DllImport("user32.dll", CharSet:=CharSet.Auto)>
        Private Shared Function LoadCursor(ByVal x As IntPtr, ByVal y As Integer) As IntPtr
        End Function

        'Windows specific
        <DllImport("user32.dll")>
        Private Shared Function SetCursor(ByVal x As IntPtr) As IntPtr
        End Function

        'Windows specific
        Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)

            If m.Msg = WM_SETCURSOR Then

                ' With a null module handle, LoadCursor loads a predefined system cursor, here the
                ' hand.
                SetCursor(LoadCursor(CType(0, IntPtr), IDC_HAND))
                m.Result = System.IntPtr.Zero
            Else
                MyBase.WndProc(m)
            End If

        End Sub

    End Class
End Namespace
