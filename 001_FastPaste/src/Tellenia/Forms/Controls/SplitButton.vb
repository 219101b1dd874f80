Imports System.ComponentModel

Namespace Tellenia.Forms.Controls
''' <summary>
''' Represents a windows button control, which has an additional dropdown
''' arrow. Clicking the arrow raises an event just like a normal button's click
''' event, but it can also have a ContextMenuStrip assigned to it and it will
''' automatically handle displaying the ContextMenuStrip when clicked.
''' </summary>

Public NotInheritable Class SplitButton
    Inherits UserControl

    #Region "Fields "
    Private Const DoubleClickEnabledDefault As Boolean = False
    Private Const AlwaysDropDownDefault As Boolean = False
    Private Const SplitSizeDefault As Integer = 24
    Private Const SplitGlyphScalingDefault As Single = 1.5F
    #End Region 'Fields

    #Region "private Fields "
    ''' <summary>
    ''' Occurs when the split part of the SplitButton is clicked.
    ''' </summary>
    <Category("Action"), Browsable(True), Description("Occurs when the split part of the SplitButton is clicked.")> _
    Public Event SplitButtonClick As EventHandler

    ''' <summary>
    ''' Occurs when the split part of the SplitButton is double-clicked.
    ''' </summary>
    <Category("Action"), Description("Occurs when the split part of the SplitButton is double-clicked."), Browsable(True)> _
    Public Event SplitButtonDoubleClick As EventHandler

    ''' <summary>
    ''' Collection of possible states regarding the parts of the SplitButton.
    ''' </summary>
    Public Enum SplitState
        ''' <summary>
        ''' The numeric values double as image indices in OnPaint, so a SplitImageList must hold six
        ''' images in this order.
        ''' </summary>
        Normal = 0
        ButtonHot = 1
        ButtonPressed = 2
        SplitHot = 3
        SplitPressed = 4
        Disabled = 5
    End Enum

    ''' <summary>
    ''' These initial values match the DefaultValue attributes on the properties, so the designer
    ''' writes a property to code only after it has been changed.
    ''' </summary>
    Private _doubleClickEnabled As Boolean = DoubleClickEnabledDefault
    Private _alwaysDropDown As Boolean = AlwaysDropDownDefault
    Private _splitSize As Integer = SplitSizeDefault
    Private _splitGlyphScaling As Single = SplitGlyphScalingDefault
    Private _splitImageList As ImageList
    Private _contextMenu As ContextMenuStrip
    Private _dialogResult As DialogResult
    Private _spaceDown As Boolean = False
    ''' <summary>
    ''' One delegate instance is kept so that RemoveHandler detaches exactly the handler that
    ''' AddHandler attached.
    ''' </summary>
    Private _contextMenuVisibleChangedHandler As New EventHandler(AddressOf ContextMenuVisibleChanged)

    Private _splitState As SplitState = SplitState.Normal
    #End Region

    #Region "extern "
    ''' <summary>
    ''' Used in OnPaint to draw the default-button look only while this control's form is the
    ''' foreground window.
    ''' </summary>
    <System.Runtime.InteropServices.DllImport("user32.dll", EntryPoint:="GetForegroundWindow")> _
    Private Shared Function GetForegroundWindow() As IntPtr
    End Function
    #End Region

    #Region "new Methods "
    Public Sub New()
        ' Enable user paint and enable AllPaintingInWmPaint, so
        ' we don't have to draw the background by ourselves.
        SetStyle(ControlStyles.AllPaintingInWmPaint, True)
        SetStyle(ControlStyles.UserPaint, True)
        DoubleBuffered = True
        ' The split position depends on the width, so every resize must repaint the whole control.
        ResizeRedraw = True
    End Sub
    #End Region

    #Region "DoubleClickEnabled Property"
    ''' <summary>
    ''' Indicates whether the double click event is raised on the SplitButton
    ''' </summary>
    <DefaultValue(DoubleClickEnabledDefault), Category("Behavior"), Description("Indicates whether the double click event is raised on the SplitButton")> _
    Public Overloads Property DoubleClickEnabled() As Boolean
        Get
            Return _doubleClickEnabled
        End Get
        Set(value As Boolean)
            _doubleClickEnabled = Value
        End Set
    End Property
    #End Region

    #Region "AlwaysDropDown Property"
    ''' <summary>
    ''' Indicates whether the SplitButton always shows the drop down menu
    ''' even if the button part of the SplitButton is clicked.
    ''' </summary>
    <Category("Split Button"), DefaultValue(AlwaysDropDownDefault), Description("Indicates whether the SplitButton always shows the drop down menu even if the button part of the SplitButton is clicked.")> _
    Public Overloads Property AlwaysDropDown() As Boolean
        Get
            Return _alwaysDropDown
        End Get
        Set(value As Boolean)
            _alwaysDropDown = Value
        End Set
    End Property
    #End Region

    #Region "SplitSize Property"
    ''' <summary>
    ''' Split part width in pixels.
    ''' </summary>
    <Description("Split part width in pixels."), DefaultValue(SplitSizeDefault)> _
    Public Property SplitSize() As Integer
        Get
            Return _splitSize
        End Get
        Set(value As Integer)
            _splitSize = Value
            Refresh()
        End Set
    End Property
    #End Region

    #Region "SplitGlyphScaling Property"
    ''' <summary>
    ''' Split are glyph scaling factor.
    ''' </summary>
    <Description("Split are glyph scaling factor."), DefaultValue(SplitGlyphScalingDefault)> _
    Public Property SplitGlyphScaling() As Single
        Get
            Return _splitGlyphScaling
        End Get
        Set(value As Single)
            _splitGlyphScaling = Value
            Refresh()
        End Set
    End Property
    #End Region

    #Region "SplitImageListProperty "
    ''' <summary>
    ''' ImageList for the split button part.
    ''' </summary>
    <Description("ImageList for the split button part."), Browsable(True)> _
    Public Property SplitImageList() As ImageList
        Get
            Return _splitImageList
        End Get
        Set(value As ImageList)
            _splitImageList = Value
            Refresh()
        End Set
    End Property
    #End Region

    #Region "ContextMenu Property"
    ''' <summary>
    ''' ContextMenuStrip associated with this control.
    ''' </summary>
    <Browsable(True), Description("ContextMenuStrip associated with this control.")> _
    Public Overrides Property ContextMenuStrip() As ContextMenuStrip
        Get
            Return _contextMenu
        End Get
        Set(value As ContextMenuStrip)
            ' Detach from the previous menu first, or its VisibleChanged would keep repainting
            ' this button and keep it referenced.
            If _contextMenu IsNot Nothing Then
                RemoveHandler _contextMenu.VisibleChanged, _contextMenuVisibleChangedHandler
            End If
            _contextMenu = value
            If _contextMenu IsNot Nothing Then
                AddHandler _contextMenu.VisibleChanged, _contextMenuVisibleChangedHandler
            End If
        End Set
    End Property
    #End Region

    #Region "DefaultSize Property"
    ''' <summary>
    ''' Default size of the SplitButton.
    ''' </summary>

    Protected Overrides ReadOnly Property DefaultSize() As Size
        Get
            Return New Size(74, 23)
        End Get
    End Property
    #End Region

#Region "Text Property"
    <Browsable(True)> _
   <DesignerSerializationVisibility(DesignerSerializationVisibility.Visible) _
   > _
    Public Overrides Property Text() As String
        Get
            Return MyBase.Text
        End Get
        Set(value As String)
            MyBase.Text = Value
            Refresh()
        End Set
    End Property
#End Region

#Region "DialogResult Property"
    ''' <summary>
    ''' The dialog-box result produced in a modal form by clicking the button.
    ''' </summary>

    <Category("Behavior"), DefaultValue(DialogResult.None), Description("The dialog-box result produced in a modal form by clicking the button.")> _
    Public Property DialogResult() As DialogResult
        Get
            Return _dialogResult
        End Get
        Set(value As DialogResult)
            ' Values outside the enum, such as CType(99, DialogResult), are rejected here rather
            ' than later assigned to the form.
            If Not [Enum].IsDefined(GetType(DialogResult), value) Then
                Throw New InvalidEnumArgumentException("value", CInt(value), GetType(DialogResult))
            End If

            _dialogResult = Value
        End Set
    End Property
