' A double-buffered, user-painted button split into a main part and a right-hand split part
' SplitSize pixels wide. The split part, a right click, Ctrl+Space or AlwaysDropDown opens the
' assigned ContextMenuStrip under the control. Mouse, key, focus, enable, property and
' menu-visibility changes all lead to UpdateSplitState, which picks one SplitState and repaints
' only when it changes. Clicks on the main part set the parent form's DialogResult and raise
' Click, while clicks on the split part raise SplitClicked. mKeyPressed carries a Space press from
' OnKeyDown to OnKeyUp.
Imports System.ComponentModel

''' <summary>Provides a drop-down button control which, in addition to displaying any other controls and the SplitButton.Text, displays the inherited ContextMenuStrip Control.ContextMenuStrip.</summary>
Friend NotInheritable Class SplitButton
   Inherits UserControl
#Region "NESTED TYPES"
   ''' <summary>
   ''' Only UpdateSplitState picks a value, which is kept in mSplitState through CurrentSplitState.
   ''' </summary>
   Public Enum SplitState
      Normal = 0
      ButtonHot = 1
      ButtonPressed = 2
      SplitHot = 3
      SplitPressed = 4
      Disabled = 5
   End Enum
#End Region
#Region "Variable Declarations"
   Private Const DefaultDoubleClickEnabled As Boolean = False
   Private Const DefaultAlwaysDropDown As Boolean = False
   Private Const DefaultSplitSize As Integer = 24
   Private Const DefaultSplitGlyphScaling As Single = 1.5F
   Private mDoubleClickEnabled As Boolean = False
   Private mAlwaysDropDown As Boolean = False
   Private mSplitSize As Integer = DefaultSplitSize
   Private mSplitGlyphScaling As Single = DefaultSplitGlyphScaling
   Private mSplitImageList As ImageList
   Private mContextMenuStrip As ContextMenuStrip
   ''' <summary>
   ''' Defaults to DialogResult.None. OnClick copies it to the parent form when the main part is
   ''' clicked.
   ''' </summary>
   Private mDialogResult As DialogResult
   ''' <summary>
   ''' Set by a Space press while focused and cleared in OnKeyUp. While it is set, UpdateSplitState
   ''' shows ButtonPressed wherever the mouse is.
   ''' </summary>
   Private mKeyPressed As Boolean = False
   ''' <summary>
   ''' Created once, so the very same delegate is attached to a new menu and detached from a
   ''' replaced one.
   ''' </summary>
   Private mVisibleChangedHandler As EventHandler = New EventHandler(AddressOf Me.ContextMenuStrip_VisibleChanged)
   Private mSplitState As SplitState = SplitState.Normal
