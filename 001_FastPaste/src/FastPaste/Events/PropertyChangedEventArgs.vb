Namespace FastPaste.Events
    ''' <summary>
    ''' Does not inherit EventArgs. Item is the object whose property changed, and OldValue and
    ''' NewValue are typed by T.
    ''' </summary>
    Public Class PropertyChangedEventArgs(Of T)
        ''' <summary>
        ''' Each backing field is assigned only in the constructor and read through a read-only
        ''' property, so an instance's values stay fixed after construction.
        ''' </summary>
        Private _item As Object
        Private _oldValue As T
        Private _newValue As T
        Private _propertyName As String
        Public ReadOnly Property Item() As Object
            Get
                Return Me._item
            End Get
        End Property
        ''' <summary>
        ''' OldValue and NewValue may be equal, because nothing here compares them.
        ''' </summary>
        Public ReadOnly Property OldValue() As T
            Get
                Return Me._oldValue
            End Get
        End Property
        Public ReadOnly Property NewValue() As T
            Get
                Return Me._newValue
            End Get
        End Property
        Public ReadOnly Property PropertyName() As String
            Get
                Return Me._propertyName
            End Get
        End Property
        ''' <summary>
        ''' Arguments are stored exactly as passed, with no checks, so Nothing is accepted for item
        ''' and propertyName, and for both values when T is a reference type.
        ''' </summary>
        Public Sub New(item As Object, oldValue As T, newValue As T, propertyName As String)
            Me._item = item
            Me._oldValue = oldValue
            Me._newValue = newValue
            Me._propertyName = propertyName
        End Sub
    End Class
End Namespace
