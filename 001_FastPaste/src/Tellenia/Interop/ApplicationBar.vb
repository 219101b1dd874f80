Imports System.Windows.Forms
Imports System.Threading
Imports System.Runtime.InteropServices


Namespace Tellenia.Interop

''' <summary>
''' Implements 'Application Desktop Toolbars' functionality, used to reserve 
''' screen space as explained in http://msdn.microsoft.com/en-us/library/bb776821(VS.85).aspx
''' </summary>
Partial Public Class ApplicationBar
    Implements IMessageFilter
    ''' <summary>
    ''' Values come from declaration order (0 to 10) and are sent as the SHAppBarMessage code, so
    ''' inserting or reordering members changes which shell command is issued.
    ''' </summary>
    Public Enum Messages As Integer
        Register
        Unregister
        QueryPosition
        SetPosition
        GetState
        GetTaskBarPosition
        Activate
        GetAutoHideBar
        SetAutoHideBar
        WindowPositionChanged
        SetState
    End Enum

    Public Enum WindowMessages As Integer
        Activate = &H6
        ' When registered, receives information about the application's position in the system
        ' notification window when the taskbar positions change.
        WindowPositionChanged = &H47
        HitTest = &H84
    End Enum
    Public Enum MousePositionCodes As Integer
        HTERROR = (-2)
        HTTRANSPARENT = (-1)
        HTNOWHERE = 0
        HTCLIENT = 1
        HTCAPTION = 2
        HTSYSMENU = 3
        HTGROWBOX = 4
        HTSIZE = HTGROWBOX
        HTMENU = 5
        HTHSCROLL = 6
        HTVSCROLL = 7
        HTMINBUTTON = 8
        HTMAXBUTTON = 9
        HTLEFT = 10
        HTRIGHT = 11
        HTTOP = 12
        HTTOPLEFT = 13
        HTTOPRIGHT = 14
        HTBOTTOM = 15
        HTBOTTOMLEFT = 16
        HTBOTTOMRIGHT = 17
        HTBORDER = 18
        HTREDUCE = HTMINBUTTON
        HTZOOM = HTMAXBUTTON
        HTSIZEFIRST = HTLEFT
        HTSIZELAST = HTBOTTOMRIGHT
        HTOBJECT = 19
        HTCLOSE = 20
        HTHELP = 21
    End Enum
    ''' <summary>
    ''' Values come from declaration order (0 to 3) and are compared with the WParam of the callback
    ''' message, so the order must not change.
    ''' </summary>
    Public Enum Notifications As Integer
        StateChange
        ' Notifies the application when the taskbar position changes.It is sent when the taskbar is 
        ' moved to the left, right, top, or bottom side of the screen, or the appearance of the user 
        ' interface (UI) in the taskbar changes.
        PosChanged
        ' Notifies the application when a full-screen application is opening or closing. It is sent 
        ' when a full-screen application opens or closes, but only between full screen applications.
        ' A window cannot replace the full-screen application's HWND_TOPMOST z-order.
        FullScreenApp
        WindowArrange
    End Enum
    ''' <summary>
    ''' Bit flags returned by the GetState message; test them with And, because both can be set at
    ''' once.
    ''' </summary>
    <Flags()> _
    Public Enum States As Integer
        AutoHide = &H1
        AlwaysOnTop = &H2
    End Enum

    ''' <summary>
    ''' Laid out like the Win32 RECT (left, top, right, bottom) so it marshals into Data.rc; inside
    ''' this class the name hides System.Drawing.Rectangle.
    ''' </summary>
    Public Structure Rectangle
        Public left As Integer
        Public top As Integer
        Public right As Integer
        Public bottom As Integer
    End Structure

    ''' <summary>
    ''' Passed by reference to SHAppBarMessage, with cbSize taken from Marshal.SizeOf, so adding or
    ''' reordering fields changes what the shell reads.
    ''' </summary>
    Public Structure Data
        Public cbSize As Integer
        Public hWnd As IntPtr
        Public uCallbackMessage As Integer
        Public uEdge As Integer
        Public rc As Rectangle
        Public lParam As Boolean
    End Structure

    ''' <summary>
    ''' AppBar functions
    ''' http://msdn.microsoft.com/en-us/library/cc144177(VS.85).aspx
    ''' </summary>
    ''' <param name="dwMessage">ABM_QUERYPOS / ABM_SETPOS</param>
    ''' <param name="pData"></param>
    ''' <returns>TRUE/FALSE or other specific value</returns>
    ''' <remarks></remarks>
    Private Declare Function abm Lib "shell32.dll" _
        Alias "SHAppBarMessage" (ByVal dwMessage As Integer, ByRef pData As Data) As Integer

    ''' <summary>
    ''' RegisterWindowMessage function defines a new window message that is guaranteed to be unique throughout the system. 
    ''' </summary>
    ''' <param name="lpString"></param>
    ''' <returns></returns>
    ''' <remarks>http://msdn.microsoft.com/en-us/library/ms644947(VS.85).aspx</remarks>
    <DllImport("user32.dll", EntryPoint:="RegisterWindowMessage", CharSet:=CharSet.Unicode)> _
    Private Shared Function rwm(ByRef lpString As String) As Integer
    End Function

    ''' <summary>
    ''' 'RegisterWindowMessage' wrapper that registers unique system-wide message
    ''' </summary>
    ''' <returns>a new unique identifier</returns>
    Private Shared Function GetUniqueIdentifier() As Integer
        ' A fresh GUID string gives each registration a window message number no other window
        ' shares; the number is used only to recognise the bar's callback in PreFilterMessage.
        Dim g As Guid = Guid.NewGuid
        Dim s As String = g.ToString
        Return rwm(s)
    End Function


    Private Property _registered As Boolean = False
    Public ReadOnly Property Registered As Boolean
        Get
            Return _registered
        End Get
    End Property

    Private dck As DockStyle = DockStyle.Right
    Public Property Dock As DockStyle
        Get
            Return dck
        End Get
        Set(ByVal value As DockStyle)
            ' Skips a no-op change; a real change moves the bar at once only while it is
            ' registered.
            If value = dck Then Exit Property
            dck = value
            If Registered Then SyncPosition()
        End Set
    End Property

    ''' <summary>
    ''' Gates all message handling and the resize and move handlers; false while unregistered even
    ''' if Dock is set.
    ''' </summary>
    Public ReadOnly Property IsDocked As Boolean
        Get
            Return Registered AndAlso Dock <> DockStyle.Float
        End Get
    End Property

    ''' <summary>
    ''' Form that serves as the application bar
    ''' </summary>
    ''' <remarks></remarks>
    Private WithEvents Registree As Form = Nothing

    ''' <summary>
    ''' ID to monitor 'Application Desktop Toolbar' notifications on window
    ''' </summary>
    ''' <value>callback message id registered for the notifications</value>
    ''' <remarks>http://msdn.microsoft.com/en-us/library/bb762108(VS.85).aspx</remarks>
    Private mId As Integer = 0
    ''' <summary>
    ''' Zero while unregistered; otherwise holds the callback message number matched by
    ''' PreFilterMessage.
    ''' </summary>
    Private Property Id As Integer
        Get
            Return mId
        End Get
        Set(ByVal value As Integer)
            mId = value
        End Set
    End Property

    ''' <summary>
    ''' Captured in Register and used both to restore the form and as the anchor and default size in
    ''' SyncPosition.
    ''' </summary>
    Private mOriginalLocation As New Point
    Private mOriginalSize As New Size
    Private mOriginalFormBorderStyle As FormBorderStyle = FormBorderStyle.None
    Private mOriginalShow As Boolean = True
    Private mOriginalMaximizedBox As Boolean = True
    Private mOriginalFormWindowState As FormWindowState = FormWindowState.Normal
    ''' <summary>
    ''' Gets (or sets and gets) default width
    ''' </summary>
    ''' <value>0 uses width of registree</value>
    ''' <returns>width of the docked area in pixels</returns>
    ''' <remarks></remarks>
    Public Property PreferredWidth As Integer

    ''' <summary>
    ''' Gets (or sets and gets) preferred height
    ''' </summary>
    ''' <value>0 uses height of registree</value>
    ''' <returns>height in pixels</returns>
    ''' <remarks></remarks>
    Public Property PreferredHeight As Integer

    Private mLocationToMoveFromCode As New Point

    ''' <summary>
    ''' Initializes new instance for the given form
    ''' <param name="control">form which serves as taskbar</param>
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New(ByVal control As Form)
        Registree = control
        ' Every message on this thread now passes through PreFilterMessage, which acts only while
        ' IsDocked.
        Application.AddMessageFilter(Me)
    End Sub

    ''' <summary>
    ''' Registers taskbar window with 'Application Desktop Toolbars'
    '''  http://msdn.microsoft.com/en-us/library/bb762108(VS.85).aspx
    ''' </summary>
    ''' <returns>true if successfull</returns>
    Function Register() As Boolean
        ' Repeated calls keep the first snapshot and callback id.
        If Registered Then Return True
        With Registree
            'Sizing
            Me.mOriginalLocation = .Location
            Me.mOriginalSize = .Size
            Me.mOriginalFormBorderStyle = .FormBorderStyle
            Me.mOriginalShow = .ShowInTaskbar
            Me.mOriginalMaximizedBox = .MaximizeBox
            Me.mOriginalFormWindowState = .WindowState
            .FormBorderStyle = FormBorderStyle.SizableToolWindow
            .MaximizeBox = False
            ' Leaves the maximized or minimized state so the bar's own bounds can be applied.
            .WindowState = FormWindowState.Normal

            Dim d As Data = NewAppBarData()
            ' The callback id is set before the Register message so the shell's notifications
            ' already carry it.
            Id = GetUniqueIdentifier()
            d.uCallbackMessage = Id
            ' The Register message returns nonzero on success and zero if the window is already an
            ' appbar or the call fails.
            _registered = (abm(Messages.Register, d) <> 0)
            If Registered Then
                .ShowInTaskbar = False
                SyncPosition() 'moves window to the bar's location, specifying width and height
            Else
                ' Forces Unregister past its Registered guard; it clears the flag again, so
                ' Register returns False, and with False the layout changed above stays as it is.
                _registered = True 'so state can be restored
                Unregister(False)
            End If
        End With
        Return Registered
    End Function

    Public Sub Unregister(Optional ByVal restoreOriginalState As Boolean = True)
        If Not Registered Then Exit Sub
        With Me.Registree
            Id = 0
            Dim d As Data = NewAppBarData()
            ' The Data is built here on the UI thread because NewAppBarData reads the form's
            ' Handle; only the shell call runs on the thread pool.
            Dim f As MethodInvoker = Sub() abm(Messages.Unregister, d)
            f.BeginInvoke(Nothing, Nothing)

            _registered = False

            ' A disposed form cannot take layout changes, so restoring stops here.
            If Registree.IsDisposed Then Exit Sub
            If restoreOriginalState Then RestoreOriginalLayout()
        End With
    End Sub

    ''' <summary>
    ''' WindowState is set last so that a form that was maximized gets the saved size and location
    ''' as its restore bounds.
    ''' </summary>
    Private Sub RestoreOriginalLayout()

        With Registree
            .Size = mOriginalSize
            .Location = mOriginalLocation
            .MaximizeBox = mOriginalMaximizedBox
            .ShowInTaskbar = mOriginalShow
            .FormBorderStyle = mOriginalFormBorderStyle

            .WindowState = mOriginalFormWindowState

        End With
    End Sub

    ''' <summary>
    ''' The shell adjusts the proposed rectangle to the space it allows; the adjusted one is copied
    ''' back into bounds.
    ''' </summary>
    Private Sub QueryPosition(ByRef bounds As Rectangle, ByRef edge As DockStyle)
        Dim d As Data = NewAppBarData()
        d.uEdge = edge
        d.rc = bounds
        abm(Messages.QueryPosition, d)
        bounds = d.rc
    End Sub

    Private Sub SetPosition(ByVal bounds As Rectangle, ByVal edge As DockStyle)
        Dim rc As Rectangle = bounds
        Dim d As Data = NewAppBarData()
        d.uEdge = edge
        d.rc = rc
        Dim f As MethodInvoker = Sub()
                                     abm(Messages.SetPosition, d)
                                     rc = d.rc 'returned Data structure
                                 End Sub
        f.BeginInvoke(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Example with no preferred size, original 300x800 and a 1920x1040 working area: height is
    ''' Min(800, 520) = 520 and width is Min(300, 960) = 300, measured from the original location.
    ''' </summary>
    Private Sub SyncPosition()
        Dim r As New Rectangle

        r.top = mOriginalLocation.Y
        r.left = mOriginalLocation.X
        If PreferredHeight > 0 Then
            r.bottom = r.top + PreferredHeight
        Else
            r.bottom = r.top + Math.Min(mOriginalSize.Height, Screen.FromHandle(Registree.Handle).WorkingArea.Height \ 2)
        End If
        If PreferredWidth > 0 Then
            r.right = r.left + PreferredWidth
        Else
            r.right = r.left + Math.Min(mOriginalSize.Width, Screen.FromHandle(Registree.Handle).WorkingArea.Width \ 2)
        End If
        DockToEdge(r)
    End Sub

    ''' <summary>
    ''' Docks the bar at its edge with the width (left and right) or height (top and bottom) of r:
    ''' the shell is asked for the place, the answer keeps that size, the place is reserved and the
    ''' form moved there.
    ''' </summary>
    Private Sub DockToEdge(ByVal r As Rectangle)
        Dim edge As DockStyle = Dock
        Dim width As Integer = r.right - r.left
        Dim height As Integer = r.bottom - r.top
        Dim screenBounds As System.Drawing.Rectangle = Screen.FromHandle(Registree.Handle).Bounds

        Select Case edge
            Case DockStyle.Left, DockStyle.Right
                r.top = screenBounds.Top
                r.bottom = screenBounds.Bottom
                If edge = DockStyle.Left Then
                    r.left = screenBounds.Left
                Else
                    r.left = screenBounds.Right - width
                End If
                r.right = r.left + width
            Case Else
                r.left = screenBounds.Left
                r.right = screenBounds.Right
                If edge = DockStyle.Top Then
                    r.top = screenBounds.Top
                Else
                    r.top = screenBounds.Bottom - height
                End If
                r.bottom = r.top + height
        End Select

        QueryPosition(r, edge)
        Select Case edge
            Case DockStyle.Left
                r.right = r.left + width
            Case DockStyle.Right
                r.left = r.right - width
            Case DockStyle.Top
                r.bottom = r.top + height
            Case DockStyle.Bottom
                r.top = r.bottom - height
        End Select
        SetPosition(r, edge)

        mLocationToMoveFromCode = New Point(r.left, r.top)
        Registree.Bounds = New System.Drawing.Rectangle(r.left, r.top, r.right - r.left, r.bottom - r.top)
    End Sub


    ''' <summary>
    ''' Passes WM_ACTIVATE on to the shell, which appbars are expected to do.
    ''' </summary>
    Private Sub OnActivated()
        Dim d As Data = NewAppBarData()
        abm(Messages.Activate, d)
    End Sub

    ''' <summary>
    ''' Passes WM_WINDOWPOSCHANGED on to the shell, which appbars are expected to do.
    ''' </summary>
    Private Sub OnWindowPositionChanged()
        Dim d As Data = NewAppBarData()
        abm(Messages.WindowPositionChanged, d)
    End Sub

    Private Function SetAutoHide(ByVal autoHide As Boolean) As Boolean
        Dim d As Data = NewAppBarData()
        d.uEdge = Dock
        d.lParam = autoHide
        Return abm(Messages.SetAutoHideBar, d) <> 0
    End Function

    Private Function GetAutoHideBar(ByVal edge As DockStyle) As System.IntPtr
        Dim d As Data = NewAppBarData()
        d.uEdge = edge
        Return abm(Messages.GetAutoHideBar, d)
    End Function

    ''' <summary>
    ''' Only cbSize and hWnd are filled; the return value is the States bit set.
    ''' </summary>
    Private Function GetState() As States
        Dim d As Data = NewAppBarData()
        Return abm(Messages.GetState, d)
    End Function

    Private Sub SetState(ByVal state As States)
        Dim d As Data = NewAppBarData()
        d.lParam = state
        abm(Messages.SetState, d)
    End Sub

    Private Sub GetTaskBarPosition(ByRef bounds As Rectangle)
        Dim d As Data = NewAppBarData()
        abm(Messages.GetTaskBarPosition, d)
        bounds = d.rc
    End Sub

    ''' <summary>
    ''' Every call starts from a zeroed structure, so callers set only the fields their message
    ''' uses; reading Handle ties it to the UI thread.
    ''' </summary>
    Private Function NewAppBarData() As Data
        Dim d As New Data
        d.cbSize = Marshal.SizeOf(d)
        d.hWnd = Registree.Handle
        Return d
    End Function


#Region "message filter (implements IMessageFilter)"
    ''' <summary>
    ''' Returning True keeps each matched message from the form's own window procedure.
    ''' </summary>
    Public Function PreFilterMessage(ByRef message As Message) As Boolean Implements System.Windows.Forms.IMessageFilter.PreFilterMessage
        If IsDocked Then
            Select Case message.Msg
                ' A RegisterWindowMessage number lies in 0xC000 to 0xFFFF, so it cannot collide
                ' with the fixed message constants below.
                Case Id
                    OnNotification(message)
                    Return True
                Case WindowMessages.Activate
                    OnActivated()
                    Return True
                Case WindowMessages.WindowPositionChanged
                    OnWindowPositionChanged()
                    Return True
                Case WindowMessages.HitTest
                    OnHitTest(message)
                    Return True
            End Select
        End If
        'This method should return True to filter the message and stop it from being dispatched,
        ' or False to allow the message to continue to the next filter or control.
        Return False
    End Function
