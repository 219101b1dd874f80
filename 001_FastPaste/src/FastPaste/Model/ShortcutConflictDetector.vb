' Marks shortcut conflicts on input controls, using the inherited ErrorProvider to show or clear
' an error beside each control. Validate asks the ShortcutGetter delegate for the key and an
' optional ContextGetter for the item or command that owns it. It then checks three sources in
' priority order: clips in the current project, quick-project keys 1 to 10, and user shortcuts
' from settings. Only when none of these is a hard conflict does it test whether the key can be
' registered as a global hotkey. Validation runs on the Validating event of DisplayControl and of
' any control passed to AddControl.
Imports System.ComponentModel
Imports Tellenia.Utils

Namespace FastPaste.Model

    Public Class ShortcutConflictDetector
        Inherits ErrorProvider

        ''' <summary>
        ''' Sets the field so it agrees with the DefaultValue(True) attribute on the property;
        ''' otherwise the field would start as False.
        ''' </summary>
        Public Sub New()
            Me.DetectGlobalHotkeysConflict = True
        End Sub

        Public Delegate Function ShortcutGetterDelegate(ByVal control As Control) As KeyInfo
        Public Delegate Function ContextGetterDelegate(ByVal control As Control) As Object

        <DefaultValue(GetType(Control), Nothing)> _
        Public Property DisplayControl() As Control
            Get
                Return _displayControl
            End Get
            Set(ByVal value As Control)
                _displayControl = value
            End Set
        End Property
        ''' <summary>
        ''' WithEvents lets the Handles clause on Handle_Validating attach to whatever control is
        ''' assigned here, without calling AddControl.
        ''' </summary>
        Private WithEvents _displayControl As Control = Nothing

        <DefaultValue(GetType(ShortcutGetterDelegate), Nothing)> _
        Public Property ShortcutGetter() As ShortcutGetterDelegate
            Get
                Return m_ShortcutGetter
            End Get
            Set(ByVal value As ShortcutGetterDelegate)
                m_ShortcutGetter = value
            End Set
        End Property
        Private m_ShortcutGetter As ShortcutGetterDelegate

        <DefaultValue(GetType(ContextGetterDelegate), Nothing)> _
        Public Property ContextGetter() As ContextGetterDelegate
            Get
                Return m_ContextGetter
            End Get
            Set(ByVal value As ContextGetterDelegate)
                m_ContextGetter = value
            End Set
        End Property
        Private m_ContextGetter As ContextGetterDelegate

        <DefaultValue(True)> _
        Public Property DetectGlobalHotkeysConflict() As Boolean
            Get
                Return m_DetectGlobalHotkeysConflict
            End Get
            Set(ByVal value As Boolean)
                m_DetectGlobalHotkeysConflict = value
            End Set
        End Property
        Private m_DetectGlobalHotkeysConflict As Boolean


        Public Sub AddControl(ByVal controlToValidate As Control)
            AddHandler controlToValidate.Validating, AddressOf Handle_Validating
        End Sub

        Public Sub RemoveControl(ByVal controlToValidate As Control)
            RemoveHandler controlToValidate.Validating, AddressOf Handle_Validating
        End Sub


        Private Sub Handle_Validating(ByVal sender As Object, ByVal e As System.EventArgs) Handles _displayControl.Validating
            Me.Validate(CType(sender, Control))
        End Sub

        ''' <summary>
        ''' Throws InvalidOperationException if ShortcutGetter is unset. A Nothing key makes every
        ''' detector return NoConflict and skips the hotkey test, so the error is cleared.
        ''' </summary>
        Public Sub Validate(ByVal onControl As Control)
            Dim inf As KeyInfo = Nothing

            If Me.ShortcutGetter Is Nothing Then
                Throw New InvalidOperationException("Please setup ShortcutGetter delegate.")
            End If

            inf = Me.ShortcutGetter(onControl)

            ' In VB, myConflict takes the ShortcutConflictType of the next As clause.
            Dim cfType As ShortcutConflictType, myConflict, ciCfType As ShortcutConflictType
            Dim cfDetected As Boolean

            ' Context for clips
            Dim clContext As Object = Nothing
            If Me.ContextGetter IsNot Nothing Then
                clContext = Me.ContextGetter(onControl)
            End If

            ciCfType = DetectOnClips(inf, clContext)
            cfType = DetectOnQuickProjects(inf)
            myConflict = DetectOnUserShortcuts(inf, clContext)
            ' True when the clip or user-shortcut check found the key at all. In the Else branch
            ' below neither can be Conflict, so this means one returned MyConflict.
            Dim ignoringConflictsWithMyOwns As Boolean = Not (ciCfType = ShortcutConflictType.NoConflict AndAlso myConflict = ShortcutConflictType.NoConflict)

            ' The first hard conflict found, in this order, decides the message; later sources are
            ' not reported.
            If ciCfType = ShortcutConflictType.Conflict Then
                Me.SetError(onControl, "CannotBecauseConflict")
            ElseIf cfType = ShortcutConflictType.Conflict Then
                Me.SetError(onControl, "CannotBecauseActivationConflict")
            ElseIf myConflict = ShortcutConflictType.Conflict Then
                Me.SetError(onControl, "CannotBecauseConflictWithApp")
            Else
                cfDetected = False
                If Me.DetectGlobalHotkeysConflict AndAlso inf IsNot Nothing Then
                    Dim hotkey As New Tellenia.Interop.Hotkey(inf)
                    If hotkey.CanRegister(onControl) = False Then
                        ' A failed registration is not reported when the key already belongs to
                        ' this same clip or command.
                        If ignoringConflictsWithMyOwns = False Then
                            Me.SetError(onControl, "CannotBecauseConflictBroadcast")
                            cfDetected = True
                        End If
                    End If
                End If

                If cfDetected = False Then
                    ' An empty string clears any error shown earlier for the control.
                    Me.SetError(onControl, String.Empty)
                End If
            End If

        End Sub

        ''' <summary>
        ''' If exactly one clip uses the key and it is the assigned item, the result is MyConflict.
        ''' Two matches give Conflict even when one of them is the assigned item.
        ''' </summary>
        Public Shared Function DetectOnClips(ByVal shortcut As KeyInfo, ByVal assignedItem As Object) As ShortcutConflictType
            If shortcut Is Nothing Then
                Return ShortcutConflictType.NoConflict
            End If

            Dim matches As IList(Of ClipItem) = UI.MainForm.Instance.CurrentProject.GetItemsByShortcut(shortcut)
            If matches.Count = 0 Then
                Return ShortcutConflictType.NoConflict
            ElseIf matches.Count = 1 AndAlso matches(0) Is assignedItem Then
                Return ShortcutConflictType.MyConflict
            Else
                Return ShortcutConflictType.Conflict
            End If
        End Function

        ''' <summary>
        ''' Compares against the keys returned for indexes 1 through 10. It never returns
        ''' MyConflict, so a quick-project key always blocks the assignment.
        ''' </summary>
        Public Shared Function DetectOnQuickProjects(ByVal shortcut As KeyInfo) As ShortcutConflictType
            If shortcut Is Nothing Then
                Return ShortcutConflictType.NoConflict
            End If

            Dim idx As Integer
            For idx = 1 To 10
                If shortcut = ShortcutKeys.GetKeyInfo(idx) Then
                    Return ShortcutConflictType.Conflict
                End If
            Next
            Return ShortcutConflictType.NoConflict
        End Function

        Public Shared Function DetectOnUserShortcuts(ByVal shortcut As KeyInfo, ByVal assignedCommand As Object) As ShortcutConflictType
            If shortcut Is Nothing Then
                Return ShortcutConflictType.NoConflict
            End If

            ' The first setting whose key equals the shortcut decides the result, and any later
            ' names are not examined.
            For Each shortcutName As String In UI.MainForm.ShortcutList
                If shortcut = CType(SettingsModule.Settings(shortcutName), KeyInfo) Then
                    ' String.Equals(Object) is true only for a String with the same value, so a
                    ' Nothing or non-string context gives Conflict.
                    If shortcutName.Equals(assignedCommand) Then
                        Return ShortcutConflictType.MyConflict
                    Else
                        Return ShortcutConflictType.Conflict
                    End If
                End If
            Next
            Return ShortcutConflictType.NoConflict
        End Function

    End Class

End Namespace
