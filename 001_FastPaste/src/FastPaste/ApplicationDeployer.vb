Imports System.IO

Namespace FastPaste
''' <summary>
''' Portable deploy: copies the program's files into a folder, for example on a USB drive.
''' </summary>
Public MustInherit Class ApplicationDeployer

    ''' <summary>
    ''' Creates the folder if needed and copies every file of GetFilesToDeployToUSB into it from the
    ''' program's folder, replacing older copies.
    ''' </summary>
    Public Shared Sub DeployToDirectory(ByVal path As String)
        Directory.CreateDirectory(path)
        Dim sourceDirectory As String = GetExecutableDirectory()
        For Each fileName As String In GetFilesToDeployToUSB()
            modFiles.CopyWithoutEncryption(IO.Path.Combine(sourceDirectory, fileName), IO.Path.Combine(path, fileName), True)
        Next
    End Sub

End Class
End Namespace
