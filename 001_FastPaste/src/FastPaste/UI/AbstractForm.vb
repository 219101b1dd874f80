' Sends unhandled exceptions to modError.HandleException with a looked-up message, unless
' ErrorHandlingOptions.CatchExceptions is off, in which case the base handler runs.
Imports FastPaste

Namespace FastPaste.UI
Public Class AbstractForm
    Inherits AnimatedResizeForm

    Protected Overrides Sub OnExtraUnhandledException(ByVal sender As Object, ByVal args As System.UnhandledExceptionEventArgs)
        If Not ErrorHandlingOptions.CatchExceptions Then
            MyBase.OnExtraUnhandledException(sender, args)
            Exit Sub
        End If
        modError.HandleException(CType(args.ExceptionObject, SystemException), StringTable.LookupString(17409))
    End Sub

End Class
End Namespace
