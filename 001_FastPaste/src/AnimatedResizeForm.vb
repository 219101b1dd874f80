''' <summary>
''' Adds two things to a form: a short stepped resize animation and tracking of the window state it
''' last left. AnimateResizeTo works out a step for each tick and starts a timer that is created on
''' first use. Each tick grows the form by that step until the last tick, when FinalizeSizeAnimation
''' snaps the form to the exact target, stops the timer and calls OnResizeAnimationFinished.
''' SizeChanged feeds ActualWindowState, whose setter moves the old value into LastWindowState.
''' </summary>
Public Class AnimatedResizeForm

    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds the state before the most recent change, not the current one, so it stays Normal until
    ''' the first change.
    ''' </summary>
    Private m_LastWindowState As System.Windows.Forms.FormWindowState
    Private m_ActualWindowState As System.Windows.Forms.FormWindowState
    Private m_Loading As Boolean

    Public Sub New()
        m_LastWindowState = System.Windows.Forms.FormWindowState.Normal
        m_ActualWindowState = System.Windows.Forms.FormWindowState.Normal
        m_Loading = True
    End Sub

    <System.ComponentModel.DefaultValueAttribute(GetType(System.Windows.Forms.FormWindowState), Nothing)> _
    Public ReadOnly Property LastWindowState() As System.Windows.Forms.FormWindowState
        Get
            Return m_LastWindowState
        End Get
    End Property

    <System.ComponentModel.DesignerSerializationVisibility( _
        System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Private Property ActualWindowState() As System.Windows.Forms.FormWindowState
        Get
            Return m_ActualWindowState
        End Get
        Set(ByVal value As System.Windows.Forms.FormWindowState)
            ' Only a real change moves the old state into LastWindowState. For example, going from
            ' Normal to Maximized and then getting another SizeChanged while still maximized
            ' leaves LastWindowState at Normal.
            If value <> m_ActualWindowState Then
                m_LastWindowState = m_ActualWindowState
                m_ActualWindowState = value
            End If
        End Set
    End Property

    <System.ComponentModel.Browsable(False)> _
    <System.ComponentModel.DesignerSerializationVisibility( _
        System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Loading() As Boolean
        Get
            Return m_Loading
        End Get
    End Property

    Private Sub me_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
            Handles Me.SizeChanged
        ActualWindowState = WindowState
    End Sub

    Protected Overrides Sub OnLoad(ByVal e As System.EventArgs)
        ' Cleared before the base call so that Load event handlers already see Loading as False.
        m_Loading = False
        MyBase.OnLoad(e)
    End Sub

    Protected Overrides Sub WndProc(ByRef m As Message)
        ' Outside the designer, exceptions from the base handling of message &H18 go to
        ' OnExtraUnhandledException. On success the method returns, so the base is not called a
        ' second time.
        If Not DesignMode AndAlso m.Msg = &H18 Then
            Try
                MyBase.WndProc(m)
                Return
            Catch ex As Exception
                OnExtraUnhandledException(Me, New UnhandledExceptionEventArgs(ex, True))
            End Try
        End If
        ' Other messages reach the base handler here. So does message &H18 when an override of
        ' OnExtraUnhandledException returns without throwing.
        MyBase.WndProc(m)
    End Sub

    Protected Overridable Sub OnExtraUnhandledException(ByVal sender As Object, _
                                                      ByVal args As UnhandledExceptionEventArgs)
        Throw CType(args.ExceptionObject, Exception)
    End Sub

    Private _ResizeAnimationTimer As System.Windows.Forms.Timer
    Private ReadOnly Property ResizeAnimationTimer() As System.Windows.Forms.Timer
        Get
            If _ResizeAnimationTimer Is Nothing Then
                _ResizeAnimationTimer = New System.Windows.Forms.Timer
                _ResizeAnimationTimer.Enabled = False
                _ResizeAnimationTimer.Interval = _
                    ResizeAnimationTimerInterval
                AddHandler _ResizeAnimationTimer.Tick, AddressOf _
                    ResizeAnimationTimer_Ticked
            End If
            Return _ResizeAnimationTimer
        End Get
    End Property
    Private Const ResizeAnimationTimerInterval As Integer = 20

    Private ResizeAnimationTimerTickCount As Integer

    Private ResizeAnimationFinalSize As Size
    Private ResizeAnimationTickShift As Size
    ''' <summary>
    ''' With 20 ms ticks the animation lasts about 100 ms: four stepped moves, then the fifth tick
    ''' snaps to the target.
    ''' </summary>
    Private Const ResizeAnimationTotalTicks As Integer = 5

    Public Sub AnimateResizeTo(ByVal newWidth As Integer, ByVal newHeight As Integer)
        ' A new request made while an animation runs first completes the old one. That snaps the
        ' form to the old target and raises the finished hook, so the new step is measured from
        ' that size.
        If ResizeAnimationTimer.Enabled Then
            FinalizeSizeAnimation()
        End If
        ResizeAnimationFinalSize = New Size(newWidth, newHeight)
        ' The step is one fifth of the distance, rounded by CInt. For example, a width going from
        ' 300 to 512 gives 212 / 5 = 42.4, so the step is 42.
        ResizeAnimationTickShift.Width = _
            CInt((ResizeAnimationFinalSize.Width - Me.Width) / _
                  ResizeAnimationTotalTicks)
        ResizeAnimationTickShift.Height = _
            CInt((ResizeAnimationFinalSize.Height - Me.Height) / _
                  ResizeAnimationTotalTicks)
        ResizeAnimationTimerTickCount = 0
        ResizeAnimationTimer.Enabled = True
    End Sub

    Private Sub ResizeAnimationTimer_Ticked()
        ResizeAnimationTimerTickCount += 1
        If ResizeAnimationTimerTickCount < ResizeAnimationTotalTicks Then
            Me.Size += ResizeAnimationTickShift
        Else
            System.Diagnostics.Trace.Assert(ResizeAnimationTimerTickCount = _
                                            ResizeAnimationTotalTicks, _
                                            "Unexpected " & _
                                            "ResizeAnimationTimerTickCount value " & _
                                            ResizeAnimationTimerTickCount)
            ' The last tick sets the exact target and absorbs the rounding. In the example, ticks
            ' 1 to 4 reach 468, and this jumps to 512.
            FinalizeSizeAnimation()
        End If
    End Sub

    Private Sub FinalizeSizeAnimation()
        ResizeAnimationTimer.Enabled = False
        Me.Size = ResizeAnimationFinalSize
        OnResizeAnimationFinished()
    End Sub

    Protected Overridable Sub OnResizeAnimationFinished()
    End Sub

    Protected Overridable Sub OnExtraKeyDown(ByVal e As System.Windows.Forms.KeyEventArgs)
    End Sub

    ''' <summary>
    ''' The hook runs before the base raises KeyDown, so a subclass sees each key before the event
    ''' handlers do.
    ''' </summary>
    Protected Overrides Sub OnKeyDown(ByVal e As KeyEventArgs)
        OnExtraKeyDown(e)
        MyBase.OnKeyDown(e)
    End Sub

End Class