#End Region
   '''<summary>Indicates whether the double click event is raised on the SplitButton</summary>
   <Category("Behavior"), DefaultValue(False), Description("Indicates whether the double click event is raised on the SplitButton")> _
   Public Property DoubleClickEnabled() As Boolean
      Get
         Return Me.mDoubleClickEnabled
      End Get
      Set(ByVal value As Boolean)
         Me.mDoubleClickEnabled = value
      End Set
   End Property
   '''<summary>Indicates whether the SplitButton always shows the drop down menu even if the button part of the SplitButton is clicked.</summary>
   <Category("Split Button"), DefaultValue(False), Description("Indicates whether the SplitButton always shows the drop down menu even if the button part of the SplitButton is clicked.")> _
   Public Property AlwaysDropDown() As Boolean
      Get
         Return Me.mAlwaysDropDown
      End Get
      Set(ByVal value As Boolean)
         Me.mAlwaysDropDown = value
      End Set
   End Property
   '''<summary>Split part width in pixels.</summary>
   <DefaultValue(DefaultSplitSize), Description("Split part width in pixels.")> _
   Public Property SplitSize() As Integer
      Get
         Return Me.mSplitSize
      End Get
      Set(ByVal value As Integer)
         Me.mSplitSize = value
         ' Goes through the overridden Refresh, which recomputes the state before the repaint.
         Refresh()
      End Set
   End Property
   '''<summary>Split are glyph scaling factor.</summary>
   <DefaultValue(DefaultSplitGlyphScaling), Description("Split are glyph scaling factor.")> _
   Public Property SplitGlyphScaling() As Single
      Get
         Return Me.mSplitGlyphScaling
      End Get
      Set(ByVal value As Single)
         Me.mSplitGlyphScaling = value
         Refresh()
      End Set
   End Property
   '''<summary>ImageList for the split button part.</summary>
   <Browsable(True), Description("ImageList for the split button part.")> _
   Public Property SplitImageList() As ImageList
      Get
         Return Me.mSplitImageList
      End Get
      Set(ByVal value As ImageList)
         Me.mSplitImageList = value
         Refresh()
      End Set
   End Property
   '''<summary>ContextMenuStrip associated with this control.</summary>
   <Browsable(True), Description("ContextMenuStrip associated with this control.")> _
   Public Overrides Property ContextMenuStrip() As ContextMenuStrip
      Get
         Return Me.mContextMenuStrip
      End Get
      Set(ByVal value As ContextMenuStrip)
         ' Detaching from the old menu stops its visibility changes from driving this button's
         ' state after it is replaced.
         If Me.mContextMenuStrip IsNot Nothing Then RemoveHandler Me.mContextMenuStrip.VisibleChanged, Me.mVisibleChangedHandler
         Me.mContextMenuStrip = value
         If Me.mContextMenuStrip IsNot Nothing Then AddHandler Me.mContextMenuStrip.VisibleChanged, Me.mVisibleChangedHandler
      End Set
   End Property
   Protected Overrides ReadOnly Property DefaultSize() As Size
      Get
         Return New Size(74, 23)
      End Get
   End Property
   <DesignerSerializationVisibility(DesignerSerializationVisibility.Visible), Browsable(True)> _
   Public Overrides Property Text() As String
      Get
         Return MyBase.Text
      End Get
      Set(ByVal value As String)
         MyBase.Text = value
         Refresh()
      End Set
   End Property
   '''<summary>Gets or sets the dialogResult.</summary>
   <DefaultValue(DialogResult.None), Category("Behavior"), Description("The dialog-box result produced in a modal form by clicking the button.")> _
   Public Property DialogResult() As DialogResult
      Get
         Return Me.mDialogResult
      End Get
      Set(ByVal value As DialogResult)
         If Not System.Enum.IsDefined(GetType(DialogResult), value) Then
            ' Fix turns the enum into its number for the exception.
            Throw New InvalidEnumArgumentException(Me.GetType().Name, Fix(value), GetType(DialogResult))
         End If
         Me.mDialogResult = value
      End Set
   End Property
#Region "Rectangle Property Helpers"
   Private ReadOnly Property ButtonRectangle() As Rectangle
      Get
         ' The main part takes whatever width the split part leaves. For example, a 74-pixel-wide
         ' control with SplitSize 24 gets a 50-pixel button at x 0 and a split at x 50.
         With Me.SplitRectangle()
            ' Calculate size
            Return New Rectangle(Me.ClientRectangle.X, Me.ClientRectangle.Y, Me.ClientSize.Width - .Width, Me.ClientSize.Height)
         End With
      End Get
   End Property
   Private ReadOnly Property SplitRectangle() As Rectangle
      Get
         With Me.ClientSize
            ' idx goes negative when the control is narrower than SplitSize. Max then puts the
            ' split at x 0 and Min caps its width at the client width. For example, at width 20
            ' the split covers all 20 pixels and the button part is 0 wide.
            Dim idx As Integer = .Width - Me.SplitSize
            Return New Rectangle(Me.ClientRectangle.X + Math.Max(idx, 0), Me.ClientRectangle.Y, Math.Min(Me.SplitSize, .Width), Me.ClientSize.Height)
         End With
      End Get
   End Property
   Private ReadOnly Property IsMouseInButton() As Boolean
      Get
         ' MousePosition is in screen coordinates, so it is converted to client coordinates before
         ' the hit test.
         Return Me.ButtonRectangle.Contains(Me.PointToClient(Control.MousePosition()))
      End Get
   End Property
   Private ReadOnly Property IsMouseInSplit() As Boolean
      Get
         Return Me.SplitRectangle.Contains(Me.PointToClient(Control.MousePosition()))
      End Get
   End Property
#End Region
   Private Property CurrentSplitState() As SplitState
      Get
         Return Me.mSplitState
      End Get
      Set(ByVal value As SplitState)
         ' Repaints only on a real change. Update right after Invalidate paints at once instead of
         ' waiting for the next paint message.
         If Me.mSplitState <> value Then
            Me.mSplitState = value
            Me.Invalidate()
            Me.Update()
         End If
      End Set
   End Property
   '''<summary>Occurs when the split part of the SplitButton is clicked.</summary>
   <Category("Action"), Description("Occurs when the split part of the SplitButton is clicked."), Browsable(True)> _
   Public Event SplitClicked As System.EventHandler
   '''<summary>Occurs when the split part of the SplitButton is double-clicked.</summary>
   <Category("Action"), Description("Occurs when the split part of the SplitButton is double-clicked."), Browsable(True)> _
   Public Event SplitDoubleClicked As System.EventHandler
#Region "CTOR"
   Public Sub New()
      ' User painting into a double buffer, with a full redraw on resize, keeps the two parts
      ' drawn without flicker.
      Me.SetStyle(ControlStyles.AllPaintingInWmPaint, True)
      Me.SetStyle(ControlStyles.UserPaint, True)
      Me.DoubleBuffered = True
      Me.ResizeRedraw = True
   End Sub
#End Region
#Region "Mouse & Key Handling"
   Private Sub ContextMenuStrip_VisibleChanged(ByVal sender As Object, ByVal e As EventArgs)
      Me.UpdateSplitState()
   End Sub
   ''' <summary>
   ''' Checks in priority order: disabled, then an open menu, then the main part or a held Space
   ''' key, then the split part, then normal. Because the menu check comes first, the split stays
   ''' pressed while the menu is open, even when the mouse leaves.
   ''' </summary>
   Private Sub UpdateSplitState()
      If Me.Enabled Then
         If Me.mContextMenuStrip IsNot Nothing AndAlso Me.mContextMenuStrip.Visible Then
            Me.CurrentSplitState = SplitState.SplitPressed
         ElseIf Me.IsMouseInButton OrElse Me.mKeyPressed Then
            ' Reads the live mouse-button state, so holding the left button over the main part
            ' shows it pressed.
            Me.CurrentSplitState = If(Control.MouseButtons = MouseButtons.Left OrElse Me.mKeyPressed, SplitState.ButtonPressed, SplitState.ButtonHot)
         ElseIf Me.IsMouseInSplit Then
            Me.CurrentSplitState = If(Control.MouseButtons = MouseButtons.Left, SplitState.SplitPressed, SplitState.SplitHot)
         Else
            Me.CurrentSplitState = SplitState.Normal
         End If
      Else
         Me.CurrentSplitState = SplitState.Disabled
      End If
   End Sub
   Private Sub ShowContextMenu()
      ' A menu with no items is not shown. Point (0, Height) puts it under the control's
      ' bottom-left corner.
      If Me.ContextMenuStrip IsNot Nothing AndAlso Me.ContextMenuStrip.Items.Count > 0 Then
         Me.ContextMenuStrip.Show(Me, New Point(0, Me.Height))
      End If
   End Sub
   Protected Overrides Sub OnMouseMove(ByVal mea As MouseEventArgs)
      If Me.Enabled Then Me.UpdateSplitState()
      MyBase.OnMouseMove(mea)
   End Sub
   Protected Overrides Sub OnMouseLeave(ByVal ea As EventArgs)
      If Me.Enabled Then Me.UpdateSplitState()
      MyBase.OnMouseLeave(ea)
   End Sub
   ''' <summary>
   ''' Overriding Refresh means every property setter and focus change recomputes the state before
   ''' repainting.
   ''' </summary>
   Public Overrides Sub Refresh()
      Me.UpdateSplitState()
      MyBase.Refresh()
   End Sub
   Protected Overrides Sub OnMouseDown(ByVal mea As MouseEventArgs)
      If Me.Enabled Then
         ' The menu opens on mouse down, not on the click. A right click opens it from either
         ' part.
         If Me.AlwaysDropDown OrElse Me.IsMouseInSplit OrElse mea.Button = Windows.Forms.MouseButtons.Right Then
            Me.ShowContextMenu()
         End If
         ' Runs after the menu opens, so the state becomes SplitPressed. The menu's VisibleChanged
         ' handler also triggers this.
         Me.UpdateSplitState()
      End If
      MyBase.OnMouseDown(mea)
   End Sub
   Protected Overrides Sub OnMouseUp(ByVal mea As MouseEventArgs)
      If Me.Enabled Then Me.UpdateSplitState()
      MyBase.OnMouseUp(mea)
   End Sub
   Protected Overrides Sub OnKeyDown(ByVal kea As KeyEventArgs)
      Select Case kea.KeyCode
         Case Keys.Space
            ' Returning skips the base handler, so Space is not passed on. The pressed look
            ' appears only when the control has focus.
            If Me.Focused Then Me.mKeyPressed = True

            Me.UpdateSplitState()
            Return
      End Select
      MyBase.OnKeyDown(kea)
   End Sub
   Protected Overrides Sub OnKeyUp(ByVal kea As KeyEventArgs)
      ' Toggles the menu on Ctrl+Space when a menu is set, or when Ctrl is released while Space is
      ' still held. Clearing mKeyPressed first keeps that press from also producing a click.
      If (Me.mContextMenuStrip IsNot Nothing AndAlso kea.Modifiers = Keys.Control AndAlso (kea.KeyCode = Keys.Space OrElse Me.mKeyPressed)) OrElse (kea.KeyCode = Keys.ControlKey AndAlso Me.mKeyPressed) Then
         Me.mKeyPressed = False

         If Me.ContextMenuStrip IsNot Nothing AndAlso Me.ContextMenuStrip.Visible Then
            Me.ContextMenuStrip.Hide()
         Else
            Me.ShowContextMenu()
         End If
      ElseIf Me.mKeyPressed AndAlso kea.KeyCode = Keys.Space Then
         Me.mKeyPressed = False
         Me.OnClick(System.EventArgs.Empty)
      End If
      Me.UpdateSplitState()
      MyBase.OnKeyUp(kea)
   End Sub
   ''' <summary>
   ''' Enter is consumed even when focus cues are hidden, but it raises a click only while they
   ''' show.
   ''' </summary>
   Protected Overrides Function ProcessCmdKey(ByRef message As Message, ByVal keyData As Keys) As Boolean
      Select Case keyData
         Case Keys.Enter
            If Me.ShowFocusCues Then
               Me.OnClick(System.EventArgs.Empty)
            End If
            Return True
      End Select
      Return MyBase.ProcessCmdKey(message, keyData)
   End Function
   Protected Overrides Function ProcessMnemonic(ByVal charCode As Char) As Boolean
      ' Fires a click when the character matches the access key marked in Text and the control can
      ' take focus.
      If Control.IsMnemonic(charCode, Me.Text) AndAlso Me.CanSelect Then
         Me.OnClick(System.EventArgs.Empty)
         Return True
      End If
      Return MyBase.ProcessMnemonic(charCode)
   End Function
   Protected Overrides Sub OnClick(ByVal ea As System.EventArgs)
      ' Keyboard and mnemonic clicks also pass through here, so they too raise SplitClicked when
      ' the mouse rests over the split part. With AlwaysDropDown set, Click never fires and the
      ' form's DialogResult is left alone.
      If Me.IsMouseInSplit OrElse Me.AlwaysDropDown Then
         RaiseEvent SplitClicked(Me, ea)
      ElseIf Me.mContextMenuStrip Is Nothing OrElse Not Me.mContextMenuStrip.Visible Then
         Dim frm As Form = Me.FindForm()
         If frm IsNot Nothing Then
            ' Set before the base OnClick, so Click handlers already see the form's result. A
            ' modal form closes once it holds a result other than None.
            frm.DialogResult = Me.mDialogResult
         End If
         MyBase.OnClick(ea)
      End If
   End Sub
   Protected Overrides Sub OnDoubleClick(ByVal ea As EventArgs)
      ' With double clicks disabled, neither DoubleClick nor SplitDoubleClicked is raised.
      If Me.DoubleClickEnabled Then
         MyBase.OnDoubleClick(ea)
      Else
         Return
      End If
      ' A split double click raises the base DoubleClick first and then SplitDoubleClicked.
      If Me.IsMouseInSplit OrElse Me.AlwaysDropDown Then
         RaiseEvent SplitDoubleClicked(Me, ea)
      End If
   End Sub
#End Region
   Protected Overrides Sub OnEnabledChanged(ByVal ea As EventArgs)
      Me.UpdateSplitState()
      MyBase.OnEnabledChanged(ea)
   End Sub
   ''' <summary>
   ''' Repaints so the state and focus look follow focus changes.
   ''' </summary>
   Protected Overrides Sub OnGotFocus(ByVal ea As EventArgs)
      MyBase.OnGotFocus(ea)
      Me.Refresh()
   End Sub
   Protected Overrides Sub OnLostFocus(ByVal ea As EventArgs)
      MyBase.OnLostFocus(ea)
      Me.Refresh()
   End Sub
End Class
