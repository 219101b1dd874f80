' A menu strip that changes one window message's result from 2 to 1, after the base class has
' handled that message, while ClickThrough is on.
Imports System.ComponentModel

Friend Class ClickThroughMenuStrip
   Inherits MenuStrip

   Private mClickThrough As Boolean = True
   <DefaultValue(True)> _
   Public Property ClickThrough() As Boolean
      Get
         Return Me.mClickThrough
      End Get
      Set(ByVal value As Boolean)
         Me.mClickThrough = value
      End Set
   End Property

   Public Sub New()
   End Sub

   Protected Overrides Sub WndProc(ByRef m As Message)
      ' The base handler runs first so that it sets m.Result, which is then checked and replaced.
      MyBase.WndProc(m)
      If Me.mClickThrough = True Then
         If m.Msg = &H21L Then
            If m.Result = CType(2L, IntPtr) Then
               m.Result = CType(1L, IntPtr)
            End If

         End If
      End If
   End Sub
End Class
