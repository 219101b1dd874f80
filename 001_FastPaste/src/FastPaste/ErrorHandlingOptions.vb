' Fixed, read-only switches for error handling: exceptions are caught and both kinds of assertion
' display are off, with construction blocked by the private constructor.
Namespace FastPaste
Public MustInherit Class ErrorHandlingOptions
  Private Sub New()
  End Sub

  Public Shared ReadOnly Property CatchExceptions() As Boolean
    Get
      Return True
    End Get
  End Property

  Public Shared ReadOnly Property ShowAssertions() As Boolean
    Get
      Return False
    End Get
  End Property

  Public Shared ReadOnly Property ShowDefaultAssertions() As Boolean
    Get
      Return False
    End Get
  End Property

End Class
End Namespace
