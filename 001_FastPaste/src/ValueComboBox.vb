''' <summary>
''' A combo box read and set by integer SelectedValue. Whenever nothing is selected or no item
''' matches the id, it falls back to index 0.
''' </summary>
Friend Class ValueComboBox
   Inherits ComboBox

   Public Sub New()
      MyBase.New()
   End Sub

   Public Function GetSelectedId() As Integer
      If Me.SelectedIndex = -1 Then
         Me.ResetSelection()
      End If
      Return CType(Me.SelectedValue, Integer)
   End Function

   Public Sub SetSelectedId(ByVal id As Integer)
      Me.SelectedValue = id
      If Me.SelectedIndex = -1 Then
         Me.ResetSelection()
      End If
   End Sub

   Protected Sub ResetSelection()
      Me.SelectedIndex = 0
   End Sub

End Class
