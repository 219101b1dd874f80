' Stand-in for DevExpress, written for this project: the bar manager, its bars and the dock
' controls that hold them on the form. The main menu bar is shown as a MenuStrip, the status bar as
' a StatusStrip and any other bar as a ToolStrip.

Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Repository

Namespace DevExpress.XtraBars

    Public Enum BarDockStyle
        None
        Left
        Top
        Right
        Bottom
        Standalone
    End Enum

    <Flags>
    Public Enum BarCanDockStyle
        None = 0
        Floating = 1
        Left = 2
        Top = 4
        Right = 8
        Bottom = 16
        Standalone = 32
        All = 63
    End Enum

    Public Class BarOptions
        Public Property AllowQuickCustomization As Boolean = True
        Public Property DisableCustomization As Boolean
        ''' <summary>Shows the strip's grip.</summary>
        Public Property DrawDragBorder As Boolean = True
        ''' <summary>Shows the status strip's sizing grip.</summary>
        Public Property DrawSizeGrip As Boolean
        ''' <summary>Lets a menu bar wrap its items onto more rows.</summary>
        Public Property MultiLine As Boolean
        Public Property UseWholeRow As Boolean
    End Class

    ''' <summary>A bar of links, built as a tool strip when its manager shows the bars.</summary>
    Public Class Bar
        Private ReadOnly _links As BarItemLinkCollection
        Private ReadOnly _persist As LinksInfo
        Private ReadOnly _options As New BarOptions()
        Friend Strip As ToolStrip

        Public Sub New()
            _links = New BarItemLinkCollection(AddressOf Rebuild)
            _persist = New LinksInfo(_links)
        End Sub

        Public Property BarName As String
        Public Property Text As String
        Public Property DockStyle As BarDockStyle = BarDockStyle.Top
        Public Property DockRow As Integer
        Public Property DockCol As Integer
        Public Property CanDockStyle As BarCanDockStyle = BarCanDockStyle.All
        Public Property Manager As BarManager

        Public ReadOnly Property OptionsBar As BarOptions
            Get
                Return _options
            End Get
        End Property

        Public ReadOnly Property ItemLinks As BarItemLinkCollection
            Get
                Return _links
            End Get
        End Property

        Public ReadOnly Property LinksPersistInfo As LinksInfo
            Get
                Return _persist
            End Get
        End Property

        Private Function Place() As BarPlace
            If Manager IsNot Nothing AndAlso Manager.MainMenu Is Me Then Return BarPlace.Menu
            If Manager IsNot Nothing AndAlso Manager.StatusBar Is Me Then Return BarPlace.StatusBar
            Return BarPlace.ToolBar
        End Function

        Friend Function CreateStrip() As ToolStrip
            Select Case Place()
                Case BarPlace.Menu
                    Strip = New MenuStrip()
                    If _options.MultiLine Then Strip.LayoutStyle = ToolStripLayoutStyle.Flow
                Case BarPlace.StatusBar
                    Strip = New StatusStrip() With {.SizingGrip = _options.DrawSizeGrip}
                Case Else
                    Strip = New ToolStrip()
            End Select
            Strip.Text = Text
            Strip.GripStyle = If(_options.DrawDragBorder, ToolStripGripStyle.Visible, ToolStripGripStyle.Hidden)
            If DockStyle = BarDockStyle.Left OrElse DockStyle = BarDockStyle.Right Then
                Strip.Dock = Global.System.Windows.Forms.DockStyle.Left
                Strip.LayoutStyle = ToolStripLayoutStyle.VerticalStackWithOverflow
            Else
                Strip.Dock = Global.System.Windows.Forms.DockStyle.Top
            End If
            BarBuilder.Fill(Strip.Items, _links, Place())
            Return Strip
        End Function

        Private Sub Rebuild()
            If Strip IsNot Nothing Then BarBuilder.Fill(Strip.Items, _links, Place())
        End Sub
    End Class

    ''' <summary>The area at one side of the form (its Dock) that holds the bars docked there, sized to them.</summary>
    Public Class BarDockControl
        Inherits Control

        Public Sub New()
            SetStyle(ControlStyles.Selectable, False)
            TabStop = False
        End Sub

        Friend Sub AddBar(strip As ToolStrip)
            Controls.Add(strip)
            AddHandler strip.SizeChanged, Sub(s, e) FitToBars()
            FitToBars()
        End Sub

        Private Sub FitToBars()
            Dim total As Integer = 0
            Dim vertical As Boolean = Dock = Global.System.Windows.Forms.DockStyle.Left OrElse Dock = Global.System.Windows.Forms.DockStyle.Right
            For Each child As Control In Controls
                total += If(vertical, child.Width, child.Height)
            Next
            If vertical Then
                Width = total
            Else
                Height = total
            End If
        End Sub
    End Class

    ''' <summary>The manager's bars or items: each one added is told its manager.</summary>
    Public Class ManagedCollection(Of T)
        Inherits RangeCollection(Of T)

        Private ReadOnly _attach As Action(Of T)

        Friend Sub New(attach As Action(Of T))
            _attach = attach
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As T)
            _attach(item)
            MyBase.InsertItem(index, item)
        End Sub
    End Class

    ''' <summary>
    ''' Holds the bars and items of a form. At EndInit (the designer's last step) each bar docked to a
    ''' side is built and put, by DockRow, into the form's BarDockControl for that side.
    ''' </summary>
    Public Class BarManager
        Inherits Component
        Implements ISupportInitialize

        Private _initCount As Integer
        Private ReadOnly _bars As ManagedCollection(Of Bar)
        Private ReadOnly _items As ManagedCollection(Of BarItem)
        Private ReadOnly _dockControls As New RangeCollection(Of BarDockControl)()
        Private ReadOnly _repositoryItems As New RepositoryItemCollection()

        Public Sub New()
            _bars = New ManagedCollection(Of Bar)(Sub(bar) bar.Manager = Me)
            _items = New ManagedCollection(Of BarItem)(Sub(item) item.Manager = Me)
        End Sub

        Public Sub New(container As IContainer)
            Me.New()
            container.Add(Me)
        End Sub

        Public Property Form As Control
        Public Property MainMenu As Bar
        Public Property StatusBar As Bar
        Public Property MaxItemId As Integer
        Public Property AllowCustomization As Boolean = True
        Public Property AllowMoveBarOnToolbar As Boolean = True
        Public Property AllowQuickCustomization As Boolean = True
        Public Property AllowShowToolbarsPopup As Boolean = True
        Public Property ShowFullMenus As Boolean

        Public ReadOnly Property Bars As ManagedCollection(Of Bar)
            Get
                Return _bars
            End Get
        End Property

        Public ReadOnly Property Items As ManagedCollection(Of BarItem)
            Get
                Return _items
            End Get
        End Property

        Public ReadOnly Property DockControls As RangeCollection(Of BarDockControl)
            Get
                Return _dockControls
            End Get
        End Property

        Public ReadOnly Property RepositoryItems As RepositoryItemCollection
            Get
                Return _repositoryItems
            End Get
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            _initCount += 1
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            If _initCount > 0 Then _initCount -= 1
            If _initCount = 0 Then ShowBars()
        End Sub

        Private Sub ShowBars()
            ' Docking puts the control added last at the edge, so the bars are added from the last row to row 0.
            Dim ordered As New List(Of Bar)(_bars)
            ordered.Sort(Function(a, b) If(a.DockRow <> b.DockRow, b.DockRow.CompareTo(a.DockRow), b.DockCol.CompareTo(a.DockCol)))
            For Each bar As Bar In ordered
                If bar.Strip IsNot Nothing Then Continue For
                Dim side As DockStyle
                Select Case bar.DockStyle
                    Case BarDockStyle.Top : side = DockStyle.Top
                    Case BarDockStyle.Bottom : side = DockStyle.Bottom
                    Case BarDockStyle.Left : side = DockStyle.Left
                    Case BarDockStyle.Right : side = DockStyle.Right
                    Case Else : Continue For
                End Select
                Dim host As BarDockControl = Nothing
                For Each candidate As BarDockControl In _dockControls
                    If candidate.Dock = side Then host = candidate
                Next
                If host Is Nothing AndAlso Form Is Nothing Then Continue For
                Dim strip As ToolStrip = bar.CreateStrip()
                If host IsNot Nothing Then
                    host.AddBar(strip)
                Else
                    strip.Dock = side
                    Form.Controls.Add(strip)
                End If
                If bar Is MainMenu AndAlso TypeOf Form Is Form Then DirectCast(Form, Form).MainMenuStrip = DirectCast(strip, MenuStrip)
            Next
        End Sub
    End Class

End Namespace