#End Region

#Region "ButtonRectangle Property"
    ''' <summary>
    ''' Rectangle area of the button part of the SplitButton.
    ''' </summary>

    Private ReadOnly Property ButtonRectangle() As Rectangle
        Get
            Dim dropDownRect As Rectangle = SplitRectangle

            ' The button part is whatever is left of the split part. With width 74 and SplitSize
            ' 24 the button spans 0 to 49.
            Return New Rectangle(Me.ClientRectangle.X, Me.ClientRectangle.Y, Me.ClientSize.Width - dropDownRect.Width, Me.ClientSize.Height)
        End Get
    End Property
#End Region

#Region "SplitRectangle Property"
    ''' <summary>
    ''' Rectangle area of the split part of the SplitButton.
    ''' </summary>

    Private ReadOnly Property SplitRectangle() As Rectangle
        Get
            ' With width 74 and SplitSize 24 the offset is 50, giving a split part at X 50, 24
            ' pixels wide.
            Dim splitOffset As Integer = Me.ClientSize.Width - SplitSize

            ' When the control is narrower than SplitSize the offset is negative, and the split
            ' part covers the whole width.
            Return New Rectangle((Me.ClientRectangle.X + Math.Max(splitOffset, 0)), Me.ClientRectangle.Y, Math.Min(SplitSize, Me.ClientSize.Width), Me.ClientSize.Height)
        End Get
    End Property
