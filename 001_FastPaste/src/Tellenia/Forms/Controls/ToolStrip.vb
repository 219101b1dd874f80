' Lets a click on an inactive window's tool strip activate the window and still reach the items,
' when ClickThrough is on.
Namespace Tellenia.Forms.Controls
Public Class ToolStrip : Inherits System.Windows.Forms.ToolStrip

    Public Sub New()
        MyBase.New()
    End Sub

    <System.ComponentModel.DefaultValue(True)> _
    Public Property ClickThrough() As Boolean = True

    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
        ' WM_MOUSEACTIVATE = 0x21, MA_ACTIVATEANDEAT = 2, MA_ACTIVATE = 1
        MyBase.WndProc(m)
        ' Base processing runs first so its chosen result can be checked; other results pass
        ' through unchanged.
        If ClickThrough AndAlso m.Msg = 33 Then ' WM_MOUSEACTIVATE
            If m.Result = CType(2, IntPtr) Then ' MA_ACTIVATEANDEAT
                m.Result = CType(1, IntPtr) ' MA_ACTIVATE
            End If
        End If
    End Sub

End Class
End Namespace
