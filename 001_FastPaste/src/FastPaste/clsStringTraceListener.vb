Imports System.Text

Namespace FastPaste
''' <summary>
''' Keeps everything traced since start-up; ToString gives it for the error report.
''' </summary>
Public Class clsStringTraceListener
    Inherits TraceListener

    Private ReadOnly m_text As New StringBuilder

    Public Overrides Sub Write(ByVal message As String)
        SyncLock m_text
            m_text.Append(message)
        End SyncLock
    End Sub

    Public Overrides Sub WriteLine(ByVal message As String)
        SyncLock m_text
            m_text.AppendLine(message)
        End SyncLock
    End Sub

    Public Overrides Function ToString() As String
        SyncLock m_text
            Return m_text.ToString()
        End SyncLock
    End Function

End Class
End Namespace
