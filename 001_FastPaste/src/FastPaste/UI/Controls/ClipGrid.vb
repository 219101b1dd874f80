' Shows clip items as a grid of ClipControl children laid out in Table, with equal-sized cells and
' Table's minimum size fed to ScrollPanel for scrolling. It builds thirty children up front and
' keeps them in _clipControls by index, reusing them on every rebuild. Setting Items, Rows or
' Columns calls Reconfigure, which clears Table and re-adds the first Rows × Columns cached
' children, each bound to the item at the same index. _OpCount is a nesting counter shared by the
' SuspendLayout and ResumeLayout overloads and the sizing constructor. While it is above zero,
' Reconfigure does nothing, so batched property changes lead to a single rebuild.
Option Strict On

Imports System.ComponentModel
Imports FastPaste.Model
Imports Tellenia.Forms.Controls

Namespace FastPaste.UI.Controls

    Public Class ClipGrid

        ''' <summary>
        ''' Set only by the Items setter and cleared at the end of a full Reconfigure. If Items
        ''' changes while Reconfigure is suspended, the flag stays set, so the next Reconfigure that
        ''' runs still rebuilds.
        ''' </summary>
        Private itemsChanged As Boolean = False

        <DefaultValue(False)>
        Public Property ShowNumbers As Boolean
            Get
                Return _ShowNumbers
            End Get
            Set(value As Boolean)
                If value = _ShowNumbers Then Return    '-- Prevent repetitius work
                ' Me.SuspendLayout resolves to the counting overload below, so any Reconfigure
                ' triggered during the loop is skipped.
                Me.SuspendLayout()
                _ShowNumbers = value
                ' Every cached child is updated, not just those currently in Table, so children
                ' added later already match.
                For Each child In _clipControls.Values
                    child.ShowNumber = value
                Next
                Me.ResumeLayout()
            End Set
        End Property
        Private _ShowNumbers As Boolean = False

        <DefaultValue(ButtonStyle.ImageAndText)>
        Public Property ButtonStyle As Tellenia.Forms.Controls.ButtonStyle
            Get
                Return _ButtonStyle
            End Get
            Set(value As Tellenia.Forms.Controls.ButtonStyle)
                If value = _ButtonStyle Then Return    '-- Prevent repetitius work
                RedrawHelper.DisableRedraw(Table)
                Me.SuspendLayout()
                _ButtonStyle = value
                For Each child In _clipControls.Values
                    child.ButtonStyle = value
                Next
                ' Width depends on button style, so the widths are levelled again after each style
                ' change.
                AlignButtonWidths()
                RedrawHelper.EnableRedraw(Table)
                Me.ResumeLayout()
                ' Refresh repaints immediately, after Table's redraw has been switched back on.
                Me.Refresh()
            End Set
        End Property
        Private _ButtonStyle As Tellenia.Forms.Controls.ButtonStyle = ButtonStyle.ImageAndText

        <DefaultValue(GetType(IList(Of ClipItem)), Nothing)>
        Public Property Items As IList(Of ClipItem)
            Get
                Return _Items
            End Get
            Set(value As IList(Of ClipItem))
                ' Items are read by index in addControls, so the list needs at least Rows ×
                ' Columns entries when the grid is rebuilt.
                _Items = value
                itemsChanged = True
                Reconfigure()
            End Set
        End Property
        Private _Items As IList(Of ClipItem) = Nothing

        <DefaultValue(0)>
        Public Property Rows As Integer
            Get
                Return _Rows
            End Get
            Set(value As Integer)
                _Rows = value
                Reconfigure()
            End Set
        End Property
        Private _Rows As Integer = 0

        <DefaultValue(0)>
        Public Property Columns As Integer
            Get
                Return _Columns
            End Get
            Set(value As Integer)
                _Columns = value
                Reconfigure()
            End Set
        End Property
        Private _Columns As Integer = 0

        <DefaultValue(GetType(ClipItem), Nothing)>
        Public Property SelectedClip As ClipItem
            Get
                ' Returns the item of the first highlighted child, or Nothing when no child is
                ' highlighted.
                For Each obj As Object In Table.Controls
                    Dim ctrl = DirectCast(obj, ClipControl)
                    If ctrl.IsHighlighted Then Return ctrl.Item
                Next
                Return Nothing
            End Get
            Set(value As ClipItem)
                For Each obj As Object In Table.Controls
                    Dim ctrl = DirectCast(obj, ClipControl)
                    ' The comparison is by reference, so only children holding that exact instance
                    ' are highlighted. Every other child is cleared.
                    If ctrl.Item Is value Then
                        ctrl.IsHighlighted = True
                    Else
                        ctrl.IsHighlighted = False
                    End If
                Next
            End Set
        End Property

        <DefaultValue(GetType(ClipItem), Nothing)>
        Public ReadOnly Property FocusedClip As ClipControl
            Get
                ' Yields the child control itself, not its item; Nothing when focus is outside
                ' every child.
                For Each ctrl As ClipControl In Table.Controls
                    If ctrl.ContainsFocus Then Return ctrl
                Next
                Return Nothing
            End Get
        End Property

        Friend ReadOnly Property HasControls As Boolean
            Get
                Return Table.Controls.Count > 0
            End Get
        End Property

        Friend ReadOnly Property ControlPreviewWidth As Integer
            Get
                ' Only the first child is measured, on the basis that the equal percentage cells
                ' give every child the same preview width.
                If HasControls = False Then Return 0
                Dim ctrl = DirectCast(Table.Controls.Item(0), ClipControl)
                Return ctrl.PreviewPanel.Width
            End Get
        End Property

        ''' <summary>
        ''' Depth of nested SuspendLayout calls; Reconfigure runs only at depth zero.
        ''' </summary>
        Private _OpCount As Integer = 0
        ''' <summary>
        ''' Cache of children keyed by grid index from 0. Children are created once and reused,
        ''' never removed.
        ''' </summary>
        Friend ReadOnly _clipControls As New Dictionary(Of Integer, ClipControl)
        Public Sub New()
            Me.InitializeComponent()
            loadControls()
            Me.DoubleBuffered = True
        End Sub

        Public Sub New(rows As Integer, cols As Integer)
            ' Holding the count above zero makes both the Rows and Columns setters skip
            ' Reconfigure, which then runs once for both.
            _OpCount += 1
            Me.InitializeComponent()
            loadControls()
            Me.DoubleBuffered = True
            Me.Rows = rows
            Me.Columns = cols
            _OpCount -= 1
            Reconfigure()
        End Sub

        Private Sub loadControls()
            ' Creates children for indices 0 to 29. Larger grids get further children from
            ' getChildControl when addControls asks for them.
            For i As Integer = 0 To 29
                getChildControl(i)
            Next
        End Sub

        Public Overloads Sub SuspendLayout()
            ' Only the outermost suspend reaches the base control; inner calls only raise the
            ' depth.
            If _OpCount = 0 Then MyBase.SuspendLayout()
            _OpCount += 1
        End Sub

        Public Overloads Sub ResumeLayout()
            _OpCount -= 1
            ' The base layout resumes only when the outermost resume brings the depth back to
            ' zero.
            If _OpCount = 0 Then MyBase.ResumeLayout()
        End Sub

        Public Overloads Sub ResumeLayout(performReconfigure As Boolean)
            ' Decrementing first lets Reconfigure run when this is the outermost resume; when
            ' still nested, it returns early as usual.
            _OpCount -= 1
            If performReconfigure Then Reconfigure()    '-- Perform reconfigure BEFORE we trigger the real ResumeLayout method
            If _OpCount = 0 Then MyBase.ResumeLayout(performReconfigure)
        End Sub

        Public Sub Reconfigure()
            '-- Prevent repetitive work
            If _OpCount > 0 Then Return

            ' Compares the requested size against the table's current counts. For example, with
            ' Rows 3 and Columns 2 against a 3×2 table, nothing is rebuilt unless Items was set.
            Dim controlCountChanged As Boolean = (Rows <> Table.RowCount OrElse Columns <> Table.ColumnCount)
            ' Setting Items sets itemsChanged, which forces a rebuild even when the dimensions are
            ' unchanged.
            If itemsChanged = False And controlCountChanged = False Then Return   '-- Prevent repetitive work

            Table.SuspendLayout()
            '-- Prepare the table
            Table.RowStyles.Clear()
            For i As Integer = 1 To Rows
                ' Every row gets the same 100 percent weight, so space is split evenly: with three
                ' rows each gets a third.
                Dim style As New RowStyle(SizeType.Percent, 100.0#)
                Table.RowStyles.Add(style)
            Next
            Table.RowCount = Rows

            Table.ColumnStyles.Clear()
            For i As Integer = 1 To Columns
                Dim style As New ColumnStyle(SizeType.Percent, 100.0#)
                Table.ColumnStyles.Add(style)
            Next
            Table.ColumnCount = Columns

            addControls(Rows, Columns)
            resetScrollSize()
            Table.ResumeLayout()
            Me.Invalidate()
            itemsChanged = False
        End Sub

        Private Sub addControls(rowCount As Integer, colCount As Integer)
            With Table.Controls
                .Clear()
                ' Fill is column by column: with 3 rows and 2 columns, i = 4 gives y = 1 and x =
                ' 0, so item 4 sits at row 0, column 1.
                Dim N = rowCount * colCount
                For i As Integer = 1 To N
                    Dim y = (i - 1) \ rowCount
                    Dim x = (i - 1) Mod rowCount
                    Dim idx = i - 1
                    Dim clip = getClip(idx)
                    Dim ctrl = getChildControl(idx)
                    ctrl.Item = clip
                    ' Number is 1-based while the item and control index are 0-based.
                    ctrl.Number = i
                    Table.SetRow(ctrl, x)
                    Table.SetColumn(ctrl, y)
                    Table.Controls.Add(ctrl)
                Next
            End With
            AlignButtonWidths()
        End Sub

        Friend Sub AlignButtonWidths()
            Dim maxLabelWidth As Integer = 0
            Dim maxButtonWidth As Integer = 0
            ' First pass lets each label and button take its natural size, so the maximum widths
            ' are measured rather than left over from an earlier levelling.
            For Each ctrl As ClipControl In _clipControls.Values
                ctrl.AutoSize = True
                ctrl.Label.AutoSize = True
                ctrl.CopyButton.AutoSize = True
                maxLabelWidth = Math.Max(maxLabelWidth, ctrl.Label.Width)
                maxButtonWidth = Math.Max(maxButtonWidth, ctrl.CopyButton.Width)
            Next

            For Each ctrl As ClipControl In _clipControls.Values
                If ctrl.Label.Width < maxLabelWidth Then
                    ctrl.Label.AutoSize = False
                    ctrl.Label.Width = maxLabelWidth
                End If
                ' Reads as (Style = Image) = False: buttons with text are widened to the widest,
                ' while image-only buttons keep their natural size.
                If ctrl.CopyButton.Style = ButtonStyle.Image = False Then
                    If ctrl.CopyButton.Width < maxButtonWidth Then
                        Dim newSize = New Size(maxButtonWidth, ctrl.CopyButton.Size.Height)
                        ctrl.CopyButton.AutoSize = False
                        ctrl.CopyButton.Size = newSize
                    End If
                Else
                    ctrl.CopyButton.AutoSize = True
                End If
            Next
        End Sub

        Private Function getClip(id As Integer) As ClipItem
            ' With no item list, every child is bound to Nothing.
            If Items Is Nothing Then Return Nothing
            Return Items(id)
        End Function

        ''' <summary>
        ''' Keeps the scroll extent in step whenever the grid itself is resized.
        ''' </summary>
        Private Sub lazyRearrange(sender As Object, e As EventArgs) Handles Me.SizeChanged
            resetScrollSize()
        End Sub

        Private Sub resetScrollSize()
            If _clipControls.Count = 0 Then Return
            ' The first child's minimum size is used for every cell.
            Dim ctrl = _clipControls(0)
            Dim minSize = ctrl.MinimumSize
            Dim w As Integer = minSize.Width
            Dim h As Integer = ctrl.MinimumSize.Height
            Dim mw As Integer
            Dim mh As Integer

            ' For example, a 200×60 minimum with 2 columns and 3 rows gives 400×180. ScrollPanel
            ' then scrolls once it is smaller than that.
            mw = w * Table.ColumnCount
            mh = h * Table.RowCount

            ' Assigning only on change avoids needless layout passes on every resize.
            If Table.MinimumSize.Width <> mw OrElse Table.MinimumSize.Height <> mh Then
                Table.MinimumSize = New Size(mw, mh)
                ScrollPanel.AutoScrollMinSize = Table.MinimumSize
            End If
        End Sub

        Private Function getChildControl(ByVal index As Integer) As ClipControl
            ' Keys stay contiguous from 0 only because callers ask for them in ascending order, so
            ' a count at or below index means the key is missing.
            If _clipControls.Count <= index Then
                Dim ctrl = createClipControl()
                _clipControls.Item(index) = ctrl
                Return ctrl
            End If
            Return _clipControls(index)
        End Function

        Private Function createClipControl(Optional item As ClipItem = Nothing, Optional number As Integer = 0) As ClipControl
            Dim ctrl As ClipControl
            ' The constructor with arguments is used only when an item is passed; loadControls and
            ' getChildControl pass none.
            If item Is Nothing Then ctrl = New ClipControl Else ctrl = New ClipControl(item, number)
            With ctrl
                .Margin = New Padding(0)
                ' Zero margin and anchoring on all four sides make the child fill its table cell
                ' completely.
                .Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
                ' New children take the grid's current number and button settings so they match
                ' those already created.
                .ShowNumber = Me.ShowNumbers
                .ButtonStyle = Me.ButtonStyle
            End With
            Return ctrl
        End Function
    End Class
End Namespace
