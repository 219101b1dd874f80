Namespace UI.Properties

    '''<summary>
    '''  The message texts of the file and project actions, looked up by their own names in the program's resources.
    '''</summary>
    Friend NotInheritable Class Resources

        Private Sub New()
        End Sub

        '''<summary>
        '''  Looks up a localized string similar to The file could not be read or written..
        '''</summary>
        Friend Shared ReadOnly Property EXCEPTION_MSG_FILE_IO() As String
            Get
                Return Global.My.Resources.ResourceManager.GetString("EXCEPTION_MSG_FILE_IO", Global.My.Resources.Culture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to The file was not found..
        '''</summary>
        Friend Shared ReadOnly Property EXCEPTION_MSG_FILE_NOT_FOUND() As String
            Get
                Return Global.My.Resources.ResourceManager.GetString("EXCEPTION_MSG_FILE_NOT_FOUND", Global.My.Resources.Culture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to The file is not supported..
        '''</summary>
        Friend Shared ReadOnly Property EXCEPTION_MSG_FILE_NOT_SUPPORTED() As String
            Get
                Return Global.My.Resources.ResourceManager.GetString("EXCEPTION_MSG_FILE_NOT_SUPPORTED", Global.My.Resources.Culture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to An error occurred..
        '''</summary>
        Friend Shared ReadOnly Property EXCEPTION_MSG_GENERIC() As String
            Get
                Return Global.My.Resources.ResourceManager.GetString("EXCEPTION_MSG_GENERIC", Global.My.Resources.Culture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to An input/output error occurred..
        '''</summary>
        Friend Shared ReadOnly Property EXCEPTION_MSG_IO() As String
            Get
                Return Global.My.Resources.ResourceManager.GetString("EXCEPTION_MSG_IO", Global.My.Resources.Culture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to There is no permission to access the file..
        '''</summary>
        Friend Shared ReadOnly Property EXCEPTION_MSG_NO_FILE_ACCESS_PERMISSION() As String
            Get
                Return Global.My.Resources.ResourceManager.GetString("EXCEPTION_MSG_NO_FILE_ACCESS_PERMISSION", Global.My.Resources.Culture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to No project is open..
        '''</summary>
        Friend Shared ReadOnly Property EXCEPTION_MSG_NO_PROJECT_OPEN() As String
            Get
                Return Global.My.Resources.ResourceManager.GetString("EXCEPTION_MSG_NO_PROJECT_OPEN", Global.My.Resources.Culture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to There is not enough memory..
        '''</summary>
        Friend Shared ReadOnly Property EXCEPTION_MSG_OUT_OF_MEMORY() As String
            Get
                Return Global.My.Resources.ResourceManager.GetString("EXCEPTION_MSG_OUT_OF_MEMORY", Global.My.Resources.Culture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to The path is too long..
        '''</summary>
        Friend Shared ReadOnly Property EXCEPTION_MSG_PATH_TOO_LONG() As String
            Get
                Return Global.My.Resources.ResourceManager.GetString("EXCEPTION_MSG_PATH_TOO_LONG", Global.My.Resources.Culture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to File Not Found.
        '''</summary>
        Friend Shared ReadOnly Property EXCEPTION_TITLE_FILE_NOT_FOUND() As String
            Get
                Return Global.My.Resources.ResourceManager.GetString("EXCEPTION_TITLE_FILE_NOT_FOUND", Global.My.Resources.Culture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Error.
        '''</summary>
        Friend Shared ReadOnly Property EXCEPTION_TITLE_GENERIC() As String
            Get
                Return Global.My.Resources.ResourceManager.GetString("EXCEPTION_TITLE_GENERIC", Global.My.Resources.Culture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Input/Output Error.
        '''</summary>
        Friend Shared ReadOnly Property EXCEPTION_TITLE_IO() As String
            Get
                Return Global.My.Resources.ResourceManager.GetString("EXCEPTION_TITLE_IO", Global.My.Resources.Culture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to No File Access Permission.
        '''</summary>
        Friend Shared ReadOnly Property EXCEPTION_TITLE_NO_FILE_ACCESS_PERMISSION() As String
            Get
                Return Global.My.Resources.ResourceManager.GetString("EXCEPTION_TITLE_NO_FILE_ACCESS_PERMISSION", Global.My.Resources.Culture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Out Of Memory.
        '''</summary>
        Friend Shared ReadOnly Property EXCEPTION_TITLE_OUT_OF_MEMORY() As String
            Get
                Return Global.My.Resources.ResourceManager.GetString("EXCEPTION_TITLE_OUT_OF_MEMORY", Global.My.Resources.Culture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to {0:d}.
        '''</summary>
        Friend Shared ReadOnly Property FORMAT_CURRENT_DATE() As String
            Get
                Return Global.My.Resources.ResourceManager.GetString("FORMAT_CURRENT_DATE", Global.My.Resources.Culture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to {0:g}.
        '''</summary>
        Friend Shared ReadOnly Property FORMAT_CURRENT_DATETIME() As String
            Get
                Return Global.My.Resources.ResourceManager.GetString("FORMAT_CURRENT_DATETIME", Global.My.Resources.Culture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to {0:t}.
        '''</summary>
        Friend Shared ReadOnly Property FORMAT_CURRENT_TIME() As String
            Get
                Return Global.My.Resources.ResourceManager.GetString("FORMAT_CURRENT_TIME", Global.My.Resources.Culture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Error.
        '''</summary>
        Friend Shared ReadOnly Property GENERIC_EXCEPTION_TITLE() As String
            Get
                Return Global.My.Resources.ResourceManager.GetString("GENERIC_EXCEPTION_TITLE", Global.My.Resources.Culture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Question.
        '''</summary>
        Friend Shared ReadOnly Property MSGBOX_TITLE_QUESTION() As String
            Get
                Return Global.My.Resources.ResourceManager.GetString("MSGBOX_TITLE_QUESTION", Global.My.Resources.Culture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Save Changes.
        '''</summary>
        Friend Shared ReadOnly Property MSGBOX_TITLE_SAVE_CHANGES() As String
            Get
                Return Global.My.Resources.ResourceManager.GetString("MSGBOX_TITLE_SAVE_CHANGES", Global.My.Resources.Culture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to This edition cannot be deployed to a USB drive. Do you want to buy an edition that can?.
        '''</summary>
        Friend Shared ReadOnly Property MSG_BUY_DEPLOY() As String
            Get
                Return Global.My.Resources.ResourceManager.GetString("MSG_BUY_DEPLOY", Global.My.Resources.Culture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to An installed copy cannot be deployed. Only a portable copy can be deployed to a USB drive..
        '''</summary>
        Friend Shared ReadOnly Property MSG_NO_DEPLOY_WHEN_INSTALLED() As String
            Get
                Return Global.My.Resources.ResourceManager.GetString("MSG_NO_DEPLOY_WHEN_INSTALLED", Global.My.Resources.Culture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Do you want to make this project the default project?.
        '''</summary>
        Friend Shared ReadOnly Property MSG_PROMPT_MAKE_DEFAULT_PROJECT() As String
            Get
                Return Global.My.Resources.ResourceManager.GetString("MSG_PROMPT_MAKE_DEFAULT_PROJECT", Global.My.Resources.Culture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Do you want to delete the open file?.
        '''</summary>
        Friend Shared ReadOnly Property MSG_PROMPT_OPEN_FILE_DELETE() As String
            Get
                Return Global.My.Resources.ResourceManager.GetString("MSG_PROMPT_OPEN_FILE_DELETE", Global.My.Resources.Culture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Do you want to save the changes?.
        '''</summary>
        Friend Shared ReadOnly Property MSG_PROMPT_SAVE_CHANGES() As String
            Get
                Return Global.My.Resources.ResourceManager.GetString("MSG_PROMPT_SAVE_CHANGES", Global.My.Resources.Culture)
            End Get
        End Property
    End Class
End Namespace
