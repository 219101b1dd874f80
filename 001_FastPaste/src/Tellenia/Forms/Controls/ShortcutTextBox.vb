' Turns a text box into a shortcut recorder. Each KeyDown builds a KeyInfo from the pressed keys
' into LastShortcut and shows it through OrganizeForeColor, in gray while ValidateShortcut rejects
' it. KeyPress swallows typed characters, and KeyUp commits LastShortcut to Shortcut, or Nothing
' if it is invalid, which raises ShortcutChanged and PropertyChanged. The Allow and Accepts
' properties decide which combinations count as valid and how the Win and Backspace keys are
' treated. IsWinKeyPressed carries the Win key's state from its KeyDown to its KeyUp.
Option Strict On

Imports System.Windows.Forms
Imports System.ComponentModel
Imports Tellenia.Utils

Namespace Tellenia.Forms.Controls

    Public Class ShortcutTextBox
        Inherits PlaceholderTextBox
        Implements INotifyPropertyChanged

        Public Sub New()
            Me.AllowStandaloneModifiers = False
            Me.AllowStandaloneKeys = True
            Me.AcceptsWin = True
            Me.AcceptsBackspace = True
            Me.m_Shortcut = Nothing
            Me.LastShortcut = Nothing
            Me.IsWinKeyPressed = False
        End Sub

        Private m_AllowStandaloneModifiers As Boolean

        <EditorBrowsable(EditorBrowsableState.Always), DefaultValue(False), Category("Behavior")> _
        Public Property AllowStandaloneModifiers() As Boolean
            Get
                Return m_AllowStandaloneModifiers
            End Get
            Set(ByVal value As Boolean)
                m_AllowStandaloneModifiers = value
            End Set
        End Property

        Private m_AllowStandaloneKeys As Boolean

        <EditorBrowsable(EditorBrowsableState.Always), DefaultValue(True), Category("Behavior")> _
        Public Property AllowStandaloneKeys() As Boolean
            Get
                Return m_AllowStandaloneKeys
            End Get
            Set(ByVal value As Boolean)
                m_AllowStandaloneKeys = value
            End Set
        End Property

        Private m_AcceptsWin As Boolean

        <EditorBrowsable(EditorBrowsableState.Always), DefaultValue(True), Category("Behavior")> _
        Public Property AcceptsWin() As Boolean
            Get
                Return m_AcceptsWin
            End Get
            Set(ByVal value As Boolean)
                m_AcceptsWin = value
            End Set
        End Property

        Private m_AcceptsBackspace As Boolean

        <EditorBrowsable(EditorBrowsableState.Always), DefaultValue(True), Category("Behavior")> _
        Public Property AcceptsBackspace() As Boolean
            Get
                Return m_AcceptsBackspace
            End Get
            Set(ByVal value As Boolean)
                m_AcceptsBackspace = value
            End Set
        End Property

        Private m_Shortcut As KeyInfo
        '  This variable allows us to save the viewable value.
        '  The save target (Shortcut) is (almost) instantly changed on getting an unviewable value.
        Private LastShortcut As KeyInfo

        <Bindable(True), DefaultValue(GetType(KeyInfo), Nothing), RefreshProperties(RefreshProperties.All), EditorBrowsable(EditorBrowsableState.Always), Category("Appearance")> _
        Public Property Shortcut() As KeyInfo
            Get
                ' An empty KeyInfo is reported as Nothing, so callers see a single value for no
                ' shortcut.
                If Not Me.m_Shortcut Is Nothing AndAlso Not Me.m_Shortcut.IsEmpty Then
                    Return Me.m_Shortcut
                Else
                    Return Nothing
                End If
            End Get
            Set(ByVal value As KeyInfo)
                ' Both events are raised on every assignment, even of the same value. LastShortcut
                ' is reset too, so the shown text follows the committed value.
                Me.m_Shortcut = value
                Me.LastShortcut = value
                OrganizeForeColor()
                RaiseEvent ShortcutChanged(Me, New EventArgs)
                RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs("Shortcut"))
            End Set
        End Property

        Private m_IsWinKeyPressed As Boolean

        Private Property IsWinKeyPressed() As Boolean
            Get
                Return m_IsWinKeyPressed
            End Get
            Set(ByVal value As Boolean)
                m_IsWinKeyPressed = value
            End Set
        End Property

        Public Event ShortcutChanged As EventHandler
        Public Event PropertyChanged(ByVal sender As Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs) Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

        ''' <summary>
        ''' This shadows rather than overrides, so only calls made through a ShortcutTextBox
        ''' reference also reset the shortcut and the Win flag. Setting Shortcut to Nothing raises
        ''' the change events.
        ''' </summary>
        Public Shadows Sub Clear()
            MyBase.Clear()
            Me.Shortcut = Nothing
            Me.IsWinKeyPressed = False
        End Sub

        Private Sub OrganizeForeColor()
            ' A valid shortcut is shown in the normal color. An invalid one still shows its text
            ' but in gray, and no shortcut empties the box.
            If Not Me.LastShortcut Is Nothing AndAlso ValidateShortcut(Me.LastShortcut) Then
                Me.ForeColor = Control.DefaultForeColor
                Me.Text = Me.LastShortcut.ToString()
            Else
                Me.ForeColor = Color.Gray
                If Not Me.LastShortcut Is Nothing Then
                    Me.Text = Me.LastShortcut.ToString()
                Else
                    Me.Text = Nothing
                End If
            End If
        End Sub

        Private Function ValidateShortcut(ByVal cs As KeyInfo) As Boolean
            If Not (cs Is Nothing) Then
                If cs.IsEmpty Then
                    Return False
                End If
                ' A KeyInfo whose Key is Keys.None is rejected unless AllowStandaloneModifiers is
                ' set. One without modifiers is rejected unless AllowStandaloneKeys is set, and
                ' both checks must pass.
                Select Case cs.Key
                    Case Keys.None
                        If Not Me.AllowStandaloneModifiers Then
                            Return False
                        End If
                End Select
                If Not cs.HasModifiers Then
                    If Not Me.AllowStandaloneKeys Then
                        Return False
                    End If
                End If
            Else
                Return False
            End If
            Return True
        End Function

        Private Sub ShortcutTextBox_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown
            If e.KeyCode = Keys.LWin OrElse e.KeyCode = Keys.RWin Then
                Me.IsWinKeyPressed = True
            End If
            ' When Win is held and AcceptsWin is off, the key is neither recorded nor suppressed,
            ' so it keeps its default handling.
            If Me.IsWinKeyPressed AndAlso Not Me.AcceptsWin Then
                Exit Sub
            End If
            ' When Backspace is not accepted, Back and OemBackslash clear the pending shortcut,
            ' and the following KeyUp commits Nothing. When it is accepted, they are recorded like
            ' any other key.
            If (e.KeyCode = Keys.Back OrElse e.KeyCode = Keys.OemBackslash) AndAlso Not Me.AcceptsBackspace Then
                Me.LastShortcut = Nothing
                OrganizeForeColor()
            Else
                Me.LastShortcut = New KeyInfo(e, If(Me.AcceptsWin, Me.IsWinKeyPressed, False))
                OrganizeForeColor()
                ' Suppressing the key press keeps the text box from editing the shown text.
                e.SuppressKeyPress = True
                e.Handled = True
            End If
        End Sub

        Private Sub ShortcutTextBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
            ' Every typed character is discarded, so typing never inserts text.
            e.Handled = True
        End Sub

        Private Sub ShortcutTextBox_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
            ' Any key release commits. For example, releasing A from Ctrl+A commits Ctrl+A, and
            ' releasing Ctrl afterwards commits it again because KeyDown did not run in between.
            If Not ValidateShortcut(Me.LastShortcut) Then
                Me.LastShortcut = Nothing
            End If
            Me.Shortcut = Me.LastShortcut
            ' The Win flag is cleared only when the Win key itself is released. With AcceptsWin
            ' off, that release is left unsuppressed.
            If e.KeyCode = Keys.LWin OrElse e.KeyCode = Keys.RWin Then
                Me.IsWinKeyPressed = False
                If Not Me.AcceptsWin Then
                    Exit Sub
                End If
            End If
            e.SuppressKeyPress = True
            e.Handled = True
        End Sub

    End Class

End Namespace