#End Region

#Region "IsMouseInButton Property"
    ''' <summary>
    ''' Indicates whether the mouse cursor is in the button part of the SplitButton.
    ''' </summary>

    Private ReadOnly Property IsMouseInButton() As Boolean
        Get
            Return ButtonRectangle.Contains(PointToClient(Control.MousePosition))
        End Get
    End Property
#End Region

#Region "IsMouseInSplit Property"
    ''' <summary>
    ''' Indicates whether the mouse cursor is in the split part of the SplitButton.
    ''' </summary>

    Private ReadOnly Property IsMouseInSplit() As Boolean
        Get
            Return SplitRectangle.Contains(PointToClient(Control.MousePosition))
        End Get
    End Property
#End Region

#Region "CurrentSplitState"
    ''' <summary>
    ''' The current drawing state of the SplitButton.
    ''' </summary>

    Private Property CurrentSplitState() As SplitButton.SplitState
        Get
            Return _splitState
        End Get
        Set(value As SplitButton.SplitState)
            ' Repaint only on a real change. Update paints at once, so the pressed look shows
            ' before a menu or modal loop blocks painting.
            If _splitState <> Value Then
                _splitState = Value
                Me.Invalidate()
                Me.Update()
            End If
        End Set
    End Property
#End Region

#Region "UpdateDrawing Method"
    ''' <summary>
    ''' Update the drawing of the SplitButton including the mouse
    ''' cursor position.
    ''' </summary>

    Private Sub UpdateDrawing()
        ' Order sets priority: disabled, then an open menu (split stays pressed wherever the mouse
        ' is), then the button part, then the split part.
        If Not Enabled Then
            CurrentSplitState = SplitState.Disabled
        ElseIf _contextMenu IsNot Nothing AndAlso _contextMenu.Visible Then
            CurrentSplitState = SplitState.SplitPressed
        ElseIf IsMouseInButton OrElse _spaceDown Then
            ' A held Space key (_spaceDown) draws the button pressed even without the mouse.
            CurrentSplitState = If(MouseButtons = MouseButtons.Left OrElse _spaceDown, SplitState.ButtonPressed, SplitState.ButtonHot)
        ElseIf IsMouseInSplit Then
            CurrentSplitState = If(MouseButtons = MouseButtons.Left, SplitState.SplitPressed, SplitState.SplitHot)
        Else
            CurrentSplitState = SplitState.Normal
        End If
    End Sub
#End Region

#Region "ShowContextMenuStrip Method"
    ''' <summary>
    ''' Show the assigned ContextMenuStrip if any.
    ''' </summary>

    Private Sub ShowContextMenuStrip()
        ' A menu with no items is not shown, so the split part gives no visible response.
        If ContextMenuStrip IsNot Nothing AndAlso ContextMenuStrip.Items.Count > 0 Then
            ' The menu opens at the control's lower left corner.
            ContextMenuStrip.Show(Me, New Point(0, Me.Height))

        End If
    End Sub
#End Region

#Region "OnMouseMove Method"
    ''' <summary>
    ''' Display appropriate button in hot state.
    ''' </summary>

    Protected Overrides Sub OnMouseMove(mea As MouseEventArgs)
        If Enabled Then
            UpdateDrawing()
        End If

        MyBase.OnMouseMove(mea)
    End Sub
#End Region

#Region "OnMouseLeave Method"
    ''' <summary>
    ''' Reset appropriate split button part to display the state of the mouse cursor.
    ''' </summary>

    Protected Overrides Sub OnMouseLeave(ea As EventArgs)
        If Enabled Then
            UpdateDrawing()
        End If

        MyBase.OnMouseLeave(ea)
    End Sub
