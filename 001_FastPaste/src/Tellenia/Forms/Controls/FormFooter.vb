' Provides a footer control that docks to the bottom of its form and exposes its ContentPanel
' through Content. The designer class below turns on design mode for that panel, so controls can
' be dropped into it in the forms designer and saved with the form.
Imports System.ComponentModel
Imports Tellenia.Utils

Namespace Tellenia.Forms.Controls
<DesignerAttribute(GetType(MyFormFooterControlDesigner))> _
Public Class FormFooter : Inherits UserControl
    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        Me.Dock = System.Windows.Forms.DockStyle.Bottom
        ' TabStop is off so that tabbing skips the footer itself.
        Me.TabStop = False
    End Sub

    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property Content() As System.Windows.Forms.Panel
        Get
            Return Me.ContentPanel
        End Get
    End Property

End Class

Public Class MyFormFooterControlDesigner : Inherits System.Windows.Forms.Design.ControlDesigner
    Public Overrides Sub Initialize(ByVal c As System.ComponentModel.IComponent)
        MyBase.Initialize(c)
        Dim ctl As FormFooter = CType(c, FormFooter)
        ' The name passed here is the name the designer uses for the panel in the generated code.
        Me.EnableDesignMode(ctl.ContentPanel, "ContentPanel")
    End Sub
End Class
End Namespace
