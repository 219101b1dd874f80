' Connects named entries of a SettingsBase to WinForms and DevExpress controls. Each Bind overload
' first copies the current setting into the control. It then keeps the two in sync, either with a
' WinForms Binding that writes back on every property change or with a CheckedChanged handler that
' assigns the setting directly. The dictionary overloads treat a group of items as a set of
' options: checking one stores its key. Only the BarCheckItem overloads can call Save, and only
' when autoCommit is on.
Imports System.Windows.Forms
Imports System.Configuration
Imports FastPaste
Imports DevExpress.XtraBars

Namespace FastPaste
Public Class SettingsBinder

#Region "Fields"
    ''' <summary>
    ''' A shared instance wrapping SettingsModule.Settings, created once when the class is first
    ''' used.
    ''' </summary>
    Public Shared ReadOnly [Default] As SettingsBinder = New SettingsBinder(SettingsModule.Settings)

    Private m_settings As SettingsBase
#End Region


    Public Sub New(settings As SettingsBase)
        m_settings = settings
    End Sub

#Region "CheckBox"
    ''' <summary>
    ''' CBool turns a Nothing setting into False, and it throws for a value that cannot be converted
    ''' to Boolean.
    ''' </summary>
    Public Sub Bind(setting As String, checkbox As CheckBox)

        Dim value = m_settings(setting)
        checkbox.Checked = CBool(value)

        '//two way data binding
        checkbox.DataBindings.Add(New Binding("Checked", m_settings, setting, True, DataSourceUpdateMode.OnPropertyChanged))
    End Sub
#End Region

#Region "RadioButtons"
    ''' <summary>
    ''' Only the radio that matches the current value is checked here. The write-back uses the
    ''' Checked binding on trueRadio alone.
    ''' </summary>
    Public Sub Bind(setting As String, trueRadio As RadioButton, falseRadio As RadioButton)
        Dim value = m_settings(setting)

        If CBool(value) Then
            trueRadio.Checked = CBool(value)
        Else
            falseRadio.Checked = Not CBool(value)
        End If

        '//two way data binding
        trueRadio.DataBindings.Add(New Binding("Checked", m_settings, setting, True, DataSourceUpdateMode.OnPropertyChanged))
    End Sub

    ''' <summary>
    ''' Matching uses the key's Equals against the stored object, so the key type must match the
    ''' stored type: an Integer key 2 matches a boxed Integer 2 but not a Long 2.
    ''' </summary>
    Public Sub Bind(Of T)(setting As String, options As Dictionary(Of T, RadioButton))
        Dim value = m_settings(setting)

        For Each entry As KeyValuePair(Of T, RadioButton) In options
            entry.Value.Checked = entry.Key.Equals(value)
            ' Each iteration copies the key into a local, so each handler stores its own key.
            Dim key = entry.Key

            ' CheckedChanged fires when a button becomes checked and also when it becomes
            ' unchecked, and this handler stores its key in both cases.
            AddHandler entry.Value.CheckedChanged, Sub(sender, args) m_settings(setting) = key
        Next
    End Sub
#End Region

#Region "TextBox"
    ''' <summary>
    ''' GetProperty returns Nothing for a name the control does not expose publicly, so SetValue
    ''' then fails. The setting's value must also be assignable to that property's type.
    ''' </summary>
    Public Sub Bind(setting As String, control As Control, propertyName As String)
        Dim p = control.[GetType]().GetProperty(propertyName)
        Dim value = m_settings(setting)
        p.SetValue(control, value, Nothing)
        '//two way data binding
        control.DataBindings.Add(New Binding(propertyName, m_settings, setting, True, DataSourceUpdateMode.OnPropertyChanged))
    End Sub
#End Region

#Region "ToolStripMenuItem"
    Public Sub Bind(setting As String, options As Dictionary(Of Object, ToolStripMenuItem))
        Dim value = m_settings(setting)
        For Each entry As KeyValuePair(Of Object, ToolStripMenuItem) In options
            Dim bar = entry.Value
            Dim key = entry.Key
            ' When the setting is Nothing, every item starts unchecked.
            If value IsNot Nothing AndAlso value.Equals(entry.Key) Then
                bar.Checked = True
            Else
                bar.Checked = False
            End If
            ' Checking B while A is checked stores B's key, then sets A.Checked to False. That
            ' re-enters this handler for A, finds B still checked and leaves the setting as B.
            ' Unchecking the only checked item sets the setting to Nothing.
            AddHandler bar.CheckedChanged, Sub(sender, args)
                                               If bar.Checked Then
                                                   m_settings(setting) = key
                                                   For Each item In options.Values
                                                       If item IsNot sender Then
                                                           item.Checked = False
                                                       End If
                                                   Next
                                               Else
                                                   Dim anyChecked = False
                                                   For Each item In options.Values
                                                       If item.Checked Then
                                                           anyChecked = True
                                                           Exit For
                                                       End If
                                                   Next
                                                   If Not anyChecked Then
                                                       m_settings(setting) = Nothing
                                                   End If
                                               End If
                                           End Sub
        Next
    End Sub

    ''' <summary>
    ''' Writes the Boolean back on every change, with no conversion beyond the initial CBool.
    ''' </summary>
    Public Sub Bind(setting As String, item As ToolStripMenuItem)
        Dim value = m_settings(setting)
        item.Checked = CBool(value)
        AddHandler item.CheckedChanged, Sub(sender, args) m_settings(setting) = item.Checked
    End Sub
#End Region

#Region "BarCheckItem"
    ''' <summary>
    ''' Uses the same one-of-many logic as the ToolStripMenuItem overload, but for DevExpress bar
    ''' items.
    ''' </summary>
    Public Sub Bind(setting As String, options As Dictionary(Of Object, BarCheckItem), Optional autoCommit As Boolean = False)
        Dim value = m_settings(setting)
        For Each entry As KeyValuePair(Of Object, BarCheckItem) In options
            Dim bar = entry.Value
            Dim key = entry.Key
            If value IsNot Nothing AndAlso value.Equals(entry.Key) Then
                bar.Checked = True
            Else
                bar.Checked = False
            End If
            AddHandler bar.CheckedChanged, Sub(sender, args)
                                               If bar.Checked Then
                                                   m_settings(setting) = key
                                                   For Each item In options.Values
                                                       If item IsNot sender Then
                                                           item.Checked = False
                                                       End If
                                                   Next
                                               Else
                                                   Dim anyChecked = False
                                                   For Each item In options.Values
                                                       If item.Checked Then
                                                           anyChecked = True
                                                           Exit For
                                                       End If
                                                   Next
                                                   If Not anyChecked Then
                                                       m_settings(setting) = Nothing
                                                   End If
                                               End If
                                               ' Save runs once for every CheckedChanged event,
                                               ' including the nested ones. Checking B while A is
                                               ' checked therefore saves twice: first inside A's
                                               ' handler, then when B's handler finishes.
                                               If autoCommit Then
                                                   m_settings.Save()
                                               End If
                                           End Sub
        Next
    End Sub

    ''' <summary>
    ''' When autoCommit is False, the change stays in memory until something else calls Save on the
    ''' settings.
    ''' </summary>
    Public Sub Bind(setting As String, item As BarCheckItem, Optional autoCommit As Boolean = False)
        Dim value = m_settings(setting)
        item.Checked = CBool(value)
        AddHandler item.CheckedChanged, Sub(sender, args)

                                            m_settings(setting) = item.Checked

                                            If autoCommit Then
                                                m_settings.Save()
                                            End If
                                        End Sub
    End Sub
#End Region

End Class

End Namespace
