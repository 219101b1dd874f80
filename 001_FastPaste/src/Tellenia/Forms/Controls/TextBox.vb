' Extends the standard text box with a placeholder sent to the native control, optional select-all
' on focus, Ctrl+A select-all, and Ctrl+Enter clicking the form's accept button when AcceptsReturn
' is on. The placeholder is pushed by SetPlaceholder whenever the handle is created or the text
' changes. Focus(True) raises bKeepPlaceholder, and Leave or a mouse click clears it and resends
' the placeholder. KeyDown marks the keys it handled in bKeyHandled so that KeyPress swallows the
' character that follows.
Namespace Tellenia.Forms.Controls
Public Class TextBox
    Inherits System.Windows.Forms.TextBox

    Private m_Placeholder As String = Nothing
    Private m_SelectAllOnFocus As Boolean = False

    Protected bKeyHandled As Boolean = False
    Protected bKeepPlaceholder As Boolean = False

    <System.ComponentModel.Editor("System.ComponentModel.Design.MultilineStringEditor, System.Design, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a", GetType(System.Drawing.Design.UITypeEditor))> _
    <System.ComponentModel.Bindable(True)> _
    <System.ComponentModel.Localizable(True)> _
    <System.ComponentModel.Category("Appearance")> _
    <System.ComponentModel.Description("The placeholder in the text box. It dissapears when the text box gets focus.")> _
    <System.ComponentModel.RefreshProperties(System.ComponentModel.RefreshProperties.All)> _
    Public Property Placeholder() As String
        Get
            Return m_Placeholder
        End Get
        Set(ByVal value As String)
            ' Equal values skip the resend; before the handle exists the value is only stored, and
            ' CreateHandle sends it later.
            If m_Placeholder <> value Then
                m_Placeholder = value
                If Me.IsHandleCreated Then
                    SetPlaceholder()
                End If
            End If
        End Set
    End Property

    <System.ComponentModel.Category("Behavior")> _
    <System.ComponentModel.Description("Indicates if the contents are selected when the text box gets focus.")> _
    <System.ComponentModel.DefaultValue(False)> _
    Public Property SelectAllOnFocus As Boolean
        Get
            Return m_SelectAllOnFocus
        End Get
        Set(ByVal value As Boolean)
            m_SelectAllOnFocus = value
        End Set
    End Property

    ''' <summary>
    ''' Focus(False) acts like plain Focus; the keep request lasts until Leave or a mouse down.
    ''' </summary>
    Public Overloads Sub Focus(ByVal keepPlaceholder As Boolean)
        If keepPlaceholder Then
            bKeepPlaceholder = True
            SetPlaceholder(True)
        End If
        MyBase.Focus()
    End Sub

    Private Sub SetPlaceholder(Optional ByVal showWhenFocused As Boolean = False)
        ' Nothing is sent unless IsWinXPOrHigher, and the showWhenFocused flag reaches the control
        ' only when IsWinVistaOrHigher.
        If NativeMethods.IsWinXPOrHigher Then
            Dim focused As Boolean = showWhenFocused
            If Not NativeMethods.IsWinVistaOrHigher Then focused = False
            NativeMethods.SendMessage(Me.Handle, 5377, focused, Placeholder)
        End If
    End Sub

    Private Sub TextBoxWithPlaceholder_Got_Focus(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.GotFocus
        If SelectAllOnFocus Then MyBase.SelectAll()
    End Sub

    Private Sub TextBoxWithPlaceholder_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Leave
        If bKeepPlaceholder Then
            bKeepPlaceholder = False
            SetPlaceholder()
        End If
    End Sub

    Private Sub TextBoxWithPlaceholder_Key_Down(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.Handled Then Exit Sub
        ' Ctrl+Enter is taken only with AcceptsReturn, because a plain Enter then stays inside the
        ' box.
        If MyBase.AcceptsReturn AndAlso e.Modifiers = Keys.Control AndAlso e.KeyCode = Keys.Enter Then
            TriggerDefaultButton()
            e.Handled = True
        ElseIf e.Modifiers = Keys.Control AndAlso e.KeyCode = Keys.A Then
            MyBase.SelectAll()
            e.Handled = True
        End If
        ' Setting Handled in KeyDown does not stop the KeyPress that follows, so this flag makes
        ' exactly one next KeyPress be swallowed.
        If e.Handled Then bKeyHandled = True
    End Sub

    Private Sub TextBoxWithPlaceholder_Key_Press(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        If bKeyHandled Then
            bKeyHandled = False
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Sending after the base call means every handle recreation applies the placeholder again.
    ''' </summary>
    Protected Overrides Sub CreateHandle()
        MyBase.CreateHandle()
        SetPlaceholder()
    End Sub

    Protected Overrides Sub OnMouseDown(ByVal e As System.Windows.Forms.MouseEventArgs)
        MyBase.OnMouseDown(e)
        If bKeepPlaceholder Then
            bKeepPlaceholder = False
            SetPlaceholder()
        End If
    End Sub

    ''' <summary>
    ''' Only the nearest Form up the parent chain is used, and nothing happens if it has no
    ''' AcceptButton.
    ''' </summary>
    Private Sub TriggerDefaultButton()
        Dim p As Control = Me.Parent
        While p IsNot Nothing
            Dim frm As System.Windows.Forms.Form = TryCast(p, System.Windows.Forms.Form)
            If frm IsNot Nothing Then
                If frm.AcceptButton Is Nothing Then Exit While
                frm.AcceptButton.PerformClick()
                Exit While
            End If
            p = p.Parent
        End While
    End Sub

End Class
End Namespace
