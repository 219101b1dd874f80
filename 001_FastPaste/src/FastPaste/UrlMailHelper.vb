Namespace FastPaste
''' <summary>
''' Opens links: web addresses through Utils.SystemBrowser, any link (mailto: included) through
''' EmailValidator.OpenLink.
''' </summary>
Public MustInherit Class UrlMailHelper

    Public Shared Sub OpenUrl(ByVal url As String)
        Utils.SystemBrowser.OpenUrl(url)
    End Sub

    ''' <summary>
    ''' Starts the program that handles the link: the mail program for a mailto: link, the browser
    ''' for a web address.
    ''' </summary>
    Public Shared Sub StartApplication(ByVal target As String)
        EmailValidator.OpenLink(target)
    End Sub

End Class
End Namespace
