' Stand-in for DevExpress, written for this project: the repository items (editor settings held by
' a bar manager), carrying the properties that the designer sets.

Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Controls

Namespace DevExpress.XtraEditors.Repository

    Public Class RepositoryItem
        Inherits Component
        Implements ISupportInitialize

        Public Property Name As String
        Public Property AutoHeight As Boolean = True

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class RepositoryItemComboBox
        Inherits RepositoryItem

        Private ReadOnly _buttons As New EditorButtonCollection()

        Public ReadOnly Property Buttons As EditorButtonCollection
            Get
                Return _buttons
            End Get
        End Property

        Public Property TextEditStyle As TextEditStyles
    End Class

    Public Class RepositoryItemMRUEdit
        Inherits RepositoryItemComboBox
    End Class

    Public Class RepositoryItemRadioGroup
        Inherits RepositoryItem
    End Class

    Public Class RepositoryItemCollection
        Inherits RangeCollection(Of RepositoryItem)
    End Class

End Namespace
