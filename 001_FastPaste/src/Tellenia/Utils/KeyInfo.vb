Imports System.Windows.Forms

Namespace Tellenia.Utils
''' <summary>
''' A key with its modifiers: the value of a hotkey, of a shortcut text box and of the hotkey
''' settings. Public read/write properties and the parameterless constructor keep it
''' XML-serializable.
''' </summary>
<Serializable()> _
Public Class KeyInfo

    Public Property Key As Keys = Keys.None
    Public Property Control As Boolean = False
    Public Property Shift As Boolean = False
    Public Property Alt As Boolean = False
    Public Property Win As Boolean = False

    Public Sub New()
    End Sub

    ''' <summary>
    ''' Takes the key and modifiers of a key press. The Keys enumeration has no Win modifier, so
    ''' the caller passes it. A modifier key pressed alone gives no key, only its flag.
    ''' </summary>
    Public Sub New(ByVal e As KeyEventArgs, ByVal win As Boolean)
        Me.New(e.KeyCode, e.Control, e.Shift, e.Alt, win)
        Select Case e.KeyCode
            Case Keys.ShiftKey, Keys.LShiftKey, Keys.RShiftKey, Keys.ControlKey, Keys.LControlKey, Keys.RControlKey, _
                 Keys.Menu, Keys.LMenu, Keys.RMenu, Keys.LWin, Keys.RWin
                Me.Key = Keys.None
        End Select
    End Sub

    Public Sub New(ByVal key As Keys, ByVal control As Boolean, ByVal shift As Boolean, ByVal alt As Boolean, ByVal win As Boolean)
        Me.Key = key
        Me.Control = control
        Me.Shift = shift
        Me.Alt = alt
        Me.Win = win
    End Sub

    ''' <summary>
    ''' Maps 0 to 9 to the digit keys D0 to D9; any other number gives Keys.None.
    ''' </summary>
    Public Shared Function NumberToKey(ByVal n As Integer) As Keys
        If n < 0 OrElse n > 9 Then Return Keys.None
        Return CType(Keys.D0 + n, Keys)
    End Function

    ''' <summary>
    ''' True when neither a key nor a modifier is set.
    ''' </summary>
    Public ReadOnly Property IsEmpty As Boolean
        Get
            Return Key = Keys.None AndAlso Not HasModifiers
        End Get
    End Property

    Public ReadOnly Property HasModifiers As Boolean
        Get
            Return Control OrElse Shift OrElse Alt OrElse Win
        End Get
    End Property

    ''' <summary>
    ''' The modifiers as Tellenia.Interop.Hotkey.ModifierFlags bits (the Win32 MOD_* values).
    ''' </summary>
    Private Function ModifierBits() As Integer
        Dim mf As Integer = 0
        If Control Then mf = mf Or Tellenia.Interop.Hotkey.ModifierFlags.Control
        If Alt Then mf = mf Or Tellenia.Interop.Hotkey.ModifierFlags.Alt
        If Shift Then mf = mf Or Tellenia.Interop.Hotkey.ModifierFlags.Shift
        If Win Then mf = mf Or Tellenia.Interop.Hotkey.ModifierFlags.Win
        Return mf
    End Function

    Public Overrides Function Equals(ByVal obj As Object) As Boolean
        Dim other As KeyInfo = TryCast(obj, KeyInfo)
        If other Is Nothing Then Return False
        Return Key = other.Key AndAlso ModifierBits() = other.ModifierBits()
    End Function

    Public Overrides Function GetHashCode() As Integer
        Return CInt(Key) Xor (ModifierBits() << 24)
    End Function

    ''' <summary>
    ''' Two missing values are equal; a missing value never equals a present one.
    ''' </summary>
    Public Shared Operator =(ByVal a As KeyInfo, ByVal b As KeyInfo) As Boolean
        If a Is Nothing Then Return b Is Nothing
        Return a.Equals(b)
    End Operator

    Public Shared Operator <>(ByVal a As KeyInfo, ByVal b As KeyInfo) As Boolean
        Return Not (a = b)
    End Operator

    ''' <summary>
    ''' The combination as the user reads it, e.g. "Ctrl+Shift+1"; empty for an empty value.
    ''' </summary>
    Public Overrides Function ToString() As String
        Dim parts As New List(Of String)
        If Control Then parts.Add("Ctrl")
        If Shift Then parts.Add("Shift")
        If Alt Then parts.Add("Alt")
        If Win Then parts.Add("Win")
        If Key >= Keys.D0 AndAlso Key <= Keys.D9 Then
            parts.Add(CStr(Key - Keys.D0))
        ElseIf Key <> Keys.None Then
            parts.Add(Key.ToString())
        End If
        Return String.Join("+", parts.ToArray())
    End Function

End Class
End Namespace
