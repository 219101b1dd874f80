' Holds one clipboard entry (a typed content object plus an optional name and a sequence number)
' in a form that XML serialization can write and read. Content is an untyped object, so the
' meaning of its value depends on the Type setting. GetDisplayName builds a readable label from
' these fields. Every assignment to Type, including the ones made by the constructors and Fill,
' raises TypeChanged.
Imports System.Xml.Serialization
Imports FastPaste.Events

Namespace FastPaste.Model
''' <summary>
''' Represents an Item in a FastPaste's list.
''' </summary>
<Serializable> _
Public Class ClipItem
    ''' <summary>
    ''' Numbering starts at 1, so the default value 0 of a TypeEnum field matches none of these
    ''' members.
    ''' </summary>
    Public Enum TypeEnum
        Text = 1
        RtfText
        Html
        Image
        Script
    End Enum

    Public Sub New()
        Type = TypeEnum.Text
    End Sub

    Public Sub New(type As TypeEnum)
        Me.Type = type
    End Sub

    ''' <summary>
    ''' A Nothing source leaves every field at its default instead of throwing inside Fill.
    ''' </summary>
    Public Sub New(src As ClipItem)
        If src Is Nothing Then Return
        Fill(src)
    End Sub

    ''' <summary>
    ''' Copies the fields one at a time, so src must not be Nothing. Setting Type here raises
    ''' TypeChanged on this instance.
    ''' </summary>
    Public Sub Fill(src As ClipItem)
        Me.Type = src.Type
        Content = src.Content
        Name = src.Name
        Sequence = src.Sequence
    End Sub

    Private _type As TypeEnum

    Private _Name As String
    Private _Sequence As Integer
    <XmlElement(ElementName:="Type")> _
    Public Property Type() As TypeEnum
        Get
            Return Me._type
        End Get
        Set(value As TypeEnum)
            ' The event fires on every set, even when the new value equals the old one.
            Dim oldValue = Me._type
            Me._type = value
            Dim args = New PropertyChangedEventArgs(Of TypeEnum)(Me, oldValue, value, "Type")
            RaiseEvent TypeChanged(Me, args)
        End Set
    End Property
    <XmlElement(ElementName:="Name")> _
    Public Property Name() As String
        Get
            Return _Name
        End Get
        Set(value As String)
            _Name = value
        End Set
    End Property
    <XmlElement(ElementName:="Sequence")> _
    Public Property Sequence() As Integer
        Get
            Return _Sequence
        End Get
        Set(value As Integer)
            _Sequence = value
        End Set
    End Property


    Private _content As Object = Nothing
    <XmlElement(ElementName:="Content")> _
    Public Property Content() As Object
        Get
            Return _content
        End Get
        Set(value As Object)
            ' String.Empty.Equals(Object) is true only for a String with no characters, so "" is
            ' stored as Nothing and never reaches _content.
            If String.Empty.Equals(value) Then
                value = Nothing
            End If
            Me._content = value
        End Set
    End Property

    ''' <summary>
    ''' Indicates whether the clipItem is empty.
    ''' A clipItem can be not empty even if Name is empty.
    ''' </summary>
    <XmlIgnore()> _
    Public ReadOnly Property IsEmpty() As Boolean
        Get
            If Content Is Nothing Then
                Return True
            End If
            ' This covers a string Content that did not pass through the setter's conversion.
            If TypeOf Content Is String Then
                If String.IsNullOrEmpty(Content.ToString()) Then
                    Return True
                End If
            End If
            Return False
        End Get
    End Property

    Public Function GetDisplayName() As String
        If String.IsNullOrEmpty(Name) = False Then
            Return Name
        End If
        ' An explicit Name always takes precedence, even over empty content.
        If IsEmpty Then Return "<null>"

        Select Case Type
            Case TypeEnum.Text, TypeEnum.Html
                Return Content.ToString()
            Case TypeEnum.RtfText
                ' The RichTextBox parses the RTF markup, and its Text property returns only the
                ' plain text, without the formatting codes.
                Using rtf = New System.Windows.Forms.RichTextBox()
                rtf.Rtf = Content.ToString()
                Return rtf.Text
                End Using
            Case TypeEnum.Image
                Return "Captured Image"
            Case TypeEnum.Script
                Return "Script: " & Content.ToString()
            Case Else
                Return Content.ToString()
        End Select
    End Function

    <NonSerialized> _
    Public Event TypeChanged As PropertyChangedEventHandler(Of TypeEnum)

    ''' <summary>
    ''' Type and Sequence are kept, so a cleared item keeps its kind and its position.
    ''' </summary>
    Public Sub Clear()
        Me.Content = Nothing
        Me.Name = Nothing
    End Sub
End Class

End Namespace
