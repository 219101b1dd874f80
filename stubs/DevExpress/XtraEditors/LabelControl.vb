' Stand-in for DevExpress, written for this project: a label that draws its text with its
' Appearance (font, colours, gradient background, border), can grow to fit its text, and can draw a
' line beside the text.

Imports System.Drawing.Drawing2D
Imports System.Text.RegularExpressions
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Controls

Namespace DevExpress.XtraEditors

    Public Enum LabelAutoSizeMode
        [Default]
        None
        Horizontal
        Vertical
    End Enum

    Public Enum LabelLineOrientation
        [Default]
        Horizontal
        Vertical
    End Enum

    Public Enum LineLocation
        [Default]
        Left
        Right
        Top
        Bottom
        Center
    End Enum

    Public Class LabelControl
        Inherits Control

        Private ReadOnly _appearance As New AppearanceObject()
        Private _autoSizeMode As LabelAutoSizeMode = LabelAutoSizeMode.Default
        Private _borderStyle As BorderStyles = BorderStyles.NoBorder
        Private _allowHtml As Boolean
        Private _lineVisible As Boolean
        Private _lineColor As Color = SystemColors.ControlDark
        Private _lineLocation As LineLocation = LineLocation.Default
        Private _lineOrientation As LabelLineOrientation = LabelLineOrientation.Default
        Private _lineStyle As DashStyle = DashStyle.Solid

        Public Sub New()
            SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or
                     ControlStyles.ResizeRedraw Or ControlStyles.SupportsTransparentBackColor, True)
            SetStyle(ControlStyles.Selectable, False)
            TabStop = False
            AddHandler _appearance.Changed, AddressOf OnAppearanceChanged
        End Sub

        Public ReadOnly Property Appearance As AppearanceObject
            Get
                Return _appearance
            End Get
        End Property

        ''' <summary>With Vertical the height follows the wrapped text, with Horizontal the width follows one line of it.</summary>
        Public Property AutoSizeMode As LabelAutoSizeMode
            Get
                Return _autoSizeMode
            End Get
            Set(value As LabelAutoSizeMode)
                _autoSizeMode = value
                FitToText()
            End Set
        End Property

        Public Property BorderStyle As BorderStyles
            Get
                Return _borderStyle
            End Get
            Set(value As BorderStyles)
                _borderStyle = value
                FitToText()
                Invalidate()
            End Set
        End Property

        ''' <summary>Lets the text hold simple tags; &lt;br&gt; breaks the line and other tags are left out.</summary>
        Public Property AllowHtmlString As Boolean
            Get
                Return _allowHtml
            End Get
            Set(value As Boolean)
                _allowHtml = value
                FitToText()
                Invalidate()
            End Set
        End Property

        Public Property LineVisible As Boolean
            Get
                Return _lineVisible
            End Get
            Set(value As Boolean)
                _lineVisible = value
                Invalidate()
            End Set
        End Property

        Public Property LineColor As Color
            Get
                Return _lineColor
            End Get
            Set(value As Color)
                _lineColor = value
                Invalidate()
            End Set
        End Property

        Public Property LineLocation As LineLocation
            Get
                Return _lineLocation
            End Get
            Set(value As LineLocation)
                _lineLocation = value
                Invalidate()
            End Set
        End Property

        Public Property LineOrientation As LabelLineOrientation
            Get
                Return _lineOrientation
            End Get
            Set(value As LabelLineOrientation)
                _lineOrientation = value
                Invalidate()
            End Set
        End Property

        Public Property LineStyle As DashStyle
            Get
                Return _lineStyle
            End Get
            Set(value As DashStyle)
                _lineStyle = value
                Invalidate()
            End Set
        End Property

        Private Sub OnAppearanceChanged(sender As Object, e As EventArgs)
            If _appearance.Options.UseFont AndAlso _appearance.Font IsNot Nothing Then Font = _appearance.Font
            If _appearance.Options.UseForeColor Then ForeColor = _appearance.ForeColor
            If _appearance.Options.UseBackColor Then BackColor = _appearance.BackColor
            FitToText()
            Invalidate()
        End Sub

        Private Function DisplayText() As String
            Dim value As String = If(Text, String.Empty)
            If _allowHtml Then
                value = Regex.Replace(value, "<br\s*/?>", Environment.NewLine, RegexOptions.IgnoreCase)
                value = Regex.Replace(value, "<[^>]*>", String.Empty)
            End If
            Return value
        End Function

        Private Function BorderWidth() As Integer
            Return If(_borderStyle = BorderStyles.NoBorder, 0, 1)
        End Function

        Private Function TextArea() As Rectangle
            Dim b As Integer = BorderWidth()
            Return New Rectangle(Padding.Left + b, Padding.Top + b,
                                 Math.Max(0, Width - Padding.Horizontal - 2 * b), Math.Max(0, Height - Padding.Vertical - 2 * b))
        End Function

        Private Sub FitToText()
            If Dock = DockStyle.Fill Then Return
            Dim b As Integer = BorderWidth()
            If _autoSizeMode = LabelAutoSizeMode.Vertical AndAlso Dock <> DockStyle.Left AndAlso Dock <> DockStyle.Right Then
                Dim measured As Size = TextRenderer.MeasureText(DisplayText(), Font, New Size(TextArea().Width, Integer.MaxValue), TextFormatFlags.WordBreak)
                Height = measured.Height + Padding.Vertical + 2 * b
            ElseIf _autoSizeMode = LabelAutoSizeMode.Horizontal AndAlso Dock <> DockStyle.Top AndAlso Dock <> DockStyle.Bottom Then
                Dim measured As Size = TextRenderer.MeasureText(DisplayText(), Font)
                Width = measured.Width + Padding.Horizontal + 2 * b
            End If
        End Sub

        Protected Overrides Sub OnTextChanged(e As EventArgs)
            MyBase.OnTextChanged(e)
            FitToText()
            Invalidate()
        End Sub

        Protected Overrides Sub OnFontChanged(e As EventArgs)
            MyBase.OnFontChanged(e)
            FitToText()
        End Sub

        Protected Overrides Sub OnPaddingChanged(e As EventArgs)
            MyBase.OnPaddingChanged(e)
            FitToText()
        End Sub

        Protected Overrides Sub OnSizeChanged(e As EventArgs)
            MyBase.OnSizeChanged(e)
            If _autoSizeMode = LabelAutoSizeMode.Vertical Then FitToText()
        End Sub

        Protected Overrides Sub OnPaintBackground(e As PaintEventArgs)
            MyBase.OnPaintBackground(e)
            If _appearance.Options.UseBackColor AndAlso Not _appearance.BackColor2.IsEmpty AndAlso Width > 0 AndAlso Height > 0 Then
                Using brush As New LinearGradientBrush(ClientRectangle, _appearance.BackColor, _appearance.BackColor2, _appearance.GradientMode)
                    e.Graphics.FillRectangle(brush, ClientRectangle)
                End Using
            End If
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim area As Rectangle = TextArea()
            Dim value As String = DisplayText()
            Dim flags As TextFormatFlags = TextFormatFlags.WordBreak Or TextFormatFlags.Left Or TextFormatFlags.Top
            Dim measured As Size = TextRenderer.MeasureText(e.Graphics, value, Font, New Size(area.Width, Integer.MaxValue), flags)
            ' The text is centred vertically in the space left by the padding.
            Dim textRect As New Rectangle(area.Left, area.Top + Math.Max(0, (area.Height - measured.Height) \ 2), area.Width, Math.Min(area.Height, measured.Height))
            TextRenderer.DrawText(e.Graphics, value, Font, textRect, If(Enabled, ForeColor, SystemColors.GrayText), flags)

            If _lineVisible Then
                Using pen As New Pen(_lineColor) With {.DashStyle = _lineStyle}
                    Dim middleY As Integer = textRect.Top + textRect.Height \ 2
                    Dim textRight As Integer = Math.Min(area.Right, area.Left + measured.Width)
                    If _lineOrientation = LabelLineOrientation.Vertical Then
                        Dim x As Integer = area.Left + area.Width \ 2
                        e.Graphics.DrawLine(pen, x, area.Top, x, area.Bottom)
                    ElseIf _lineLocation = LineLocation.Left Then
                        e.Graphics.DrawLine(pen, 0, middleY, Math.Max(0, area.Left - 3), middleY)
                    ElseIf _lineLocation = LineLocation.Top Then
                        e.Graphics.DrawLine(pen, 0, 0, Width, 0)
                    ElseIf _lineLocation = LineLocation.Bottom Then
                        e.Graphics.DrawLine(pen, 0, Height - 1, Width, Height - 1)
                    ElseIf _lineLocation = LineLocation.Center Then
                        e.Graphics.DrawLine(pen, 0, middleY, Width, middleY)
                    Else
                        e.Graphics.DrawLine(pen, textRight + 3, middleY, area.Right, middleY)
                    End If
                End Using
            End If

            If _borderStyle <> BorderStyles.NoBorder Then
                Dim color As Color = If(_appearance.Options.UseBorderColor, _appearance.BorderColor, SystemColors.ControlDark)
                ControlPaint.DrawBorder(e.Graphics, ClientRectangle, color, ButtonBorderStyle.Solid)
            End If
        End Sub
    End Class

End Namespace
