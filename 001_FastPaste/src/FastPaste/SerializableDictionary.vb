' Lets a generic dictionary round-trip through XmlSerializer by writing each entry as an item
' element that holds a key element and a value element, each serialized by its own serializer for
' TKey or TValue. ReadXml reads exactly the layout WriteXml writes, inside an outer element that
' the caller writes.
Imports System.Xml
Imports System.Xml.Serialization
Imports System.Xml.Schema

Namespace FastPaste

<XmlRoot("dictionary")> _
Public Class SerializableDictionary(Of TKey, TValue)
    Inherits Dictionary(Of TKey, TValue)
    Implements IXmlSerializable

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal capacity As Integer)
        MyBase.New(capacity)
    End Sub

    Public Function GetSchema() As XmlSchema Implements IXmlSerializable.GetSchema
        Return Nothing
    End Function

    Public Sub ReadXml(ByVal reader As XmlReader) Implements IXmlSerializable.ReadXml
        Dim keySerializer As New XmlSerializer(GetType(TKey))
        Dim valueSerializer As New XmlSerializer(GetType(TValue))

        ' An empty element such as <dictionary/> has no end tag, so the flag must be taken before
        ' Read moves past it, and the method then returns without calling ReadEndElement.
        Dim wasEmpty As Boolean = reader.IsEmptyElement
        reader.Read()

        If wasEmpty Then
            Return
        End If

        While reader.NodeType <> XmlNodeType.EndElement
            reader.ReadStartElement("item")

            reader.ReadStartElement("key")
            Dim key As TKey = CType(keySerializer.Deserialize(reader), TKey)
            reader.ReadEndElement()

            reader.ReadStartElement("value")
            Dim value As TValue = CType(valueSerializer.Deserialize(reader), TValue)
            reader.ReadEndElement()

            ' Add throws on a duplicate key, so a document that repeats a key fails to load.
            Me.Add(key, value)

            reader.ReadEndElement()
            ' Skips whitespace between items, so the loop test sees either the next item or the
            ' dictionary's closing tag.
            reader.MoveToContent()
        End While
        reader.ReadEndElement()
    End Sub

    Public Sub WriteXml(ByVal writer As XmlWriter) Implements IXmlSerializable.WriteXml
        Dim keySerializer As New XmlSerializer(GetType(TKey))
        Dim valueSerializer As New XmlSerializer(GetType(TValue))

        For Each key As TKey In Me.Keys
            writer.WriteStartElement("item")

            writer.WriteStartElement("key")
            keySerializer.Serialize(writer, key)
            writer.WriteEndElement()

            writer.WriteStartElement("value")
            Dim value As TValue = Me.Item(key)
            valueSerializer.Serialize(writer, value)
            writer.WriteEndElement()

            writer.WriteEndElement()
        Next
    End Sub

    ''' <summary>
    ''' Returns the same instance so that calls can be chained, e.g. d.AddLinkable("a",
    ''' 1).AddLinkable("b", 2) leaves two entries.
    ''' </summary>
    Public Function AddLinkable(key As TKey, value As TValue) As SerializableDictionary(Of TKey, TValue)
        Me.Add(key, value)
        Return Me
    End Function

End Class


End Namespace
