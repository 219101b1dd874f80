' Keeps named global hotkeys registered against one control and passes each press to the handlers
' subscribed under that name. Hotkeys and handler lists sit in two dictionaries keyed by the same
' name, so handlers survive when a name is re-registered with a new key combination, and they can
' be attached before Register. Every hotkey created here routes Pressed through
' Handle_HotkeyPressed, which maps the sender back to its name and copies Handled back to the
' original args.
Imports System.ComponentModel

Namespace FastPaste.Utils
Public Class HotkeyRegistrar
    Implements IEnumerable(Of Tellenia.Interop.Hotkey)

    Private ReadOnly _Control As Control = Nothing
    Private ReadOnly _hotkeys As IDictionary(Of String, Tellenia.Interop.Hotkey) = New Dictionary(Of String, Tellenia.Interop.Hotkey)
    Private ReadOnly _pressedHandlers As IDictionary(Of String, IList(Of HotkeyPressedEventHandler)) = New Dictionary(Of String, IList(Of HotkeyPressedEventHandler))

    Public Sub New(control As Control)
        _Control = control
    End Sub

    'Check the hotkey presence
    Public Function Contains(hotkeyName As String) As Boolean
        Return _hotkeys.ContainsKey(hotkeyName)
    End Function

    ''' <summary>
    ''' Returns the hotkey's Registered state; the entry stays in the table even when that is False,
    ''' so EnableAll will try it again.
    ''' </summary>
    Public Function Register(hotkeyName As String, keyinfo As Tellenia.Utils.KeyInfo) As Boolean
        If _hotkeys.ContainsKey(hotkeyName) Then
            'We already registered this hotkey, check it's key combination
            Dim hotkey As Tellenia.Interop.Hotkey = _hotkeys(hotkeyName)
            If hotkey.KeyInfo.Equals(keyinfo) Then
                'The same - just re-enable the hotkey and return
                hotkey.Register(_Control)
                Return hotkey.Registered
            Else
                'Hotkey modified...
                'Disable existing hotkey and remove it from the list
                hotkey.Unregister()
                _hotkeys.Remove(hotkeyName)
            End If
        End If

        'Create new hotkey object
        Dim ahk As New Tellenia.Interop.Hotkey(keyinfo)
        AddHandler ahk.Pressed, AddressOf Handle_HotkeyPressed
        _hotkeys.Add(hotkeyName, ahk)

        'Register a new hotkey
        ahk.Register(_Control)
        Return ahk.Registered
    End Function

    ''' <summary>
    ''' Handlers are dropped first and separately, so removeHandlers takes effect even when the name
    ''' has no hotkey and the result is False.
    ''' </summary>
    Public Function Unregister(hotkeyName As String, Optional removeHandlers As Boolean = False) As Boolean
        If removeHandlers Then
            If _pressedHandlers.ContainsKey(hotkeyName) Then
                _pressedHandlers.Remove(hotkeyName)
            End If
        End If

        If Not _hotkeys.ContainsKey(hotkeyName) Then Return False
        _hotkeys(hotkeyName).Unregister()

        _hotkeys.Remove(hotkeyName)
        Return True
    End Function

    Public Sub UnregisterAll(Optional removeHandlers As Boolean = False)
        For Each entry As KeyValuePair(Of String, Tellenia.Interop.Hotkey) In _hotkeys
            entry.Value.Unregister()
        Next

        _hotkeys.Clear()

        If removeHandlers Then
            _pressedHandlers.Clear()
        End If
    End Sub

    ''' <summary>
    ''' Unlike UnregisterAll, this keeps the entries, so EnableAll can register the same hotkeys on
    ''' the same control again.
    ''' </summary>
    Public Sub DisableAll()
        For Each hotkey As Tellenia.Interop.Hotkey In _hotkeys.Values
            hotkey.Unregister()
        Next
    End Sub

    Public Sub EnableAll()
        For Each hotkey As Tellenia.Interop.Hotkey In _hotkeys.Values
            hotkey.Register(_Control)
        Next
    End Sub

    ''' <summary>
    ''' Handlers run in the order they were added; adding the same handler twice makes it run twice
    ''' per press.
    ''' </summary>
    Public Sub Pressed(hotkeyName As String, handler As HotkeyPressedEventHandler)
        If Not _pressedHandlers.ContainsKey(hotkeyName) Then
            _pressedHandlers(hotkeyName) = New List(Of HotkeyPressedEventHandler)()
        End If
        _pressedHandlers(hotkeyName).Add(handler)
    End Sub

    Protected Sub Handle_HotkeyPressed(sender As Object, args As HandledEventArgs)
        'Determine the name of the hotkey
        Dim hotkeyName As String = Nothing
        ' Compares the sender with each stored hotkey; a sender that is no longer in the table
        ' leaves the name Nothing, and then no handler runs.
        For Each hotkey As KeyValuePair(Of String, Tellenia.Interop.Hotkey) In _hotkeys
            If sender.Equals(hotkey.Value) Then
                hotkeyName = hotkey.Key
                Exit For
            End If
        Next

        ' DirectCast throws if the sender is not a Hotkey; when no name was found, Handled stays
        ' False.
        Dim hpea As New HotkeyPressedEventArgs(DirectCast(sender, Tellenia.Interop.Hotkey), hotkeyName)

        'Dispatch the event to registered handlers
        If hotkeyName IsNot Nothing AndAlso _pressedHandlers.ContainsKey(hotkeyName) Then
            'Invoke all registered event subscribers
            For Each handler As HotkeyPressedEventHandler In _pressedHandlers(hotkeyName)
                ' Each handler gets this registrar as sender rather than the Hotkey, and it reads
                ' the Hotkey from hpea; the last handler to set Handled decides the value.
                handler(Me, hpea)
            Next
        End If

        'Reflect the processed state in EventArgs
        args.Handled = hpea.Handled
    End Sub

#Region "IEnumerable members"

    Public Function GetEnumerator() As IEnumerator(Of Tellenia.Interop.Hotkey) Implements IEnumerable(Of Tellenia.Interop.Hotkey).GetEnumerator
        Return _hotkeys.Values.GetEnumerator
    End Function

    ''' <summary>
    ''' Yields KeyValuePair entries of name and Hotkey, whereas the generic enumerator yields bare
    ''' Hotkey values, so a non-generic For Each sees different items.
    ''' </summary>
    Public Function GetEntryEnumerator() As IEnumerator
        Return _hotkeys.GetEnumerator
    End Function

    Private Function GetNonGenericEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
        Return Me.GetEntryEnumerator
    End Function

#End Region

End Class

Public Class HotkeyPressedEventArgs
    Inherits HandledEventArgs

    Public Sub New(hotkey As Tellenia.Interop.Hotkey, hotkeyName As String)
        _hotkey = hotkey
        _hotkeyName = hotkeyName
    End Sub

    Private _hotkey As Tellenia.Interop.Hotkey = Nothing
    Public ReadOnly Property Hotkey As Tellenia.Interop.Hotkey
        Get
            Return _hotkey
        End Get
    End Property

    Private _hotkeyName As String = Nothing
    Public ReadOnly Property HotkeyName As String
        Get
            Return _hotkeyName
        End Get
    End Property
End Class
End Namespace
