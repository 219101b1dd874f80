Imports System.Windows.Forms
Namespace Tellenia.Forms.Controls
    ''' <summary>
    ''' Menu strip whose items react to the click that activates an inactive window.
    ''' </summary>
    Public Class MenuStrip
        Inherits System.Windows.Forms.MenuStrip

#Region "Members"

        Private Const WM_MOUSEACTIVATE As Integer = &H21
        Private Const MA_ACTIVATE As Integer = 1
        Private Const MA_ACTIVATEANDEAT As Integer = 2

        Private _clickThrough As Boolean = True

#End Region

#Region "Properties"

        ''' <summary>
        ''' Indicates if menu and toolbar button items can
        ''' be toggled without first activating the window
        ''' </summary>
        ''' <value></value>
        ''' <remarks></remarks>
        <System.ComponentModel.DefaultValue(True)> _
        Public Property ClickThrough() As Boolean
            Get

                Return _clickThrough

            End Get
            Set(ByVal value As Boolean)

                _clickThrough = value

            End Set
        End Property

#End Region

#Region "Overrides"

        ''' <summary>
        ''' Overriden to implement ClickThrough functionality.
        ''' </summary>
        ''' <param name="m">Windows Message to handle</param>
        ''' <remarks></remarks>
        Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)

            ' The base handler runs first so its reply can be inspected. Only the reply that
            ' discards the click is changed.
            MyBase.WndProc(m)

            If Me.ClickThrough Then

                If m.Msg = WM_MOUSEACTIVATE Then

                    ' MA_ACTIVATEANDEAT is turned into MA_ACTIVATE, so the window is activated and
                    ' the same click still reaches the item.
                    If m.Result = CType(MA_ACTIVATEANDEAT, IntPtr) Then

                        m.Result = CType(MA_ACTIVATE, IntPtr)

                    End If

                End If

            End If

        End Sub

#End Region

    End Class
End Namespace
