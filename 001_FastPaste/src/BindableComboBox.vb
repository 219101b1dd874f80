' Shows the items of any enumerable source in a tool strip combo box. Assigning ItemsSource
' rebuilds the displayed entries in UpdateData, and so does each drop-down opening. shownItems
' holds the source object behind each position, so SelectedItem reads and writes source objects
' even when DisplayFormat shows strings.
Imports System.Windows.Forms
Class BindableComboBox
    Inherits ToolStripComboBox
    Public Delegate Function DisplayFormatDelegate(o As Object) As String
    <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public Shadows Property Items As System.Collections.IEnumerable
        Get
            Return ItemsSource
        End Get
        Set(value As System.Collections.IEnumerable)
            ItemsSource = value
        End Set
    End Property 'Hide

    Public Property ItemsSource As System.Collections.IEnumerable
        Get
            Return m_ItemsSource
        End Get
        Set(value As System.Collections.IEnumerable)
            m_ItemsSource = value
            UpdateData()
        End Set
    End Property
    Private m_ItemsSource As System.Collections.IEnumerable = Nothing
    ''' <summary>
    ''' Entry n is the source object behind displayed entry n.
    ''' </summary>
    Private ReadOnly shownItems As New List(Of Object)
    <System.ComponentModel.DefaultValue(GetType(Object), Nothing)> _
    Public Shadows Property SelectedItem As Object
        Get
            ' Maps the index to the source item shown at that place at the last update, so a
            ' source changed or replaced since then does not move it.
            Dim idx = SelectedIndex
            If idx >= 0 AndAlso idx < shownItems.Count Then Return shownItems(idx)
            Return Nothing
        End Get
        Set(value As Object)
            ' An unmatched value raises the ArgumentException, and so does any value while
            ' ItemsSource is Nothing.
            Dim idx As Integer = 0
            If ItemsSource IsNot Nothing Then
                For Each o In ItemsSource
                    If o.Equals(value) Then
                        SelectedIndex = idx
                        Return
                    End If
                    idx += 1
                Next
            End If
            Throw New ArgumentException("Object must be the selecteditem of the list")
        End Set
    End Property
    <System.ComponentModel.DefaultValue(GetType(DisplayFormatDelegate), Nothing)> _
    Public Property DisplayFormat As DisplayFormatDelegate = Nothing

    ''' <summary>
    ''' Refreshes on every opening so that a changeable source shows its current contents.
    ''' </summary>
    Private Sub ToolStripComboBoxList_Opening(sender As Object, e As EventArgs) Handles Me.DropDown
        UpdateData()
    End Sub

    Private Sub UpdateData()
        ' Captured before Clear, because Clear empties the shownItems list that SelectedItem
        ' reads.
        Dim so = SelectedItem
        MyBase.Items.Clear()
        shownItems.Clear()
        If ItemsSource IsNot Nothing Then
            Dim cnt = 0
            For Each o In ItemsSource
                If Me.DisplayFormat IsNot Nothing Then
                    MyBase.Items.Add(DisplayFormat.Invoke(o))
                Else
                    MyBase.Items.Add(o)
                End If
                shownItems.Add(o)
                ' Restores the selection by identity. With b selected in [a, b, c] and the source
                ' reordered to [b, a, c], index 0 is selected; an instance that appears twice ends
                ' on its last position.
                If o Is so Then Me.SelectedIndex = cnt
                cnt += 1
            Next
        End If

    End Sub
End Class
