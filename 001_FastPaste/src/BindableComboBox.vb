Imports System.Windows.Forms
''' <summary>
''' Lists any IEnumerable; the base Items holds only what is shown and is rebuilt when the source is
''' set and on every drop-down.
''' </summary>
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
    <System.ComponentModel.DefaultValue(GetType(Object), Nothing)> _
    Public Shadows Property SelectedItem As Object
        Get
            ' Maps the index back by walking the source, so source order must match the shown
            ' order.
            Dim idx = SelectedIndex
            If idx >= 0 Then
                For Each o In ItemsSource
                    If idx = 0 Then Return o
                    idx -= 1
                Next
            End If
            Return Nothing
        End Get
        Set(value As Object)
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
            ' Also thrown when no source is set.
            Throw New ArgumentException("Object must be the selecteditem of the list")
        End Set
    End Property
    <System.ComponentModel.DefaultValue(GetType(DisplayFormatDelegate), Nothing)> _
    Public Property DisplayFormat As DisplayFormatDelegate = Nothing

    Private Sub ToolStripComboBoxList_Opening(sender As Object, e As EventArgs) Handles Me.DropDown
        UpdateData()
    End Sub

    Private Sub UpdateData()
        ' Read before Clear, because SelectedItem depends on SelectedIndex.
        Dim so = SelectedItem
        MyBase.Items.Clear()
        If ItemsSource IsNot Nothing Then
            Dim cnt = 0
            For Each o In ItemsSource
                If Me.DisplayFormat IsNot Nothing Then
                    MyBase.Items.Add(DisplayFormat.Invoke(o))
                Else
                    MyBase.Items.Add(o)
                End If
                ' Reselects by reference, so an equal but distinct instance is not restored.
                If o Is so Then Me.SelectedIndex = cnt
                cnt += 1
            Next
        End If

    End Sub
End Class
