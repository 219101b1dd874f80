Namespace FastPaste

    '''<summary>
    '''  The texts that modError and modFiles log or show, looked up by their own names in the program's resources.
    '''</summary>
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module ModText

        '''<summary>
        '''  Looks up a localized string similar to Logging: Error Control Failed In {0}, Error Code {1}{2}.
        '''</summary>
        Friend ReadOnly Property ModError_Logging_Error_Control_Failed_In__0__Error_Code__1__2() As String
            Get
                Return Global.My.Resources.ResourceManager.GetString("ModError_Logging_Error_Control_Failed_In__0__Error_Code__1__2", Global.My.Resources.Culture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to (User Broke.).
        '''</summary>
        Friend ReadOnly Property FP_User_Broke_() As String
            Get
                Return Global.My.Resources.ResourceManager.GetString("FP_User_Broke_", Global.My.Resources.Culture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to None.
        '''</summary>
        Friend ReadOnly Property sNone() As String
            Get
                Return Global.My.Resources.ResourceManager.GetString("sNone", Global.My.Resources.Culture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Error Information.
        '''</summary>
        Friend ReadOnly Property FP_Error_Information() As String
            Get
                Return Global.My.Resources.ResourceManager.GetString("FP_Error_Information", Global.My.Resources.Culture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Registered.
        '''</summary>
        Friend ReadOnly Property FP_Registered() As String
            Get
                Return Global.My.Resources.ResourceManager.GetString("FP_Registered", Global.My.Resources.Culture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Not Registered.
        '''</summary>
        Friend ReadOnly Property FP_Not_Registered() As String
            Get
                Return Global.My.Resources.ResourceManager.GetString("FP_Not_Registered", Global.My.Resources.Culture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Email:.
        '''</summary>
        Friend ReadOnly Property FP_Email_Int() As String
            Get
                Return Global.My.Resources.ResourceManager.GetString("FP_Email_Int", Global.My.Resources.Culture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Error:.
        '''</summary>
        Friend ReadOnly Property ErrorTitle() As String
            Get
                Return Global.My.Resources.ResourceManager.GetString("ErrorTitle", Global.My.Resources.Culture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to [blank].
        '''</summary>
        Friend ReadOnly Property NewLine() As String
            Get
                Return Global.My.Resources.ResourceManager.GetString("NewLine", Global.My.Resources.Culture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Trace:.
        '''</summary>
        Friend ReadOnly Property FP_Trace() As String
            Get
                Return Global.My.Resources.ResourceManager.GetString("FP_Trace", Global.My.Resources.Culture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to (Developers trace).
        '''</summary>
        Friend ReadOnly Property FP_Developers_tra() As String
            Get
                Return Global.My.Resources.ResourceManager.GetString("FP_Developers_tra", Global.My.Resources.Culture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Zero Length File Name.
        '''</summary>
        Friend ReadOnly Property FP_Zero_Length_File_Name() As String
            Get
                Return Global.My.Resources.ResourceManager.GetString("FP_Zero_Length_File_Name", Global.My.Resources.Culture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Failed at creating Unique File Name.
        '''</summary>
        Friend ReadOnly Property FP_Failed_at_creating_Unique_File_Name() As String
            Get
                Return Global.My.Resources.ResourceManager.GetString("FP_Failed_at_creating_Unique_File_Name", Global.My.Resources.Culture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Invalid Special Folder {0}.
        '''</summary>
        Friend ReadOnly Property FP_Invalid_Special_Folder__0() As String
            Get
                Return Global.My.Resources.ResourceManager.GetString("FP_Invalid_Special_Folder__0", Global.My.Resources.Culture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Access to {0} is denied.
        '''</summary>
        Friend ReadOnly Property FP_Access_to__0__is_denied() As String
            Get
                Return Global.My.Resources.ResourceManager.GetString("FP_Access_to__0__is_denied", Global.My.Resources.Culture)
            End Get
        End Property
    End Module
End Namespace
