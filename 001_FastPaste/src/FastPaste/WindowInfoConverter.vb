' Converts between text and WindowInfo values, which hold a window state, location and size, for
' the component-model type system, and supplies the property list and instance rebuilding that
' property grids and designers use. ConvertFrom parses a separator-delimited string of five
' fields. CreateInstance rebuilds a value from a dictionary holding its three properties.
' GetProperties lists the same three properties, keyed by the same looked-up names, in a fixed
' order.
Imports System.ComponentModel
Imports System.ComponentModel.Design.Serialization
Imports System.Globalization

Namespace FastPaste
Public Class WindowInfoConverter
    Inherits TypeConverter

    ''' <summary>
    ''' Strings are accepted in addition to whatever the base converter supports.
    ''' </summary>
    Public Overrides Function CanConvertFrom(ByVal context As ITypeDescriptorContext, ByVal sourceType As Type) As Boolean
        If sourceType Is GetType(String) Then
            Return True
        End If
        Return MyBase.CanConvertFrom(context, sourceType)
    End Function

    Public Overrides Function CanConvertTo(ByVal context As ITypeDescriptorContext, ByVal destinationType As Type) As Boolean
        If destinationType Is GetType(InstanceDescriptor) Then
            Return True
        End If
        Return MyBase.CanConvertTo(context, destinationType)
    End Function

    ''' <summary>
    ''' Empty or whitespace-only text yields Nothing instead of an error. With "," as list
    ''' separator, "Normal,10,20,800,600" gives state Normal, location (10,20) and size 800 by 600.
    ''' </summary>
    Public Overrides Function ConvertFrom(ByVal context As ITypeDescriptorContext, ByVal culture As CultureInfo, ByVal value As Object) As Object
        Dim str As String = TryCast(value, String)
        If Not str Is Nothing Then
            Dim text As String = str.Trim()
            If text.Length = 0 Then
                Return Nothing
            End If
            If culture Is Nothing Then
                culture = System.Threading.Thread.CurrentThread.CurrentCulture
            End If
            ' Only the first character of the culture's list separator is used for splitting.
            Dim separator As Char = culture.TextInfo.ListSeparator(0)
            Dim parts As String() = text.Split(separator)
            Dim values(parts.Length - 1) As Object
            Dim intConverter As TypeConverter = TypeDescriptor.GetConverter(GetType(Integer))
            Dim stateConverter As TypeConverter = TypeDescriptor.GetConverter(GetType(FormWindowState))
            ' Field 0 is parsed by the enum converter and the rest as integers, before the field
            ' count is checked, so a bad field raises the converter's own error even when the
            ' count is also wrong.
            For i As Integer = 0 To values.Length - 1
                values(i) = If(i = 0, stateConverter, intConverter).ConvertFromString(context, culture, parts(i))
            Next
            ' Any count other than five raises ArgumentException, with the trimmed text formatted
            ' into a looked-up message.
            If values.Length = 5 Then
                Dim windowState As Integer = CInt(values(0))
                Dim windowLocation As New Point(CInt(values(1)), CInt(values(2)))
                Dim windowSize As New Size(CInt(values(3)), CInt(values(4)))
                Return New WindowInfo(CType(windowState, FormWindowState), windowLocation, windowSize)
            Else
                Throw New ArgumentException(String.Format(StringTable.LookupString(52668), text, StringTable.LookupString(52604)))
            End If
        End If
        ' Non-string input falls to the base converter, which throws when it cannot convert that
        ' type.
        Return MyBase.ConvertFrom(context, culture, value)
    End Function

    ''' <summary>
    ''' All three entries must be present and of the exact types FormWindowState, Point and Size, or
    ''' ArgumentException is thrown; a missing dictionary raises ArgumentNullException.
    ''' </summary>
    Public Overrides Function CreateInstance(ByVal context As ITypeDescriptorContext, ByVal propertyValues As IDictionary) As Object
        If propertyValues Is Nothing Then
            Throw New ArgumentNullException(StringTable.LookupString(52520))
        End If
        Dim windowState As Object = propertyValues(StringTable.LookupString(52519))
        Dim windowLocation As Object = propertyValues(StringTable.LookupString(22564))
        Dim windowSize As Object = propertyValues(StringTable.LookupString(22555))
        If windowState Is Nothing Or windowLocation Is Nothing Or windowSize Is Nothing Or _
           Not TypeOf windowState Is FormWindowState Or Not TypeOf windowLocation Is Point Or Not TypeOf windowSize Is Size Then
            Throw New ArgumentException(StringTable.LookupString(52531))
        End If
        Return New WindowInfo(CType(CInt(windowState), FormWindowState), DirectCast(windowLocation, Point), DirectCast(windowSize, Size))
    End Function

    ''' <summary>
    ''' Returning True tells editors that a changed sub-property can be applied by rebuilding the
    ''' whole value through CreateInstance.
    ''' </summary>
    Public Overrides Function GetCreateInstanceSupported(ByVal context As ITypeDescriptorContext) As Boolean
        Return True
    End Function

    Public Overrides Function GetProperties(ByVal context As ITypeDescriptorContext, ByVal value As Object, ByVal attributes As Attribute()) As PropertyDescriptorCollection
        Dim props As PropertyDescriptorCollection = TypeDescriptor.GetProperties(GetType(WindowInfo), attributes)
        ' The named properties come first, in this order, instead of alphabetically.
        Return props.Sort(New String() {StringTable.LookupString(52519), StringTable.LookupString(22564), StringTable.LookupString(22555)})
    End Function

    ''' <summary>
    ''' Returning True lets a property grid expand the value into its sub-properties.
    ''' </summary>
    Public Overrides Function GetPropertiesSupported(ByVal context As ITypeDescriptorContext) As Boolean
        Return True
    End Function
End Class
End Namespace
