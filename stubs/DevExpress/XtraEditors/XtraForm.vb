' Stand-in for DevExpress, written for this project: the editors' form, a plain Windows Forms form.

Namespace DevExpress.XtraEditors

    Public Class XtraForm
        Inherits Form
    End Class

End Namespace
