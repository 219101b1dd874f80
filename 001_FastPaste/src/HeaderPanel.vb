Imports System.ComponentModel

''' <summary>
''' The white header of the dialogs: a bold title, a line of text below it and a picture on the
''' right. BottomBorderPanel is its counterpart at the bottom.
''' </summary>
Friend Class HeaderPanel

#Region "New"
   ''' <summary>
   ''' The panel docks to the top and is skipped in tab order.
   ''' </summary>
   Public Sub New()
      ' This call is required by the Windows Form Designer.
      Me.InitializeComponent()

      ' Add any initialization after the InitializeComponent() call.
      Me.Dock = System.Windows.Forms.DockStyle.Top
      Me.TabStop = False
   End Sub
#End Region

#Region "Properties"
   <Category("Appearance"), Localizable(True)> _
   Public Property HeaderText() As String
      Get
         Return HeaderLabel.Text
      End Get
      Set(ByVal value As String)
         HeaderLabel.Text = value
      End Set
   End Property

   <Category("Appearance"), Localizable(True)> _
   Public Property SubText() As String
      Get
         Return SubTextLabel.Text
      End Get
      Set(ByVal value As String)
         SubTextLabel.Text = value
      End Set
   End Property

   <Category("Appearance"), Localizable(True)> _
   Public Property Picture() As Image
      Get
         Return PictureBox.Image
      End Get
      Set(ByVal value As Image)
         PictureBox.Image = value
      End Set
   End Property
#End Region

End Class
