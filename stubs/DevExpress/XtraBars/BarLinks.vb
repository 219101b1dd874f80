' Stand-in for DevExpress, written for this project: the links that place bar items on bars and
' menus, the designer's LinksPersistInfo, and the code that turns links into tool strip items.

Imports DevExpress.Utils

Namespace DevExpress.XtraBars

    ''' <summary>One place where an item is shown; BeginGroup puts a separator before it.</summary>
    Public Class BarItemLink
        Private _beginGroup As Boolean
        Friend Owner As BarItemLinkCollection

        Public Sub New(item As BarItem)
            Me.Item = item
        End Sub

        Public ReadOnly Property Item As BarItem

        Public Property BeginGroup As Boolean
            Get
                Return _beginGroup
            End Get
            Set(value As Boolean)
                If _beginGroup = value Then Return
                _beginGroup = value
                If Owner IsNot Nothing Then Owner.OnChanged()
            End Set
        End Property

        Public Property UserDefines As BarLinkUserDefines
        Public Property PaintStyle As BarItemPaintStyle
    End Class

    ''' <summary>
    ''' The links of a bar, sub-menu or popup menu. Each change rebuilds what shows them, at once or,
    ''' between BeginUpdate and EndUpdate of the owner, once at EndUpdate.
    ''' </summary>
    Public Class BarItemLinkCollection
        Inherits Collection(Of BarItemLink)

        Private ReadOnly _changed As Action
        Private _lockCount As Integer
        Private _dirty As Boolean

        Friend Sub New(changed As Action)
            _changed = changed
        End Sub

        Public Overloads Function Add(item As BarItem) As BarItemLink
            Return Insert(Count, item)
        End Function

        Public Overloads Function Insert(index As Integer, item As BarItem) As BarItemLink
            Dim link As New BarItemLink(item)
            Insert(index, link)
            Return link
        End Function

        Protected Overrides Sub InsertItem(index As Integer, link As BarItemLink)
            link.Owner = Me
            MyBase.InsertItem(index, link)
            OnChanged()
        End Sub

        Protected Overrides Sub SetItem(index As Integer, link As BarItemLink)
            link.Owner = Me
            MyBase.SetItem(index, link)
            OnChanged()
        End Sub

        Protected Overrides Sub RemoveItem(index As Integer)
            MyBase.RemoveItem(index)
            OnChanged()
        End Sub

        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            OnChanged()
        End Sub

        Friend Sub BeginUpdate()
            _lockCount += 1
        End Sub

        Friend Sub EndUpdate()
            If _lockCount > 0 Then _lockCount -= 1
            If _lockCount = 0 AndAlso _dirty Then OnChanged()
        End Sub

        Friend Sub OnChanged()
            If _lockCount > 0 Then
                _dirty = True
                Return
            End If
            _dirty = False
            _changed.Invoke()
        End Sub

        ''' <summary>Tells the linked items that the menu holding them is opening.</summary>
        Friend Sub OnOpening()
            For Each link As BarItemLink In New List(Of BarItemLink)(Me)
                link.Item.OnContainerOpening()
            Next
        End Sub
    End Class

    ''' <summary>The designer's description of one link: the item, and whether a group starts there.</summary>
    Public Class LinkPersistInfo
        Public Sub New(item As BarItem)
            Me.New(item, False)
        End Sub

        Public Sub New(item As BarItem, beginGroup As Boolean)
            Me.Item = item
            Me.BeginGroup = beginGroup
        End Sub

        Public Sub New(userDefines As BarLinkUserDefines, item As BarItem, paintStyle As BarItemPaintStyle)
            Me.New(item, False)
            Me.UserDefines = userDefines
            Me.PaintStyle = paintStyle
        End Sub

        Public Property Item As BarItem
        Public Property BeginGroup As Boolean
        Public Property UserDefines As BarLinkUserDefines
        Public Property PaintStyle As BarItemPaintStyle
    End Class

    ''' <summary>The LinksPersistInfo list: each entry added becomes a link of the owner.</summary>
    Public Class LinksInfo
        Inherits RangeCollection(Of LinkPersistInfo)

        Private ReadOnly _links As BarItemLinkCollection

        Friend Sub New(links As BarItemLinkCollection)
            _links = links
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, info As LinkPersistInfo)
            MyBase.InsertItem(index, info)
            Dim link As New BarItemLink(info.Item)
            link.BeginGroup = info.BeginGroup
            link.UserDefines = info.UserDefines
            link.PaintStyle = info.PaintStyle
            _links.Add(link)
        End Sub
    End Class

    ''' <summary>Turns links into tool strip items, with a separator where a group begins.</summary>
    Friend Module BarBuilder

        Friend Sub Fill(target As ToolStripItemCollection, links As BarItemLinkCollection, place As BarPlace)
            Clear(target)
            For Each link As BarItemLink In links
                If link.BeginGroup AndAlso target.Count > 0 Then target.Add(New ToolStripSeparator())
                target.Add(link.Item.Build(link, place))
            Next
        End Sub

        Friend Sub Clear(target As ToolStripItemCollection)
            Dim old As New List(Of ToolStripItem)()
            For Each tsi As ToolStripItem In target
                old.Add(tsi)
            Next
            target.Clear()
            For Each tsi As ToolStripItem In old
                Dim link As BarItemLink = TryCast(tsi.Tag, BarItemLink)
                If link IsNot Nothing Then link.Item.Release(tsi)
                tsi.Dispose()
            Next
        End Sub

    End Module

End Namespace
