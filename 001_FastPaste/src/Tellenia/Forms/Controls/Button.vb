' A button that stores its own text and image and lets Style decide which of them reach the base
' button. The Text and Image setters save the value and call updateStyle, which copies the stored
' values, or Nothing, to the base properties. Changing Style raises PropertyChanged for bindings
' and then does the same.
Imports System.Drawing
Imports System.Windows.Forms
Imports System.ComponentModel


Namespace Tellenia.Forms.Controls
    Public Class Button
        Inherits System.Windows.Forms.Button
        Implements INotifyPropertyChanged
        
        Private _text As String = Nothing

        ''' <summary>
        ''' Shadows the base Text, so code holding this control as a base Button sets the base text
        ''' directly and bypasses Style.
        ''' </summary>
        Public Overloads Property Text As String
            Get
                Return _text
            End Get
            Set(value As String)
                _text = value
                updateStyle()
            End Set
        End Property
        Private _image As Drawing.Image = Nothing
        Public Overloads Property Image As Drawing.Image
            Get
                Return _image
            End Get
            Set(value As Drawing.Image)
                _image = value
                updateStyle()
            End Set
        End Property
        Private _style As ButtonStyle = ButtonStyle.ImageAndText
        <System.ComponentModel.Bindable(True)> <System.ComponentModel.DefaultValue(ButtonStyle.ImageAndText)> _
        Public Property Style As ButtonStyle
            Get
                Return _style
            End Get
            Set(value As ButtonStyle)
                If value <> _style Then
                    _style = value
                    ' Raised only on a real change, before the base text and image follow.
                    RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs("Style"))
                    updateStyle()
                End If
            End Set
        End Property
        ''' <summary>
        ''' Image shows only the image, Text only the text, ImageAndText both.
        ''' </summary>
        Private Sub updateStyle()
            ' A Style value outside these three leaves the base text and image as they were.
            Select Case Style
                Case ButtonStyle.Image
                    MyBase.Text = Nothing
                    MyBase.Image = _image
                Case ButtonStyle.ImageAndText
                    MyBase.Text = _text
                    MyBase.Image = _image
                Case ButtonStyle.Text
                    MyBase.Text = _text
                    MyBase.Image = Nothing
            End Select
        End Sub
        Public Event PropertyChanged(sender As [Object], e As PropertyChangedEventArgs) Implements INotifyPropertyChanged.PropertyChanged

    End Class  
End Namespace
