' Keeps nesting counters for suspension and suppression. Suspend is raised only when the count
' goes from 0 to 1, and Resume only when it returns to 0, so nested pairs collapse. For example,
' suspend, suspend, resume leaves the count at 1 with no Resume raised yet.
Namespace FastPaste
Public Class clsSuspendHelper
    Private Suspended As Integer = 0
    Private Suppressed As Integer = 0

    Public Event Suspend()
    Public Event [Resume]()

    Protected ReadOnly Property IsSuspended() As Boolean
        Get
            Return Suspended <> 0
        End Get
    End Property
    Protected ReadOnly Property IsSuppressed() As Boolean
        Get
            Return Suppressed <> 0
        End Get
    End Property

    Public Sub PerformSuspend()
        Suspended += 1
        If Suspended = 1 Then OnSuspend()
    End Sub
    Public Sub PerformResume()
        Suspended -= 1
        ' An unbalanced resume is clamped to zero, reported through Trace.Fail, and raises no
        ' event.
        If Suspended < 0 Then Suspended = 0 : Trace.Fail("Converting unbalanced call to PerformResume into PerformSuspend") : Exit Sub
        If Suspended = 0 Then OnResume()
    End Sub

    ''' <summary>
    ''' Suppression only moves the counter; subclasses read it through IsSuppressed.
    ''' </summary>
    Public Sub PerformSuppress()
        Suppressed += 1
        If Suppressed = 1 Then
        End If
    End Sub
    Public Sub PerformUnsuppress()
        Suppressed -= 1
        If Suppressed < 0 Then Suppressed = 0 : Trace.Fail("Converting unbalanced call to PerformUnsuppress into PerformSuppress") : Exit Sub
        If Suppressed = 0 Then
        End If
    End Sub

    Protected Overridable Sub OnSuspend()
        RaiseEvent Suspend()
    End Sub
    Protected Overridable Sub OnResume()
        RaiseEvent [Resume]()
    End Sub
End Class
End Namespace
