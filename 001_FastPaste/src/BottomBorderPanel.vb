' A panel that docks itself to the bottom of its parent and stays out of the tab order. Its inner
' ContentPanel is exposed through Content, and BottomBorderPanelDesigner makes that inner panel
' editable on the design surface.
Imports System.ComponentModel
Imports System.Windows.Forms.Design

<Designer(GetType(BottomBorderPanelDesigner))> _
Friend Class BottomBorderPanel

#Region "New"
   Public Sub New()
      ' This call is required by the Windows Form Designer.
      Me.InitializeComponent()

      ' Add any initialization after the InitializeComponent() call.
      Me.Dock = System.Windows.Forms.DockStyle.Bottom
      Me.TabStop = False
   End Sub
#End Region

#Region "Properties"
   ''' <summary>
   ''' With Content visibility, the designer writes out the inner panel's own settings and child
   ''' controls, not a reference to it.
   ''' </summary>
   <DesignerSerializationVisibility(DesignerSerializationVisibility.Content)> _
   Public ReadOnly Property Content() As Panel
      Get
         Return ContentPanel
      End Get
   End Property
#End Region

End Class

Friend Class BottomBorderPanelDesigner
   Inherits ControlDesigner

#Region "New"
   Public Sub New()
   End Sub
#End Region

   Public Overrides Sub Initialize(ByVal component As IComponent)
      MyBase.Initialize(component)
      ' The Designer attribute pairs this designer with BottomBorderPanel, so the cast holds.
      ' EnableDesignMode lets controls be dropped onto ContentPanel at design time.
      Dim ic As BottomBorderPanel = component
      Me.EnableDesignMode(ic.ContentPanel, "ContentPanel")
   End Sub

End Class
