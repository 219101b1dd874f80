''' <summary>
''' Wraps one file name, given at construction and read back through File.
''' </summary>
Friend Class FileTarget

    Private m_File As String = Nothing

    Public ReadOnly Property File As String
        Get
            Return Me.m_File
        End Get
    End Property

    Public Sub New(ByVal fileName As String)
        Me.m_File = fileName
    End Sub

End Class
