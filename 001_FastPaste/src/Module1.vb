''' <summary>
''' Returns its integer argument unchanged through one shared function.
''' </summary>
Friend Class Module1

    Public Shared Function Identity(ByVal value As Integer) As Integer

        Return value

    End Function

End Class
