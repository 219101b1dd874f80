' Event-argument classes for setting changes. The abstract base carries only the setting name. The
' generic subclass adds the new and old values, and the non-generic subclass fixes the value type
' to Object for untyped settings.
Imports System.ComponentModel

Namespace FastPaste
''' <summary>
''' MustInherit means only subclasses can be created, so every instance carries value data as well
''' as the name.
''' </summary>
Public MustInherit Class SettingsEventArgs
    Inherits EventArgs
    Private _parameterName As String

    Public ReadOnly Property Name() As String
        Get
            Return Me._parameterName
        End Get
    End Property

    Public Sub New(paramName As String)
        Me._parameterName = paramName
    End Sub
End Class

Public Class SettingsChangedEventArgs(Of T)
    Inherits SettingsEventArgs
    Private _newValue As T

    Public ReadOnly Property NewValue() As T
        Get
            Return Me._newValue
        End Get
    End Property

    Private _oldValue As T

    Public ReadOnly Property OldValue() As T
        Get
            Return Me._oldValue
        End Get
    End Property

    ''' <summary>
    ''' The new value comes before the old one in the argument order, so callers must pass the
    ''' arguments in that order.
    ''' </summary>
    Public Sub New(paramName As String, newValue As T, oldValue As T)
        MyBase.New(paramName)
        Me._newValue = newValue
        Me._oldValue = oldValue
    End Sub
End Class

''' <summary>
''' Gives Object-valued change arguments a name that can be used without a type argument.
''' </summary>
Public Class SettingsChangedEventArgs
    Inherits SettingsChangedEventArgs(Of Object)
    Public Sub New(paramName As String, newValue As Object, oldValue As Object)
        MyBase.New(paramName, newValue, oldValue)
    End Sub
End Class

End Namespace