#End Region

#Region "Refresh Method"
    ''' <summary>
    ''' Update the current state of the SplitButton and redraw the control.
    ''' </summary>

    Public Overrides Sub Refresh()
        UpdateDrawing()

        MyBase.Refresh()
    End Sub
#End Region

#Region "OnMouseDown Method"
    ''' <summary>
    ''' Show the ContextMenuStrip if the drop down part of the SplitButton was clicked .
    ''' </summary>

    Protected Overrides Sub OnMouseDown(mea As MouseEventArgs)
        If Enabled Then
            If AlwaysDropDown Then
                ' Always show the drop down.
                ShowContextMenuStrip()
            ElseIf IsMouseInSplit OrElse (mea.Button = Windows.Forms.MouseButtons.Right) Then
                ' Show the drop down since the split part was clicked.
                ShowContextMenuStrip()
            End If

            UpdateDrawing()
        End If
        MyBase.OnMouseDown(mea)
    End Sub
#End Region

#Region "OnMouseUp Method"
    ''' <summary>
    ''' Cause the SplitButton to pop up, thus removing the focus state.
    ''' </summary>

    Protected Overrides Sub OnMouseUp(mea As MouseEventArgs)
        If Enabled Then
            UpdateDrawing()
        End If
        MyBase.OnMouseUp(mea)
    End Sub
#End Region

#Region "OnKeyDown Method"
    ''' <summary>
    ''' Handle the keyboard Alt down replacement
    ''' </summary>

    Protected Overrides Sub OnKeyDown(kea As KeyEventArgs)
        Select Case kea.KeyCode
            ' Space is not passed to the base handler. It only marks the press, and the click is
            ' raised on key up. The press counts only while focused.
            Case Keys.Space
                If Focused Then
                    _spaceDown = True
                End If
                UpdateDrawing()
            Case Else
                MyBase.OnKeyDown(kea)
        End Select
    End Sub
#End Region

#Region "OnKeyUp Method"
    ''' <summary>
    ''' Handle the keyboard Alt up replacement and simulates Alt + Down
    ''' to show the ContextMenuStrip or fires a click event depending on
    ''' the key pressed.
    ''' </summary>

    Protected Overrides Sub OnKeyUp(kea As KeyEventArgs)
        ' Alt with Space, or releasing Ctrl while Space is held, toggles the menu instead of
        ' clicking. _spaceDown is cleared so the later Space release does not also click. Both need
        ' a menu.
        If _contextMenu IsNot Nothing AndAlso ((kea.Modifiers = Keys.Alt AndAlso (kea.KeyCode = Keys.Space OrElse _spaceDown)) OrElse (kea.KeyCode = Keys.ControlKey AndAlso _spaceDown)) Then
            _spaceDown = False
            If Not ContextMenuStrip.Visible Then
                ShowContextMenuStrip()
            Else
                ContextMenuStrip.Hide()
            End If
        ElseIf _spaceDown AndAlso kea.KeyCode = Keys.Space Then
            _spaceDown = False
            ' A Space release clicks only if the matching press started while focused.
            OnClick(EventArgs.Empty)
        End If
        UpdateDrawing()
        MyBase.OnKeyUp(kea)
    End Sub

#End Region

#Region "ProcessCmdKey Method"
    ''' <summary>
    ''' Click the button when Enter is pressed and focus cues are shown.
    ''' </summary>

    Protected Overrides Function ProcessCmdKey(ByRef message As Message, keyData As Keys) As Boolean
        Select Case keyData
            Case Keys.Enter
                ' Enter clicks only while focus cues are shown. Otherwise it goes to the base
                ' processing, for example the form's AcceptButton.
                If Me.ShowFocusCues Then
                    OnClick(EventArgs.Empty)
                    Return True
                End If
        End Select
        Return MyBase.ProcessCmdKey(message, keyData)
    End Function
#End Region

