Imports System.Windows.Forms
  Namespace Tellenia.Forms.Controls
    ''' <summary>
    ''' Represents the <see cref="T:Extensions.Controls.ComboBox"/> added functions
    ''' </summary>
    Public Class ComboBox
        Inherits System.Windows.Forms.ComboBox


        ''' <summary>
        ''' Get the selected value as Integer
        ''' </summary>
        Public Function GetSelectedValue() As Integer

            ' With nothing selected, this falls back to the first item so a value is always
            ' returned; with no items, nothing is selected and 0 is returned.
            If Me.SelectedIndex = -1 Then
                Me.SelectFirstItem()
            End If

            Return CInt(Me.SelectedValue)

        End Function

        ''' <summary>
        ''' Sets the value to the first fitting item
        ''' </summary>
        ''' <param name="iValue"></param>
        Public Sub SetSelectedValue(ByVal iValue As Integer)

            ' When no item matches this value, the index is left at -1 and the first item is
            ' chosen instead.
            Me.SelectedValue = iValue

            If Me.SelectedIndex = -1 Then

                Me.SelectFirstItem()

            End If

        End Sub

        ''' <summary>
        ''' Select the first item
        ''' </summary>
        Protected Sub SelectFirstItem()

            If Me.Items.Count > 0 Then Me.SelectedIndex = 0

        End Sub

    End Class
  End Namespace
