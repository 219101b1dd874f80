' Reports two kinds of UI state through shared events: clipboard changes, seen by a hidden window
' registered as a clipboard viewer, and whether the UI thread is inside a modal loop. Initialize
' must run on the UI thread, because it captures the current thread as the one whose modal enter
' and leave events count. Shutdown reverses both subscriptions, and the clipboard part is skipped
' once the window is gone, so repeated calls do not unchain twice.
Imports Microsoft.Win32
Imports FastPaste.modMain

Namespace FastPaste
Public MustInherit Class modMessageListener
    ''' <summary>
    ''' Hidden top-level control whose handle is created in the constructor, so it can be registered
    ''' before it is ever shown; the empty layout and size overrides skip the base handling.
    ''' </summary>
    Private NotInheritable Class MessageWindow
        Inherits Control
        Private Shared parentHandle As IntPtr

        Public Sub New()
            Me.Visible = False
            Me.SetTopLevel(True)
            Me.CreateControl()
            Me.CreateHandle()
        End Sub

        Protected Overrides ReadOnly Property CreateParams() As System.Windows.Forms.CreateParams
            Get
                Dim cp As CreateParams = MyBase.CreateParams
                If Environment.OSVersion.Platform = PlatformID.Win32NT Then
                    cp.Parent = parentHandle
                End If
                Return cp
            End Get
        End Property

        Protected Overrides Sub OnLayout(ByVal levent As System.Windows.Forms.LayoutEventArgs)
        End Sub

        Protected Overrides Sub OnSizeChanged(ByVal e As System.EventArgs)
        End Sub
    End Class

    Private Shared m_messageWindow As MessageWindow = Nothing
    Private Shared m_nextClipboardViewer As IntPtr

    Private Shared m_uiThread As System.Threading.Thread = Nothing
    Private Shared m_threadModal As Boolean = False


#Region "Subscribe to messages"

    Public Shared Sub Initialize()

        SubscribeToModalUiChanges()

        SubscribeToClipboardChanges()

    End Sub

    Private Shared Sub SubscribeToClipboardChanges()
        If m_messageWindow Is Nothing Then
            m_messageWindow = New MessageWindow
            ' The returned handle is kept so that ChangeClipboardChain can relink the chain around
            ' this window on shutdown.
            m_nextClipboardViewer = NativeWindowApi.SetClipboardViewer(m_messageWindow.Handle)
        End If
    End Sub

    Private Shared Sub UnSubscribeToClipboardChanges()
        If m_messageWindow IsNot Nothing Then
            NativeWindowApi.ChangeClipboardChain(m_messageWindow.Handle, m_nextClipboardViewer)
            m_messageWindow.Dispose()
            m_messageWindow = Nothing
        End If
    End Sub

    Private Shared Sub SubscribeToModalUiChanges()
        m_uiThread = System.Threading.Thread.CurrentThread
        AddHandler Application.EnterThreadModal, AddressOf OnEnteredThreadModal
        AddHandler Application.LeaveThreadModal, AddressOf OnLeftThreadModal
    End Sub

    Private Shared Sub UnSubscribeToModalUiChanges()
        RemoveHandler Application.EnterThreadModal, AddressOf OnEnteredThreadModal
        RemoveHandler Application.LeaveThreadModal, AddressOf OnLeftThreadModal
        m_uiThread = Nothing
    End Sub

    Private Shared Sub OnEnteredThreadModal(ByVal sender As Object, ByVal e As System.EventArgs)
        ' ModalChanged fires only for the captured UI thread. The flag is a Boolean, not a depth,
        ' so a nested enter triggers Trace.Fail and the first leave clears it.
        If System.Object.Equals(sender, m_uiThread) Then
            If m_threadModal Then Trace.Fail(StringTable.LookupString(9135))
            m_threadModal = True
            RaiseEvent ModalChanged()
        End If
    End Sub

    Private Shared Sub OnLeftThreadModal(ByVal sender As Object, ByVal e As System.EventArgs)
        If System.Object.Equals(sender, m_uiThread) Then
            If Not m_threadModal Then Trace.Fail(StringTable.LookupString(9037))
            m_threadModal = False
            RaiseEvent ModalChanged()
        End If
    End Sub


    Public Shared Sub Shutdown()
        UnSubscribeToClipboardChanges()
        UnSubscribeToModalUiChanges()
    End Sub

    ''' <summary>
    ''' Does exactly what Shutdown does.
    ''' </summary>
    Public Shared Sub ForceShutdown()
        Shutdown()
    End Sub

#End Region


    Public Shared Event ClipboardChanged()
    Public Shared Event ModalChanged()

    Public Shared ReadOnly Property ThreadModal() As Boolean
        Get
            Return m_threadModal
        End Get
    End Property

End Class
End Namespace