#Region "ProcessMnemonic Method"
    ''' <summary>
    ''' Click the button when its mnemonic is pressed.
    ''' </summary>

    Protected Overrides Function ProcessMnemonic(charCode As Char) As Boolean
        ' For a Text of "&Copy", Alt+C clicks the button, unless it is disabled or hidden.
        If Control.IsMnemonic(charCode, Text) AndAlso CanSelect Then
            OnClick(EventArgs.Empty)
            Return True
        End If
        Return MyBase.ProcessMnemonic(charCode)
    End Function
#End Region

#Region "OnClick Method"
    ''' <summary>
    ''' Raise SplitButtonClick if the split part was clicked or the button always
    ''' drops down; otherwise set the form's dialog result and raise Click.
    ''' </summary>

    Protected Overrides Sub OnClick(ea As EventArgs)
        ' The part is chosen by the cursor position at the time of the call. An Enter, Space or
        ' mnemonic click with the cursor over the split part therefore raises SplitButtonClick.
        If IsMouseInSplit OrElse AlwaysDropDown Then
            RaiseEvent SplitButtonClick(Me, ea)
        ElseIf _contextMenu Is Nothing OrElse Not _contextMenu.Visible Then
            Dim f As System.Windows.Forms.Form = Me.FindForm()
            If f IsNot Nothing Then
                ' As with a standard Button, a value other than None closes a modal form.
                f.DialogResult = DialogResult
            End If

            MyBase.OnClick(ea)
        End If
    End Sub
#End Region

#Region "OnDoubleClick Method"
    ''' <summary>
    ''' Handle the DoubleClick event and raise our own SplitButtonDoubleClick
    ''' for the split part.
    ''' </summary>

    Protected Overrides Sub OnDoubleClick(ea As EventArgs)
        ' DoubleClick is raised for either part. SplitButtonDoubleClick is raised in addition for
        ' the split part.
        If DoubleClickEnabled Then
            MyBase.OnDoubleClick(ea)
            If IsMouseInSplit OrElse AlwaysDropDown Then
                RaiseEvent SplitButtonDoubleClick(Me, ea)
            End If
        End If
    End Sub
#End Region

#Region "OnEnabledChanged Method"
    ''' <summary>
    ''' Update the control appearance when it is enabled or disabled.
    ''' </summary>

    Protected Overrides Sub OnEnabledChanged(ea As EventArgs)
        ' The disabled state is set before handlers of EnabledChanged run.
        UpdateDrawing()
        MyBase.OnEnabledChanged(ea)
    End Sub
#End Region

#Region "OnGotFocus Method"
    ''' <summary>
    ''' Handle focus enter event and update the control appearance.
    ''' </summary>

    Protected Overrides Sub OnGotFocus(ea As EventArgs)
        MyBase.OnGotFocus(ea)
        ' Repaints the focus and default-button look at once.
        Me.Refresh()
    End Sub
#End Region

#Region "OnLostFocus Method"
    ''' <summary>
    ''' OnLostFocus
    ''' </summary>

    Protected Overrides Sub OnLostFocus(ea As EventArgs)
        MyBase.OnLostFocus(ea)
        Me.Refresh()
    End Sub
#End Region

