' Base form that adds a window-state history, a flag for the time before Load, an exception hook
' for one window message, and a stepped resize animation. SizeChanged feeds ActualWindowState,
' which moves the previous state into LastWindowState whenever the state differs. Loading stays
' True until OnLoad runs. Key presses pass through the overridable ProcessOnKeyDown before the
' base handling. The animation timer adds m_ResizeStep on each tick, snaps to m_AnimationFinalSize
' on the fifth tick, and then calls OnAnimateResizeDone.
Namespace Tellenia.Forms
Public Class Form
    Inherits System.Windows.Forms.Form


    Public Sub New()
        MyBase.New()
    End Sub

    Private m_LastWindowState As FormWindowState = FormWindowState.Normal
    Private m_ActualWindowState As FormWindowState = FormWindowState.Normal

    Private Sub Form_SizeChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        ' Maximizing, minimizing and restoring all resize the form, so state transitions are
        ' caught here.
        ActualWindowState = Me.WindowState
    End Sub

    <System.ComponentModel.DefaultValue(GetType(FormWindowState), Nothing)> _
    Public ReadOnly Property LastWindowState() As FormWindowState
        Get
            Return m_LastWindowState
        End Get
    End Property

    <System.ComponentModel.DesignerSerializationVisibilityAttribute( _
    System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Private Property ActualWindowState() As FormWindowState
        Get
            Return m_ActualWindowState
        End Get
        Set(ByVal value As FormWindowState)
            ' Only a real change shifts the history. For example, going from Normal to Maximized
            ' leaves Last = Normal and Actual = Maximized, and further resizes while maximized
            ' keep Last at Normal.
            If value <> m_ActualWindowState Then
                m_LastWindowState = m_ActualWindowState
            End If
            m_ActualWindowState = value
        End Set
    End Property

    Private m_Loading As Boolean = True

    <System.ComponentModel.Browsable(False)> _
    <System.ComponentModel.DesignerSerializationVisibilityAttribute( _
    System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Loading() As Boolean
        Get
            Return m_Loading
        End Get
    End Property

    Protected Overrides Sub OnLoad(ByVal e As System.EventArgs)
        ' The flag is cleared before the base call, so Load event handlers already see Loading =
        ' False.
        m_Loading = False
        MyBase.OnLoad(e)
    End Sub


    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
        ' Outside design mode, exceptions thrown by base processing of this one message go to
        ' OnExtraUnhandledException, and every other message goes straight to the base.
        If Not Me.DesignMode AndAlso m.Msg = 24 Then
            Try
                MyBase.WndProc(m)
                ' The return keeps a message that succeeded from being processed a second time
                ' below.
                Return
            Catch ex As Exception
                ' If an override returns without throwing, control falls through and the message
                ' is passed to the base again.
                OnExtraUnhandledException(Me, New UnhandledExceptionEventArgs(ex, True))
            End Try
        End If
        MyBase.WndProc(m)
    End Sub

    Protected Overridable Sub OnExtraUnhandledException( _
        ByVal sender As [Object], ByVal args As UnhandledExceptionEventArgs)

        Dim ex As Exception = CType(args.ExceptionObject, Exception)
        ' By default the exception is rethrown, so a subclass has to override this method to
        ' absorb it.
        Throw ex
    End Sub


#Region "   Resizing animation   "

    ''' <summary>
    ''' Ticks 1 to 4 each add one step, and tick 5 snaps to the final size. At 20 ms per tick the
    ''' animation lasts about 100 ms.
    ''' </summary>
    Private Const AnimationTicks As Integer = 5
    Private Const AnimationInterval As Integer = 20

    Private m_AnimationFinalSize As Size
    Private m_ResizeStep As Size
    Private m_Counter As Integer
    Private m_ResizeAnimationTimer As Timer

    Private ReadOnly Property ResizeAnimationTimer() As Timer
        Get
            ' The timer is created on first use, starts disabled, and gets its Tick handler once.
            If m_ResizeAnimationTimer Is Nothing Then
                m_ResizeAnimationTimer = New Timer
                m_ResizeAnimationTimer.Enabled = False
                m_ResizeAnimationTimer.Interval = AnimationInterval
                AddHandler m_ResizeAnimationTimer.Tick, AddressOf m_ResizeAnimationTimer_Tick
            End If
            Return m_ResizeAnimationTimer
        End Get
    End Property

    Private Sub m_ResizeAnimationTimer_Tick()
        m_Counter = m_Counter + 1
        If m_Counter < AnimationTicks Then
            Me.Size = Me.Size + m_ResizeStep
        Else
            ' The check guards that the animation stops exactly at AnimationTicks.
            System.Diagnostics.Trace.Assert(m_Counter = AnimationTicks, "Unexpected m_Counter: " & m_Counter)
            StopResizeAnimation()
        End If
    End Sub

    ''' <summary>
    ''' OnAnimateResizeDone is called by animation timer when resizing animation is stoped
    ''' </summary>
    Private Sub StopResizeAnimation()
        Me.ResizeAnimationTimer.Enabled = False
        ' Snapping to the stored final size absorbs any remainder left by the whole-pixel steps.
        Me.Size = m_AnimationFinalSize
        OnAnimateResizeDone()
    End Sub

    ''' <summary>
    ''' Empty hook that subclasses override to act once the animation ends.
    ''' </summary>
    Protected Overridable Sub OnAnimateResizeDone()

    End Sub

#End Region


    Protected Overridable Sub ProcessOnKeyDown(ByVal e As KeyEventArgs)

    End Sub

    Protected Overrides Sub OnKeyDown(ByVal e As System.Windows.Forms.KeyEventArgs)
        ' The subclass hook runs before the base raises the KeyDown event to handlers.
        ProcessOnKeyDown(e)
        MyBase.OnKeyDown(e)
    End Sub

End Class
End Namespace
