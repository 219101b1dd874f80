' Stand-in for DevExpress, written for this project: the alert component, carrying the settings
' that the designer gives it.

Namespace DevExpress.XtraBars.Alerter

    Public Class AlertControl
        Inherits Component

        Public Sub New()
        End Sub

        Public Sub New(container As IContainer)
            container.Add(Me)
        End Sub

        Public Property AllowHtmlText As Boolean
        Public Property AutoHeight As Boolean
        Public Property ShowCloseButton As Boolean = True
        Public Property ShowPinButton As Boolean = True
    End Class

End Namespace