#Region "OnPaint Method"
    ''' <summary>
    ''' Paint the SplitButton control.
    ''' </summary>

    Protected Overrides Sub OnPaint(pea As PaintEventArgs)
        Dim buttonRect As Rectangle = ButtonRectangle
        Dim splitRect As Rectangle = SplitRectangle
        Dim foreBrush As Brush = New SolidBrush(ForeColor)
        ' Visual styles are used only when the application has them enabled.
        ButtonRenderer.RenderMatchingApplicationState = True

        Dim pbState As VisualStyles.PushButtonState = VisualStyles.PushButtonState.[Default]
        Select Case _splitState
            Case SplitState.Normal
                pbState = VisualStyles.PushButtonState.Normal
            Case SplitState.ButtonHot
                pbState = VisualStyles.PushButtonState.Hot
            Case SplitState.ButtonPressed
                pbState = VisualStyles.PushButtonState.Pressed
            Case SplitState.SplitHot
                pbState = VisualStyles.PushButtonState.Hot
            Case SplitState.SplitPressed
                pbState = VisualStyles.PushButtonState.Pressed
            Case SplitState.Disabled
                pbState = VisualStyles.PushButtonState.Disabled
        End Select

        ' Render the normal push button.
        ButtonRenderer.RenderMatchingApplicationState = True
        ' The face is drawn without text. The text is drawn below, clipped to the button part, so
        ' it never runs under the arrow.
        ButtonRenderer.DrawButton(pea.Graphics, Me.ClientRectangle, String.Empty, Font, (Focused AndAlso GetForegroundWindow() = ParentForm.Handle), pbState)

        If buttonRect.Width > 0 AndAlso buttonRect.Height > 0 AndAlso Not String.IsNullOrEmpty(Text) Then
            ' Draw the button text.
            pea.Graphics.SetClip(buttonRect)

            Dim stringFormat As New StringFormat()
            Dim stringSize As SizeF = pea.Graphics.MeasureString(Text, Font, buttonRect.Width, stringFormat)
            stringFormat.HotkeyPrefix = If(ShowKeyboardCues, Drawing.Text.HotkeyPrefix.[Show], Drawing.Text.HotkeyPrefix.Hide)
            stringFormat.Alignment = StringAlignment.Center
            stringFormat.LineAlignment = StringAlignment.Center

            Dim layoutRect As Rectangle = ButtonRectangle
            layoutRect.Y -= 1
            pea.Graphics.DrawString(Text, Font, foreBrush, layoutRect, stringFormat)
            stringFormat.Dispose()
            pea.Graphics.ResetClip()
        End If

        ' Draw the vertical divider line.
        If splitRect.Width > 0 AndAlso splitRect.Height > 0 Then

            ' With AlwaysDropDown the whole control opens the menu, so no divider is drawn.
            If Not AlwaysDropDown Then


                ' The divider is solid while the split part is hot or pressed, and drawn at half
                ' alpha (128 of 255) otherwise.
                Dim isPressedOrHot As Boolean = (_splitState = SplitState.SplitHot OrElse _splitState = SplitState.SplitPressed)

                Dim shadowPen As Pen = If(isPressedOrHot, SystemPens.ButtonShadow, New Pen(Color.FromArgb(128, SystemColors.ButtonShadow)))
                Dim facePen As Pen = If(isPressedOrHot, SystemPens.ButtonFace, New Pen(Color.FromArgb(128, SystemColors.ButtonFace)))

                pea.Graphics.DrawLine(shadowPen, New Point(splitRect.Left, splitRect.Top + 2), New Point(splitRect.Left, splitRect.Bottom - 4))
                pea.Graphics.DrawLine(facePen, New Point(splitRect.Left + 1, splitRect.Top + 2), New Point(splitRect.Left + 1, splitRect.Bottom - 4))

                ' The SystemPens instances are shared and must not be disposed. Only the pens
                ' created above are disposed.
                If Not isPressedOrHot Then
                    shadowPen.Dispose()
                    facePen.Dispose()
                End If
            End If

        End If

        ' Draw the arrows.
        If splitRect.Width > 0 AndAlso splitRect.Height > 0 Then
            pea.Graphics.SetClip(splitRect)
            If SplitImageList IsNot Nothing Then
                ' The image is centred; >> 1 halves the spare space. A 16 pixel image in a 24
                ' pixel part is drawn 4 pixels in. The index is the current state.
                SplitImageList.Draw(pea.Graphics, (splitRect.X + ((splitRect.Width - SplitImageList.ImageSize.Width) >> 1)), (splitRect.Y + ((splitRect.Height - SplitImageList.ImageSize.Height) >> 1)), CInt(CurrentSplitState))
            Else
                ' The triangle is centred one pixel left of the middle.
                Dim middleX As Single = splitRect.X + (splitRect.Width / 2) - 1
                Dim middleY As Single = splitRect.Y + (splitRect.Height / 2)

                pea.Graphics.CompositingQuality = Drawing2D.CompositingQuality.[Default]
                ' Antialiasing is off so the small triangle keeps sharp edges.
                pea.Graphics.SmoothingMode = Drawing2D.SmoothingMode.None

                ' The triangle is 6 × scaling wide and 3 × scaling tall. At 1.5 it is 9 by 4.5
                ' pixels.
                pea.Graphics.FillPolygon(foreBrush, New PointF() {New PointF(middleX - 3 * SplitGlyphScaling, middleY - 1.5F * SplitGlyphScaling), New PointF(middleX + 3 * SplitGlyphScaling, middleY - 1.5F * SplitGlyphScaling), New PointF(middleX, middleY + 1.5F * SplitGlyphScaling)})
            End If
            pea.Graphics.ResetClip()
        End If

        foreBrush.Dispose()
    End Sub
#End Region

#Region "ContextMenuVisibleChanged Method"
    ''' <summary>
    ''' Update the control state when the ContextMenuStrip is closed.
    ''' </summary>

    Private Sub ContextMenuVisibleChanged(sender As Object, e As EventArgs)
        ' Runs both when the menu opens and when it closes, so the split part is drawn pressed
        ' only while the menu is visible.
        UpdateDrawing()
    End Sub
#End Region 'Methods
End Class
End Namespace
