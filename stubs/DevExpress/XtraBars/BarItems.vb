' Stand-in for DevExpress, written for this project: the bar items (buttons, check items,
' sub-menus, static text) shown as Windows Forms tool strip items.

Imports DevExpress.Utils

Namespace DevExpress.XtraBars

    Public Enum BarItemVisibility
        Always
        Never
        OnlyInCustomizing
        OnlyInRuntime
    End Enum

    Public Enum BarItemPaintStyle
        Standard
        Caption
        CaptionInMenu
        CaptionGlyph
    End Enum

    ''' <summary>Which link settings override the item's own (LinkPersistInfo's three-argument form).</summary>
    <Flags>
    Public Enum BarLinkUserDefines
        None = 0
        Caption = 1
        Glyph = 2
        PaintStyle = 4
    End Enum

    ''' <summary>Where a built item sits: a menu (menu strip or drop-down), a tool bar or the status bar.</summary>
    Friend Enum BarPlace
        Menu
        ToolBar
        StatusBar
    End Enum

    ''' <summary>A shortcut key; on a menu it becomes the menu item's ShortcutKeys.</summary>
    Public Class BarShortcut
        Public Sub New(key As Keys)
            Me.Key = key
        End Sub

        Public ReadOnly Property Key As Keys
    End Class

    Public Class ItemClickEventArgs
        Inherits EventArgs

        Public Sub New(item As BarItem, link As BarItemLink)
            Me.Item = item
            Me.Link = link
        End Sub

        Public ReadOnly Property Item As BarItem
        Public ReadOnly Property Link As BarItemLink
    End Class

    Public Delegate Sub ItemClickEventHandler(sender As Object, e As ItemClickEventArgs)

    ''' <summary>
    ''' Base of every bar item. Each link that shows the item builds its own ToolStripItem; a change
    ''' of Caption, Glyph, Enabled, Visibility, Hint or shortcut is applied to all of them at once.
    ''' A click on any of them raises ItemClick with the item as sender.
    ''' </summary>
    Public MustInherit Class BarItem
        Inherits Component

        Private _caption As String = String.Empty
        Private _glyph As Image
        Private _enabled As Boolean = True
        Private _visibility As BarItemVisibility = BarItemVisibility.Always
        Private _hint As String = String.Empty
        Private _shortcut As BarShortcut
        Private _shortcutText As String
        Private _paintStyle As BarItemPaintStyle = BarItemPaintStyle.Standard
        Private ReadOnly _appearance As New AppearanceObject()
        Friend ReadOnly Built As New List(Of ToolStripItem)

        Public Event ItemClick As ItemClickEventHandler

        Public Sub New()
            AddHandler _appearance.Changed, Sub(s, e) UpdateBuilt()
        End Sub

        Public Property Id As Integer
        Public Property Name As String
        Public Property Manager As BarManager

        Public Property Caption As String
            Get
                Return _caption
            End Get
            Set(value As String)
                _caption = If(value, String.Empty)
                UpdateBuilt()
            End Set
        End Property

        Public Property Glyph As Image
            Get
                Return _glyph
            End Get
            Set(value As Image)
                _glyph = value
                UpdateBuilt()
            End Set
        End Property

        Public Property Enabled As Boolean
            Get
                Return _enabled
            End Get
            Set(value As Boolean)
                _enabled = value
                UpdateBuilt()
            End Set
        End Property

        Public Property Visibility As BarItemVisibility
            Get
                Return _visibility
            End Get
            Set(value As BarItemVisibility)
                _visibility = value
                UpdateBuilt()
            End Set
        End Property

        Public Property Hint As String
            Get
                Return _hint
            End Get
            Set(value As String)
                _hint = If(value, String.Empty)
                UpdateBuilt()
            End Set
        End Property

        Public Property ItemShortcut As BarShortcut
            Get
                Return _shortcut
            End Get
            Set(value As BarShortcut)
                _shortcut = value
                UpdateBuilt()
            End Set
        End Property

        ''' <summary>Text shown as the shortcut in menus, in place of the one made from ItemShortcut.</summary>
        Public Property ShortcutKeyDisplayString As String
            Get
                Return _shortcutText
            End Get
            Set(value As String)
                _shortcutText = value
                UpdateBuilt()
            End Set
        End Property

        Public Property PaintStyle As BarItemPaintStyle
            Get
                Return _paintStyle
            End Get
            Set(value As BarItemPaintStyle)
                _paintStyle = value
                UpdateBuilt()
            End Set
        End Property

        Public ReadOnly Property Appearance As AppearanceObject
            Get
                Return _appearance
            End Get
        End Property

        Friend Overridable Function CreateToolStripItem(place As BarPlace) As ToolStripItem
            If place = BarPlace.Menu Then Return New ToolStripMenuItem()
            Return New ToolStripButton()
        End Function

        Friend Function Build(link As BarItemLink, place As BarPlace) As ToolStripItem
            Dim tsi As ToolStripItem = CreateToolStripItem(place)
            tsi.Tag = link
            AddHandler tsi.Click, AddressOf OnToolStripItemClick
            Built.Add(tsi)
            ApplyTo(tsi)
            Return tsi
        End Function

        ''' <summary>Called when the menu or bar that holds a link of this item opens.</summary>
        Friend Overridable Sub OnContainerOpening()
        End Sub

        Protected Sub UpdateBuilt()
            For Each tsi As ToolStripItem In Built.ToArray()
                ApplyTo(tsi)
            Next
        End Sub

        Friend Overridable Sub ApplyTo(tsi As ToolStripItem)
            Dim link As BarItemLink = TryCast(tsi.Tag, BarItemLink)
            tsi.Text = _caption
            tsi.Image = _glyph
            tsi.Enabled = _enabled
            tsi.Available = _visibility = BarItemVisibility.Always OrElse _visibility = BarItemVisibility.OnlyInRuntime
            If _hint.Length > 0 Then tsi.ToolTipText = _hint
            If _appearance.Options.UseFont AndAlso _appearance.Font IsNot Nothing Then tsi.Font = _appearance.Font
            If _appearance.Options.UseForeColor Then tsi.ForeColor = _appearance.ForeColor

            Dim menuItem As ToolStripMenuItem = TryCast(tsi, ToolStripMenuItem)
            If menuItem IsNot Nothing Then
                Dim keys As Keys = If(_shortcut Is Nothing, Keys.None, _shortcut.Key)
                menuItem.ShortcutKeys = If(ToolStripManager.IsValidShortcut(keys), keys, Keys.None)
                menuItem.ShortcutKeyDisplayString = _shortcutText
                menuItem.ShowShortcutKeys = True
            ElseIf TypeOf tsi Is ToolStripButton OrElse TypeOf tsi Is ToolStripDropDownButton Then
                Dim style As BarItemPaintStyle = _paintStyle
                If link IsNot Nothing AndAlso (link.UserDefines And BarLinkUserDefines.PaintStyle) <> 0 Then style = link.PaintStyle
                ' On a bar the standard style shows the glyph alone when there is one.
                If style = BarItemPaintStyle.CaptionGlyph OrElse _glyph Is Nothing Then
                    tsi.DisplayStyle = If(_glyph Is Nothing, ToolStripItemDisplayStyle.Text, ToolStripItemDisplayStyle.ImageAndText)
                ElseIf style = BarItemPaintStyle.Caption Then
                    tsi.DisplayStyle = ToolStripItemDisplayStyle.Text
                Else
                    tsi.DisplayStyle = ToolStripItemDisplayStyle.Image
                End If
            End If
        End Sub

        Private Sub OnToolStripItemClick(sender As Object, e As EventArgs)
            OnClick(TryCast(DirectCast(sender, ToolStripItem).Tag, BarItemLink))
        End Sub

        Friend Overridable Sub OnClick(link As BarItemLink)
            RaiseEvent ItemClick(Me, New ItemClickEventArgs(Me, link))
        End Sub

        ''' <summary>Drops a built ToolStripItem (and, for a sub-menu, the items under it).</summary>
        Friend Sub Release(tsi As ToolStripItem)
            Built.Remove(tsi)
            Dim dropDown As ToolStripDropDownItem = TryCast(tsi, ToolStripDropDownItem)
            If dropDown IsNot Nothing Then BarBuilder.Clear(dropDown.DropDownItems)
        End Sub
    End Class

    Public Class BarButtonItem
        Inherits BarItem
    End Class

    ''' <summary>
    ''' A check item. A click toggles Checked; an item with a GroupIndex is a radio item: a click checks
    ''' it and checking it unchecks the other items of its manager with the same GroupIndex.
    ''' </summary>
    Public Class BarCheckItem
        Inherits BarItem

        Private _checked As Boolean

        Public Event CheckedChanged As ItemClickEventHandler

        Public Property GroupIndex As Integer

        Public Property Checked As Boolean
            Get
                Return _checked
            End Get
            Set(value As Boolean)
                If _checked = value Then Return
                _checked = value
                If value AndAlso GroupIndex <> 0 AndAlso Manager IsNot Nothing Then
                    For Each other As BarItem In Manager.Items
                        Dim check As BarCheckItem = TryCast(other, BarCheckItem)
                        If check IsNot Nothing AndAlso check IsNot Me AndAlso check.GroupIndex = GroupIndex Then check.Checked = False
                    Next
                End If
                UpdateBuilt()
                RaiseEvent CheckedChanged(Me, New ItemClickEventArgs(Me, Nothing))
            End Set
        End Property

        Friend Overrides Sub ApplyTo(tsi As ToolStripItem)
            MyBase.ApplyTo(tsi)
            If TypeOf tsi Is ToolStripMenuItem Then
                DirectCast(tsi, ToolStripMenuItem).Checked = _checked
            ElseIf TypeOf tsi Is ToolStripButton Then
                DirectCast(tsi, ToolStripButton).Checked = _checked
            End If
        End Sub

        Friend Overrides Sub OnClick(link As BarItemLink)
            Checked = GroupIndex <> 0 OrElse Not _checked
            MyBase.OnClick(link)
        End Sub
    End Class

    ''' <summary>
    ''' A sub-menu. Its ItemLinks fill the drop-down; changes made between BeginUpdate and EndUpdate
    ''' rebuild it once, at EndUpdate. Popup is raised as the sub-menu opens, and also as the menu that
    ''' holds it opens, so a handler can fill or enable it before it can be pointed at.
    ''' </summary>
    Public Class BarSubItem
        Inherits BarItem

        Private ReadOnly _links As BarItemLinkCollection
        Private ReadOnly _persist As LinksInfo

        Public Event Popup As CancelEventHandler

        Public Sub New()
            _links = New BarItemLinkCollection(AddressOf Rebuild)
            _persist = New LinksInfo(_links)
        End Sub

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

        Friend Overrides Function CreateToolStripItem(place As BarPlace) As ToolStripItem
            Dim tsi As ToolStripDropDownItem
            If place = BarPlace.Menu Then
                tsi = New ToolStripMenuItem()
            Else
                tsi = New ToolStripDropDownButton()
            End If
            BarBuilder.Fill(tsi.DropDownItems, _links, BarPlace.Menu)
            AddHandler tsi.DropDownOpening, AddressOf OnDropDownOpening
            Return tsi
        End Function

        Private Sub OnDropDownOpening(sender As Object, e As EventArgs)
            RaisePopup()
            _links.OnOpening()
        End Sub

        Friend Overrides Sub OnContainerOpening()
            RaisePopup()
        End Sub

        Private Sub RaisePopup()
            RaiseEvent Popup(Me, New CancelEventArgs())
        End Sub

        Private Sub Rebuild()
            For Each tsi As ToolStripItem In Built.ToArray()
                BarBuilder.Fill(DirectCast(tsi, ToolStripDropDownItem).DropDownItems, _links, BarPlace.Menu)
            Next
        End Sub

        Friend Overrides Sub OnClick(link As BarItemLink)
            ' Opening a sub-menu is not a click on an item.
        End Sub
    End Class

    ''' <summary>Text shown on a bar (the status bar's fields); a change of Caption shows at once.</summary>
    Public Class BarStaticItem
        Inherits BarItem

        Private _border As XtraEditors.Controls.BorderStyles = XtraEditors.Controls.BorderStyles.Default
        Private _alignment As StringAlignment = StringAlignment.Near

        Public Property Border As XtraEditors.Controls.BorderStyles
            Get
                Return _border
            End Get
            Set(value As XtraEditors.Controls.BorderStyles)
                _border = value
                UpdateBuilt()
            End Set
        End Property

        Public Property TextAlignment As StringAlignment
            Get
                Return _alignment
            End Get
            Set(value As StringAlignment)
                _alignment = value
                UpdateBuilt()
            End Set
        End Property

        Friend Overrides Function CreateToolStripItem(place As BarPlace) As ToolStripItem
            If place = BarPlace.StatusBar Then Return New ToolStripStatusLabel()
            Return New ToolStripLabel()
        End Function

        Friend Overrides Sub ApplyTo(tsi As ToolStripItem)
            MyBase.ApplyTo(tsi)
            Select Case _alignment
                Case StringAlignment.Center
                    tsi.TextAlign = ContentAlignment.MiddleCenter
                Case StringAlignment.Far
                    tsi.TextAlign = ContentAlignment.MiddleRight
                Case Else
                    tsi.TextAlign = ContentAlignment.MiddleLeft
            End Select
            Dim status As ToolStripStatusLabel = TryCast(tsi, ToolStripStatusLabel)
            If status IsNot Nothing Then
                status.BorderSides = If(_border = XtraEditors.Controls.BorderStyles.NoBorder, ToolStripStatusLabelBorderSides.None, ToolStripStatusLabelBorderSides.All)
                status.BorderStyle = Border3DStyle.SunkenOuter
            End If
        End Sub
    End Class

    ''' <summary>An item that carries an editor from the repository; shown by its caption.</summary>
    Public Class BarEditItem
        Inherits BarItem

        Public Property Edit As XtraEditors.Repository.RepositoryItem
        Public Property EditValue As Object

        Friend Overrides Function CreateToolStripItem(place As BarPlace) As ToolStripItem
            If place = BarPlace.StatusBar Then Return New ToolStripStatusLabel()
            Return New ToolStripLabel()
        End Function
    End Class

    ''' <summary>
    ''' Lists the MDI child forms of the manager's form as a sub-menu that activates the chosen one;
    ''' it is hidden while the form has no MDI children.
    ''' </summary>
    Public Class BarMdiChildrenListItem
        Inherits BarItem

        Friend Overrides Function CreateToolStripItem(place As BarPlace) As ToolStripItem
            Dim tsi As ToolStripDropDownItem
            If place = BarPlace.Menu Then
                tsi = New ToolStripMenuItem()
            Else
                tsi = New ToolStripDropDownButton()
            End If
            AddHandler tsi.DropDownOpening, AddressOf OnDropDownOpening
            Return tsi
        End Function

        Private Function MdiChildren() As Form()
            Dim owner As Form = If(Manager Is Nothing, Nothing, TryCast(Manager.Form, Form))
            If owner Is Nothing Then Return New Form() {}
            Return owner.MdiChildren
        End Function

        Friend Overrides Sub ApplyTo(tsi As ToolStripItem)
            MyBase.ApplyTo(tsi)
            Dim children As Form() = MdiChildren()
            If children.Length = 0 Then tsi.Available = False
            Dim dropDown As ToolStripDropDownItem = DirectCast(tsi, ToolStripDropDownItem)
            ' One placeholder keeps the arrow so that the list is filled as it opens.
            If children.Length > 0 AndAlso dropDown.DropDownItems.Count = 0 Then dropDown.DropDownItems.Add(String.Empty)
        End Sub

        Friend Overrides Sub OnContainerOpening()
            UpdateBuilt()
        End Sub

        Private Sub OnDropDownOpening(sender As Object, e As EventArgs)
            Dim dropDown As ToolStripDropDownItem = DirectCast(sender, ToolStripDropDownItem)
            dropDown.DropDownItems.Clear()
            Dim owner As Form = TryCast(Manager.Form, Form)
            For Each child As Form In MdiChildren()
                Dim target As Form = child
                Dim entry As New ToolStripMenuItem(child.Text, Nothing, Sub(s, a) target.Activate())
                entry.Checked = owner IsNot Nothing AndAlso owner.ActiveMdiChild Is child
                dropDown.DropDownItems.Add(entry)
            Next
        End Sub

        Friend Overrides Sub OnClick(link As BarItemLink)
        End Sub
    End Class

End Namespace
