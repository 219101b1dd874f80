' Stand-in for DevExpress, written for this project: a popup menu of bar items, shown as a
' ContextMenuStrip.

Namespace DevExpress.XtraBars

    ''' <summary>
    ''' A context menu of links. ShowPopup raises BeforePopup (which may rebuild the links or cancel),
    ''' raises Popup of the sub-menus it holds, and opens the menu at a screen point.
    ''' </summary>
    Public Class PopupMenu
        Inherits Component
        Implements ISupportInitialize

        Private ReadOnly _links As BarItemLinkCollection
        Private ReadOnly _persist As LinksInfo
        Private _strip As ContextMenuStrip

        Public Event BeforePopup As CancelEventHandler

        Public Sub New()
            _links = New BarItemLinkCollection(AddressOf Rebuild)
            _persist = New LinksInfo(_links)
        End Sub

        Public Sub New(container As IContainer)
            Me.New()
            container.Add(Me)
        End Sub

        Public Property Manager As BarManager
        Public Property Name As String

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

        Public Sub BeginUpdate()
            _links.BeginUpdate()
        End Sub

        Public Sub EndUpdate()
            _links.EndUpdate()
        End Sub

        Public Sub ShowPopup(screenPoint As Point)
            Dim args As New CancelEventArgs()
            RaiseEvent BeforePopup(Me, args)
            If args.Cancel Then Return
            If _strip Is Nothing Then
                _strip = New ContextMenuStrip()
                BarBuilder.Fill(_strip.Items, _links, BarPlace.Menu)
            End If
            _links.OnOpening()
            If _strip.Items.Count = 0 Then Return
            _strip.Show(screenPoint)
        End Sub

        Private Sub Rebuild()
            If _strip IsNot Nothing Then BarBuilder.Fill(_strip.Items, _links, BarPlace.Menu)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing AndAlso _strip IsNot Nothing Then
                BarBuilder.Clear(_strip.Items)
                _strip.Dispose()
                _strip = Nothing
            End If
            MyBase.Dispose(disposing)
        End Sub
    End Class

End Namespace
