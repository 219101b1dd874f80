Namespace My

    Public Class Paths

        Public Shared ReadOnly Property ApplicationDirectory() As String
            Get
                Return System.IO.Path.GetDirectoryName(My.Paths.ApplicationPath)
            End Get
        End Property


        Public Shared ReadOnly Property ApplicationPath() As String
            Get
                Return System.Reflection.Assembly.GetExecutingAssembly.Location
            End Get
        End Property
    End Class
End Namespace
