' Adapts the toolstrip combo box so it shows an enumerable source instead of holding items
' directly. Assigning ItemsSource rebuilds the base list, and so does each opening of the
' drop-down. Each source item is added as is, or as the string DisplayFormat returns for it.
' m_ShownItems keeps the original objects in the same order as the base list, so SelectedItem can
' map the base index back to a source object. Items shadows the base collection and forwards to
' ItemsSource. During a rebuild the selection is restored by reference identity.
Namespace Tellenia.Forms.Controls
Public Class ToolStripComboBox : Inherits System.Windows.Forms.ToolStripComboBox

    Public Sub New()
        ' With no formatter, the source objects themselves are put in the base list.
        Me.DisplayFormat = Nothing
    End Sub

    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
    Public Shadows Property Items() As System.Collections.IEnumerable
        Get
            Return Me.ItemsSource
        End Get
        Set(ByVal value As System.Collections.IEnumerable)
            Me.ItemsSource = value
        End Set
    End Property


    Public Property ItemsSource() As System.Collections.IEnumerable
        Get
            Return m_ItemsSource
        End Get
        Set(ByVal value As System.Collections.IEnumerable)
            m_ItemsSource = value
            ' Changes made later inside the same collection are not shown until the next drop-down
            ' or the next assignment.
            Me.RefreshItemList()
        End Set
    End Property

    <System.ComponentModel.DefaultValue(GetType(Object), Nothing)> _
    Public Shadows Property SelectedItem() As Object
        Get
            Dim index As Integer = MyBase.SelectedIndex
            If index < 0 Then
                Return Nothing
            Else
                ' The base index is mapped to the source item shown at that place at the last
                ' refresh, so a source changed or replaced since then does not move it.
                If index < m_ShownItems.Count Then Return m_ShownItems(index)
            End If
            Return Nothing
        End Get
        Set(ByVal value As Object)
            ' The match uses Equals, and the index is counted through the current ItemsSource. If
            ' ItemsSource is Nothing or no item matches, an ArgumentException is thrown.
            Dim index As Integer = 0

            If Me.ItemsSource IsNot Nothing Then
                For Each item As Object In Me.ItemsSource
                    If item.Equals(value) Then
                        MyBase.SelectedIndex = index
                        Return
                    End If
                    index = index + 1
                Next
            End If

            Throw New ArgumentException("Couldn't find specified item in ItemsSource")
        End Set
    End Property

    Private m_ItemsSource As System.Collections.IEnumerable = Nothing
    Private ReadOnly m_ShownItems As New List(Of Object)

    Private Sub ToolStripComboBox_DropDown(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.DropDown
        Me.RefreshItemList()
    End Sub

    Private Sub RefreshItemList()
        ' The selection is read before both lists are cleared, because the getter depends on
        ' m_ShownItems and on the base index.
        Dim selItm As Object = Me.SelectedItem
        MyBase.Items.Clear()
        m_ShownItems.Clear()
        ' With no source the list stays empty and the selection is lost.
        If Me.ItemsSource Is Nothing Then Return

        Dim index As Integer = 0
        For Each item As Object In Me.ItemsSource
            If Me.DisplayFormat IsNot Nothing Then
                MyBase.Items.Add(Me.DisplayFormat.Invoke(item))
            Else
                MyBase.Items.Add(item)
            End If
            m_ShownItems.Add(item)
            ' The comparison uses Is, so an equal but distinct object is not reselected. For
            ' example, if the same object was third before the rebuild, index 2 is selected again.
            If item Is selItm Then Me.SelectedIndex = index
            index = index + 1
        Next
    End Sub

    ''' <summary>
    ''' Returns the text that the combo box shows for a source item.
    ''' </summary>
    Public Delegate Function ItemFormatter(ByVal item As Object) As String

    ''' <summary>
    ''' Gets or sets a function delegate to format items dispaly
    ''' </summary>
    <System.ComponentModel.DefaultValue(GetType(ItemFormatter), Nothing)> _
    Public Property DisplayFormat() As ItemFormatter

End Class
End Namespace
