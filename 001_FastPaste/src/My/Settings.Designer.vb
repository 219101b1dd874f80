Option Strict On
Option Explicit On


Namespace My

    <Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "15.9.0.0"),  _
     Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
    <Global.System.Configuration.SettingsProviderAttribute(GetType(Global.FastPaste.Configuration.PortableSettingsProvider))>  _
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase
        
        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()),MySettings)
        
        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                Return defaultInstance
            End Get
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property Application_ClipHotkeys() As String
            Get
                Return CType(Me("Application_ClipHotkeys"),String)
            End Get
            Set
                Me("Application_ClipHotkeys") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property Application_ExitedOk() As Boolean
            Get
                Return CType(Me("Application_ExitedOk"),Boolean)
            End Get
            Set
                Me("Application_ExitedOk") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property Application_IsFirstStart() As Boolean
            Get
                Return CType(Me("Application_IsFirstStart"),Boolean)
            End Get
            Set
                Me("Application_IsFirstStart") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property Application_IsPortableMode() As Boolean
            Get
                Return CType(Me("Application_IsPortableMode"),Boolean)
            End Get
            Set
                Me("Application_IsPortableMode") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property Application_SettingsImported() As Boolean
            Get
                Return CType(Me("Application_SettingsImported"),Boolean)
            End Get
            Set
                Me("Application_SettingsImported") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("-1, -1")>  _
        Public Property ClipDetailForm_Location() As Global.System.Drawing.Point
            Get
                Return CType(Me("ClipDetailForm_Location"),Global.System.Drawing.Point)
            End Get
            Set
                Me("ClipDetailForm_Location") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("500, 400")>  _
        Public Property ClipDetailForm_Size() As Global.System.Drawing.Size
            Get
                Return CType(Me("ClipDetailForm_Size"),Global.System.Drawing.Size)
            End Get
            Set
                Me("ClipDetailForm_Size") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property ClipDetailForm_KeepSize() As Boolean
            Get
                Return CType(Me("ClipDetailForm_KeepSize"),Boolean)
            End Get
            Set
                Me("ClipDetailForm_KeepSize") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property ClipDetailForm_KeepLocation() As Boolean
            Get
                Return CType(Me("ClipDetailForm_KeepLocation"),Boolean)
            End Get
            Set
                Me("ClipDetailForm_KeepLocation") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property ClipGrid_MoveModeEnabled() As Boolean
            Get
                Return CType(Me("ClipGrid_MoveModeEnabled"),Boolean)
            End Get
            Set
                Me("ClipGrid_MoveModeEnabled") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property ContactForm_Email() As String
            Get
                Return CType(Me("ContactForm_Email"),String)
            End Get
            Set
                Me("ContactForm_Email") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property ContactForm_Name() As String
            Get
                Return CType(Me("ContactForm_Name"),String)
            End Get
            Set
                Me("ContactForm_Name") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property DBPortablePath() As String
            Get
                Return CType(Me("DBPortablePath"),String)
            End Get
            Set
                Me("DBPortablePath") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property LC() As String
            Get
                Return CType(Me("LC"),String)
            End Get
            Set
                Me("LC") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property MainWindow_ShowToolbar() As Boolean
            Get
                Return CType(Me("MainWindow_ShowToolbar"),Boolean)
            End Get
            Set
                Me("MainWindow_ShowToolbar") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property OptionsForm_LastOpenedTab() As String
            Get
                Return CType(Me("OptionsForm_LastOpenedTab"),String)
            End Get
            Set
                Me("OptionsForm_LastOpenedTab") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Noop")>  _
        Public Property Options_AfterPasteAction() As Global.FastPaste.Options.AfterPasteActions
            Get
                Return CType(Me("Options_AfterPasteAction"),Global.FastPaste.Options.AfterPasteActions)
            End Get
            Set
                Me("Options_AfterPasteAction") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property Options_AutosaveProjects() As Boolean
            Get
                Return CType(Me("Options_AutosaveProjects"),Boolean)
            End Get
            Set
                Me("Options_AutosaveProjects") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property Options_Autostart() As Boolean
            Get
                Return CType(Me("Options_Autostart"),Boolean)
            End Get
            Set
                Me("Options_Autostart") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property Options_AutostartMinimized() As Boolean
            Get
                Return CType(Me("Options_AutostartMinimized"),Boolean)
            End Get
            Set
                Me("Options_AutostartMinimized") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("ImageAndText")>  _
        Public Property Options_ClipGrid_ButtonStyle() As Global.FastPaste.Options.ButtonStyle
            Get
                Return CType(Me("Options_ClipGrid_ButtonStyle"),Global.FastPaste.Options.ButtonStyle)
            End Get
            Set
                Me("Options_ClipGrid_ButtonStyle") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1")>  _
        Public Property Options_ClipGrid_Columns() As Decimal
            Get
                Return CType(Me("Options_ClipGrid_Columns"),Decimal)
            End Get
            Set
                Me("Options_ClipGrid_Columns") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("30")>  _
        Public Property Options_ClipGrid_Rows() As Decimal
            Get
                Return CType(Me("Options_ClipGrid_Rows"),Decimal)
            End Get
            Set
                Me("Options_ClipGrid_Rows") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property Options_ClipGrid_ShowNumbers() As Boolean
            Get
                Return CType(Me("Options_ClipGrid_ShowNumbers"),Boolean)
            End Get
            Set
                Me("Options_ClipGrid_ShowNumbers") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Left")>  _
        Public Property Options_DockStyle() As Global.Tellenia.Interop.DockStyle
            Get
                Return CType(Me("Options_DockStyle"),Global.Tellenia.Interop.DockStyle)
            End Get
            Set
                Me("Options_DockStyle") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property Options_EnableAutopaste() As Boolean
            Get
                Return CType(Me("Options_EnableAutopaste"),Boolean)
            End Get
            Set
                Me("Options_EnableAutopaste") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property Options_EnableAutopasteForHotkeys() As Boolean
            Get
                Return CType(Me("Options_EnableAutopasteForHotkeys"),Boolean)
            End Get
            Set
                Me("Options_EnableAutopasteForHotkeys") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property Options_EnableDocking() As Boolean
            Get
                Return CType(Me("Options_EnableDocking"),Boolean)
            End Get
            Set
                Me("Options_EnableDocking") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property Options_HideOnEsc() As Boolean
            Get
                Return CType(Me("Options_HideOnEsc"),Boolean)
            End Get
            Set
                Me("Options_HideOnEsc") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property Options_HideWhenClosed() As Boolean
            Get
                Return CType(Me("Options_HideWhenClosed"),Boolean)
            End Get
            Set
                Me("Options_HideWhenClosed") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property Options_HideWhenMinimized() As Boolean
            Get
                Return CType(Me("Options_HideWhenMinimized"),Boolean)
            End Get
            Set
                Me("Options_HideWhenMinimized") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property Options_KeepCapitalsWhenSentenceCase() As Boolean
            Get
                Return CType(Me("Options_KeepCapitalsWhenSentenceCase"),Boolean)
            End Get
            Set
                Me("Options_KeepCapitalsWhenSentenceCase") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property Options_MakeTopmost() As Boolean
            Get
                Return CType(Me("Options_MakeTopmost"),Boolean)
            End Get
            Set
                Me("Options_MakeTopmost") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Control_V")>  _
        Public Property Options_PasteMethod() As Global.FastPaste.Options.PasteMethods
            Get
                Return CType(Me("Options_PasteMethod"),Global.FastPaste.Options.PasteMethods)
            End Get
            Set
                Me("Options_PasteMethod") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property Options_ShowHideHotkeyEnabled() As Boolean
            Get
                Return CType(Me("Options_ShowHideHotkeyEnabled"),Boolean)
            End Get
            Set
                Me("Options_ShowHideHotkeyEnabled") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.SettingsSerializeAsAttribute(Global.System.Configuration.SettingsSerializeAs.Xml)>  _
        Public Property Options_ShowHideHotkey() As Global.Tellenia.Utils.KeyInfo
            Get
                Return CType(Me("Options_ShowHideHotkey"),Global.Tellenia.Utils.KeyInfo)
            End Get
            Set
                Me("Options_ShowHideHotkey") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property Options_GlobalMenuHotkeyEnabled() As Boolean
            Get
                Return CType(Me("Options_GlobalMenuHotkeyEnabled"),Boolean)
            End Get
            Set
                Me("Options_GlobalMenuHotkeyEnabled") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.SettingsSerializeAsAttribute(Global.System.Configuration.SettingsSerializeAs.Xml)>  _
        Public Property Options_GlobalMenuHotkey() As Global.Tellenia.Utils.KeyInfo
            Get
                Return CType(Me("Options_GlobalMenuHotkey"),Global.Tellenia.Utils.KeyInfo)
            End Get
            Set
                Me("Options_GlobalMenuHotkey") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property Options_PasteMenuHotkeyEnabled() As Boolean
            Get
                Return CType(Me("Options_PasteMenuHotkeyEnabled"),Boolean)
            End Get
            Set
                Me("Options_PasteMenuHotkeyEnabled") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.SettingsSerializeAsAttribute(Global.System.Configuration.SettingsSerializeAs.Xml)>  _
        Public Property Options_PasteMenuHotkey() As Global.Tellenia.Utils.KeyInfo
            Get
                Return CType(Me("Options_PasteMenuHotkey"),Global.Tellenia.Utils.KeyInfo)
            End Get
            Set
                Me("Options_PasteMenuHotkey") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property Options_PasteNextHotkeyEnabled() As Boolean
            Get
                Return CType(Me("Options_PasteNextHotkeyEnabled"),Boolean)
            End Get
            Set
                Me("Options_PasteNextHotkeyEnabled") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.SettingsSerializeAsAttribute(Global.System.Configuration.SettingsSerializeAs.Xml)>  _
        Public Property Options_PasteNextHotkey() As Global.Tellenia.Utils.KeyInfo
            Get
                Return CType(Me("Options_PasteNextHotkey"),Global.Tellenia.Utils.KeyInfo)
            End Get
            Set
                Me("Options_PasteNextHotkey") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property Options_PastePreviousHotkeyEnabled() As Boolean
            Get
                Return CType(Me("Options_PastePreviousHotkeyEnabled"),Boolean)
            End Get
            Set
                Me("Options_PastePreviousHotkeyEnabled") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.SettingsSerializeAsAttribute(Global.System.Configuration.SettingsSerializeAs.Xml)>  _
        Public Property Options_PastePreviousHotkey() As Global.Tellenia.Utils.KeyInfo
            Get
                Return CType(Me("Options_PastePreviousHotkey"),Global.Tellenia.Utils.KeyInfo)
            End Get
            Set
                Me("Options_PastePreviousHotkey") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property QuickLoad_DefaultProject() As String
            Get
                Return CType(Me("QuickLoad_DefaultProject"),String)
            End Get
            Set
                Me("QuickLoad_DefaultProject") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property QuickLoad_Project1() As String
            Get
                Return CType(Me("QuickLoad_Project1"),String)
            End Get
            Set
                Me("QuickLoad_Project1") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property QuickLoad_Project2() As String
            Get
                Return CType(Me("QuickLoad_Project2"),String)
            End Get
            Set
                Me("QuickLoad_Project2") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property QuickLoad_Project3() As String
            Get
                Return CType(Me("QuickLoad_Project3"),String)
            End Get
            Set
                Me("QuickLoad_Project3") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property QuickLoad_Project4() As String
            Get
                Return CType(Me("QuickLoad_Project4"),String)
            End Get
            Set
                Me("QuickLoad_Project4") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property QuickLoad_Project5() As String
            Get
                Return CType(Me("QuickLoad_Project5"),String)
            End Get
            Set
                Me("QuickLoad_Project5") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property QuickLoad_Project6() As String
            Get
                Return CType(Me("QuickLoad_Project6"),String)
            End Get
            Set
                Me("QuickLoad_Project6") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property QuickLoad_Project7() As String
            Get
                Return CType(Me("QuickLoad_Project7"),String)
            End Get
            Set
                Me("QuickLoad_Project7") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property QuickLoad_Project8() As String
            Get
                Return CType(Me("QuickLoad_Project8"),String)
            End Get
            Set
                Me("QuickLoad_Project8") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property QuickLoad_Project9() As String
            Get
                Return CType(Me("QuickLoad_Project9"),String)
            End Get
            Set
                Me("QuickLoad_Project9") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property QuickLoad_Project10() As String
            Get
                Return CType(Me("QuickLoad_Project10"),String)
            End Get
            Set
                Me("QuickLoad_Project10") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("FastPasteStandard")>  _
        Public Property TrialEdition() As Global.FastPaste.eSTDLEdition
            Get
                Return CType(Me("TrialEdition"),Global.FastPaste.eSTDLEdition)
            End Get
            Set
                Me("TrialEdition") = value
            End Set
        End Property
    End Class
End Namespace

Namespace My
    
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()>  _
    Friend Module MySettingsProperty
        
        <Global.System.ComponentModel.Design.HelpKeywordAttribute("My.Settings")>  _
        Friend ReadOnly Property Settings() As Global.My.MySettings
            Get
                Return Global.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace

<Global.Microsoft.VisualBasic.HideModuleNameAttribute(),  _
 Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
 Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()>  _
Friend Module SettingsModule
    
    <Global.System.ComponentModel.Design.HelpKeywordAttribute("My.Settings")>  _
    Friend ReadOnly Property Settings() As Global.My.MySettings
        Get
            Return Global.My.MySettings.Default
        End Get
    End Property
End Module
