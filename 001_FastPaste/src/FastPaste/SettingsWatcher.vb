Imports System.ComponentModel
Imports System.Configuration

Namespace FastPaste
''' <summary>
''' Collects the original and latest value of each setting as it changes. It reports only real
''' changes, and only when the settings are saved.
''' </summary>
Public Class SettingsWatcher

    Public Event SettingsChanged As SettingsChangedEventHandler


    ''' <summary>
    ''' 	Creates a <see cref="SettingsWatcher" /> that tracks the given settings.
    ''' </summary>
    ''' <param name="settingsToTrack">
    ''' 	The settings.
    ''' </param>
    Public Sub New(settingsToTrack As ApplicationSettingsBase)
        Me.Settings = settingsToTrack
    End Sub

    ''' <summary>
    ''' A handler added twice for the same name is called twice.
    ''' </summary>
    Public Sub SettingChanged(paramName As String, handler As SettingsChangedEventHandler)
        If Not _handlerDict.ContainsKey(paramName) Then
            _handlerDict(paramName) = New List(Of SettingsChangedEventHandler)()
        End If
        _handlerDict(paramName).Add(handler)
    End Sub

    Protected Sub Handle_SettingsChanging(sender As Object, e As SettingChangingEventArgs) Handles Settings.SettingChanging
        ' Only the first old value is kept. Several changes before one save are reported as a
        ' single change from the original value.
        If Not _oldValTable.ContainsKey(e.SettingName) Then
            _oldValTable(e.SettingName) = Settings(e.SettingName)
        End If
    End Sub

    Protected Sub Handle_PropertyChanged(sender As Object, e As PropertyChangedEventArgs) Handles Settings.PropertyChanged
        _newValTable(e.PropertyName) = Settings(e.PropertyName)
    End Sub

    Protected Sub Handle_SettingsSaving(sender As Object, e As CancelEventArgs) Handles Settings.SettingsSaving
        ' A cancelled save keeps the recorded values, so they are reported with the next save that
        ' goes through.
        If e.Cancel Then Return

        '// copy and clear the dictionaries so that
        '// we don't conflict later on in event dispatching
        Dim oldValDictCopy = _oldValTable
        Dim newValDictCopy = _newValTable
        _oldValTable = New Dictionary(Of String, Object)()
        _newValTable = New Dictionary(Of String, Object)()

        ' Only settings that raised both SettingChanging and PropertyChanged are reported.
        For Each kvp As KeyValuePair(Of String, Object) In oldValDictCopy
            '// skip settings without a recorded new value
            If Not newValDictCopy.ContainsKey(kvp.Key) Then Continue For

            ' Holds the value recorded after the change.
            Dim newVal = newValDictCopy(kvp.Key)

            '// compare the values
            If kvp.Value Is Nothing AndAlso newVal Is Nothing Then
                '// null == null, so we do nothing
                Continue For
            End If
            If kvp.Value IsNot Nothing Then
                ' A setting changed and then set back to its original value before the save raises
                ' no event.
                If kvp.Value.Equals(newVal) Then
                    Continue For
                End If
            ElseIf newVal.Equals(kvp) Then
                Continue For
            End If

            Dim args As New SettingsChangedEventArgs(kvp.Key, newVal, kvp.Value)

            '// fire off any change handlers for this setting
            If _handlerDict.ContainsKey(kvp.Key) Then
                For Each handler As SettingsChangedEventHandler In _handlerDict(kvp.Key)
                    handler(sender, args)
                Next
            End If

            '// fire off the general change handler
            RaiseEvent SettingsChanged(sender, args)

        Next
    End Sub

    Private WithEvents Settings As ApplicationSettingsBase
    Private _oldValTable As IDictionary(Of String, Object) = New Dictionary(Of String, Object)()
    Private _newValTable As IDictionary(Of String, Object) = New Dictionary(Of String, Object)()
    Private _handlerDict As IDictionary(Of String, IList(Of SettingsChangedEventHandler)) = New Dictionary(Of String, IList(Of SettingsChangedEventHandler))()
End Class

End Namespace
