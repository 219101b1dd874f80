' Stand-in for DevExpress, written for this project: editor settings (border styles, editor
' buttons, text edit styles) carried as the designers set them.

Imports DevExpress.Utils

Namespace DevExpress.XtraEditors.Controls

    Public Enum BorderStyles
        [Default]
        NoBorder
        Simple
        Flat
        HotFlat
        UltraFlat
        Style3D
    End Enum

    Public Enum ButtonPredefines
        Glyph
        Combo
        Ellipsis
        Close
    End Enum

    Public Enum TextEditStyles
        Standard
        DisableTextEditor
        HideTextEditor
    End Enum

    Public Class EditorButton
        Public Sub New()
        End Sub

        Public Sub New(kind As ButtonPredefines)
            Me.Kind = kind
        End Sub

        Public Property Kind As ButtonPredefines
    End Class

    Public Class EditorButtonCollection
        Inherits RangeCollection(Of EditorButton)
    End Class

End Namespace
