Namespace FastPaste
''' <summary>
''' Checks that the runtime is new enough for the program.
''' </summary>
Public MustInherit Class EnvironmentCheck

    ''' <summary>
    ''' The program needs the .NET Framework 4 runtime (CLR 4.0).
    ''' </summary>
    Public Shared ReadOnly DefaultRequirement As New Version(4, 0)

    Public Shared Function IsSatisfied(ByVal requirement As Version) As Boolean
        Return Environment.Version >= requirement
    End Function

End Class
End Namespace