#End Region

    Private Sub OnNotification(ByRef m As Message)
        ' WParam holds the notification code; LParam carries the flag for FullScreenApp and
        ' WindowArrange.
        Select Case CInt(m.WParam)
            Case Notifications.PosChanged
                SyncPosition()

            Case Notifications.StateChange
                If (GetState() And States.AlwaysOnTop) <> 0 Then
                    Registree.TopMost = True
                    Registree.BringToFront()
                Else
                    Registree.TopMost = False
                    Registree.SendToBack()
                End If

            Case Notifications.FullScreenApp
                ' Nonzero means a full-screen application is opening; on closing, the shell's
                ' always-on-top state decides the z-order again.
                If CInt(m.LParam) <> 0 Then
                    Registree.TopMost = False
                    Registree.SendToBack()
                Else
                    If (GetState() And States.AlwaysOnTop) <> 0 Then
                        Registree.TopMost = True
                        Registree.BringToFront()
                    Else
                        Registree.TopMost = False
                        Registree.SendToBack()
                    End If
                End If

            Case Notifications.WindowArrange
                ' Nonzero means the system is about to arrange windows, so the bar is hidden until
                ' the zero notification arrives.
                Select Case CInt(m.LParam)
                    Case 0
                        Registree.Visible = True
                    Case Else
                        Registree.Visible = False
                End Select
        End Select
    End Sub

    ''' <summary>
    ''' Result is left unchanged when it already holds HTCLOSE or the resize code of the edge facing
    ''' the screen interior; any other value becomes HTCLIENT.
    ''' </summary>
    Private Sub OnHitTest(ByRef m As Message)
        Select Case Dock
            Case DockStyle.Top
                If CInt(m.Result) = MousePositionCodes.HTBOTTOM Then Exit Sub
            Case DockStyle.Bottom
                If CInt(m.Result) = MousePositionCodes.HTTOP Then Exit Sub
        End Select
        If Dock = DockStyle.Left AndAlso CInt(m.Result) = MousePositionCodes.HTRIGHT Then
            Exit Sub
        End If
        If Dock = DockStyle.Right AndAlso CInt(m.Result) = MousePositionCodes.HTLEFT Then
            Exit Sub
        End If
        If CInt(m.Result) = MousePositionCodes.HTCLOSE Then
            Exit Sub
        End If
        m.Result = New IntPtr(MousePositionCodes.HTCLIENT)
    End Sub


    Protected Sub OnClosing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Registree.FormClosing
        ' The form is closing, so the reservation is released without restoring its layout.
        Unregister(False)
    End Sub

    Protected Sub OnResizeEnd(ByVal sender As Object, ByVal e As EventArgs) Handles Registree.ResizeEnd
        ' After a user resize, the form's current bounds become the requested bar rectangle.
        If IsDocked Then
            Dim r As New Rectangle
            r.top = Registree.Top
            r.left = Registree.Left
            r.right = Registree.Right
            r.bottom = Registree.Bottom

            DockToEdge(r)
        End If
    End Sub
    ''' <summary>
    ''' Keeps a docked bar at the location set from code
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Protected Sub OnMove(ByVal sender As Object, ByVal e As EventArgs) Handles Registree.Move
        If IsDocked And Not (mLocationToMoveFromCode <> New Point) Then
            Registree.Location = mLocationToMoveFromCode
        End If
    End Sub

End Class

End Namespace
