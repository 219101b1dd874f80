' Adds an Activate event that fires at once, is queued while DelayActivations is on, or is held
' while suspended and fired once on resume. Repeated requests merge: pending flags OR together
' their bFull arguments, so several requests become one Activate that is full if any request asked
' for full. Requests made while suppressed are dropped. A Windows Forms timer can flush the queue
' about one second later on the UI thread.
Namespace FastPaste
Public Class clsSuspendHelperSimple
    Inherits clsSuspendHelper

    Public Event Activate(ByVal bFull As Boolean)

    Private PendingPerform As Boolean = False
    Private PendingPerformFull As Boolean = False
    Private PendingPerformAfterResume As Boolean = False
    Private PendingPerformAfterResumeFull As Boolean = False
    Private m_DelayActivations As Boolean = False
    Public Property DelayActivations() As Boolean
        Get
            Return m_DelayActivations
        End Get
        Set(ByVal value As Boolean)
            ' Turning delay off flushes the queue before the flag is cleared, because
            ' FirePendingActivate refuses to run once delays are off.
            If m_DelayActivations = value Then Exit Property
            If Not value Then
                FirePendingActivate()
            End If
            m_DelayActivations = value
        End Set
    End Property

#Region " OnSuspend/OnResume "
    Protected Overrides Sub OnSuspend()
        MyBase.OnSuspend()
        ' Each new suspension period starts with no held activation.
        Me.PendingPerformAfterResume = False
        Me.PendingPerformAfterResumeFull = False
    End Sub
    Protected Overrides Sub OnResume()
        MyBase.OnResume()
        ' The held activation fires after the Resume event, and its flags are cleared first so
        ' that an activation requested from a handler starts fresh.
        If Me.PendingPerformAfterResume Then
            Me.PendingPerformAfterResume = False
            Dim full As Boolean = Me.PendingPerformAfterResumeFull
            Me.PendingPerformAfterResumeFull = False
            OnActivate(full)
        End If
    End Sub
#End Region

    ''' <summary>
    ''' With delays on, PerformActivate(False) then PerformActivate(True) leaves one pending request
    ''' with full True, which a later flush raises as a single Activate(True).
    ''' </summary>
    Public Sub PerformActivate(Optional ByVal bFull As Boolean = True)
        If IsSuppressed Then Exit Sub
        If Not m_DelayActivations Then
            Me.PerformActivateCore(bFull)
        Else
            Me.PendingPerform = True
            Me.PendingPerformFull = Me.PendingPerformFull Or bFull
        End If
    End Sub

    Protected Sub PerformActivateCore(ByVal bFull As Boolean)
        ' Stopping the timer keeps a scheduled timed flush from following this activation.
        If Not Me.m_tmrDelayedActivate Is Nothing Then Me.m_tmrDelayedActivate.Stop()
        If Not IsSuspended Then
            OnActivate(bFull)
        Else
            OnSuspendedActivate(bFull)
        End If
    End Sub

    Protected Overridable Sub OnSuspendedActivate(ByVal bFull As Boolean)
        Me.PendingPerformAfterResume = True
        Me.PendingPerformAfterResumeFull = Me.PendingPerformAfterResumeFull Or bFull
    End Sub

    Protected Overridable Sub OnActivate(ByVal bFull As Boolean)
        RaiseEvent Activate(bFull)
    End Sub

#Region " FirePendingActivate & FirePendingActivateDelayed "
    ''' <summary>
    ''' The timer is stopped first so a tick cannot flush again. Nothing happens when delays are off
    ''' or when no request is pending.
    ''' </summary>
    Public Sub FirePendingActivate()
        If Not Me.m_tmrDelayedActivate Is Nothing Then Me.m_tmrDelayedActivate.Stop()
        If Not m_DelayActivations Then Trace.Fail("Not doing delayed activations yet call to FirePendingActivate") : Exit Sub
        If Not Me.PendingPerform Then Exit Sub
        Me.PendingPerform = False
        Dim full As Boolean = Me.PendingPerformFull
        Me.PendingPerformFull = False
        PerformActivateCore(full)
    End Sub
    Public Sub FirePendingActivateDelayed()
        ' The timer starts only if it is not already running, so repeated calls do not push the
        ' flush back; it runs about 1000 ms after the first call. FirePendingActivate stops the
        ' timer again after the tick.
        If Not tmrDelayedActivate.Enabled Then tmrDelayedActivate.Start()
    End Sub
    Private m_tmrDelayedActivate As System.Windows.Forms.Timer = Nothing
    ''' <summary>
    ''' The timer is created on first use, disabled, with its Tick routed to FirePendingActivate.
    ''' </summary>
    Private ReadOnly Property tmrDelayedActivate() As System.Windows.Forms.Timer
        Get
            If m_tmrDelayedActivate Is Nothing Then
                m_tmrDelayedActivate = New System.Windows.Forms.Timer
                m_tmrDelayedActivate.Enabled = False
                m_tmrDelayedActivate.Interval = 1000
                AddHandler m_tmrDelayedActivate.Tick, AddressOf tmrDelayedActivate_Tick
            End If
            Return m_tmrDelayedActivate
        End Get
    End Property
    Private Sub tmrDelayedActivate_Tick(ByVal s As Object, ByVal e As System.EventArgs)
        FirePendingActivate()
    End Sub
#End Region

End Class
End Namespace
