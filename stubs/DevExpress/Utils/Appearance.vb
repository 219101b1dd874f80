' Stand-in for DevExpress, written for this project: the appearance settings (font, colours) that
' the designers give to bar items and labels, and a collection with AddRange for the designers.

Namespace DevExpress.Utils

    ''' <summary>Which of the appearance values are in force. Setting a value turns its flag on.</summary>
    Public Class AppearanceOptions
        Friend Owner As AppearanceObject
        Private _useFont, _useForeColor, _useBackColor, _useBorderColor As Boolean

        Public Property UseFont As Boolean
            Get
                Return _useFont
            End Get
            Set(value As Boolean)
                _useFont = value
                Owner.OnChanged()
            End Set
        End Property

        Public Property UseForeColor As Boolean
            Get
                Return _useForeColor
            End Get
            Set(value As Boolean)
                _useForeColor = value
                Owner.OnChanged()
            End Set
        End Property

        Public Property UseBackColor As Boolean
            Get
                Return _useBackColor
            End Get
            Set(value As Boolean)
                _useBackColor = value
                Owner.OnChanged()
            End Set
        End Property

        Public Property UseBorderColor As Boolean
            Get
                Return _useBorderColor
            End Get
            Set(value As Boolean)
                _useBorderColor = value
                Owner.OnChanged()
            End Set
        End Property
    End Class

    ''' <summary>Font and colours of an item or a label; Changed tells the owner to show them.</summary>
    Public Class AppearanceObject
        Private _font As Font
        Private _foreColor, _backColor, _backColor2, _borderColor As Color
        Private _gradientMode As Drawing2D.LinearGradientMode = Drawing2D.LinearGradientMode.Horizontal
        Private ReadOnly _options As New AppearanceOptions()

        Public Event Changed As EventHandler

        Public Sub New()
            _options.Owner = Me
        End Sub

        Public ReadOnly Property Options As AppearanceOptions
            Get
                Return _options
            End Get
        End Property

        Public Property Font As Font
            Get
                Return _font
            End Get
            Set(value As Font)
                _font = value
                _options.UseFont = value IsNot Nothing
            End Set
        End Property

        Public Property ForeColor As Color
            Get
                Return _foreColor
            End Get
            Set(value As Color)
                _foreColor = value
                _options.UseForeColor = Not value.IsEmpty
            End Set
        End Property

        Public Property BackColor As Color
            Get
                Return _backColor
            End Get
            Set(value As Color)
                _backColor = value
                _options.UseBackColor = Not value.IsEmpty
            End Set
        End Property

        ''' <summary>Second colour of a gradient background, drawn from BackColor along GradientMode.</summary>
        Public Property BackColor2 As Color
            Get
                Return _backColor2
            End Get
            Set(value As Color)
                _backColor2 = value
                OnChanged()
            End Set
        End Property

        Public Property BorderColor As Color
            Get
                Return _borderColor
            End Get
            Set(value As Color)
                _borderColor = value
                _options.UseBorderColor = Not value.IsEmpty
            End Set
        End Property

        Public Property GradientMode As Drawing2D.LinearGradientMode
            Get
                Return _gradientMode
            End Get
            Set(value As Drawing2D.LinearGradientMode)
                _gradientMode = value
                OnChanged()
            End Set
        End Property

        Friend Sub OnChanged()
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub
    End Class

    ''' <summary>A list that the designers fill with AddRange; subclasses react to each added entry.</summary>
    Public Class RangeCollection(Of T)
        Inherits Collection(Of T)

        Public Sub AddRange(items As T())
            For Each entry As T In items
                Add(entry)
            Next
        End Sub
    End Class

End Namespace
