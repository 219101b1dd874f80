Namespace My.Resources

    '''<summary>
    '''  The licence texts of the splash screen, looked up by their own names in the program's resources.
    '''</summary>
    Friend NotInheritable Class License

        Private Sub New()
        End Sub

        '''<summary>
        '''  Looks up a localized string similar to day(s) left.
        '''</summary>
        Friend Shared ReadOnly Property About_APP_DAY_LEFT() As String
            Get
                Return Global.My.Resources.ResourceManager.GetString("About_APP_DAY_LEFT", Global.My.Resources.Culture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to In trial for.
        '''</summary>
        Friend Shared ReadOnly Property About_APP_IN_TRIAL_FOR() As String
            Get
                Return Global.My.Resources.ResourceManager.GetString("About_APP_IN_TRIAL_FOR", Global.My.Resources.Culture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Licensed for.
        '''</summary>
        Friend Shared ReadOnly Property About_APP_LICENSED_FOR() As String
            Get
                Return Global.My.Resources.ResourceManager.GetString("About_APP_LICENSED_FOR", Global.My.Resources.Culture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to No license.
        '''</summary>
        Friend Shared ReadOnly Property About_APP_NO_LICENSE() As String
            Get
                Return Global.My.Resources.ResourceManager.GetString("About_APP_NO_LICENSE", Global.My.Resources.Culture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Trial unlimited.
        '''</summary>
        Friend Shared ReadOnly Property About_APP_TRIAL_UNLIMITED() As String
            Get
                Return Global.My.Resources.ResourceManager.GetString("About_APP_TRIAL_UNLIMITED", Global.My.Resources.Culture)
            End Get
        End Property
    End Class
End Namespace
