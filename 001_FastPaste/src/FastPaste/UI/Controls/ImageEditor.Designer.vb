Namespace FastPaste.UI.Controls
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ImageEditor
    Inherits System.Windows.Forms.UserControl

    'UserControl reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ImageEditor))
        Me.CommandToolStrip = New System.Windows.Forms.ToolStrip()
        Me.OpenFromFileToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.SaveToFileToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.PictureBox = New System.Windows.Forms.PictureBox()
        Me.OpenFileDialog = New System.Windows.Forms.OpenFileDialog()
        Me.SaveFileDialog = New System.Windows.Forms.SaveFileDialog()
        Me.InfoPanel = New System.Windows.Forms.Panel()
        Me.InfoTableLayoutPanel = New System.Windows.Forms.TableLayoutPanel()
        Me.InfoLabelControl = New DevExpress.XtraEditors.LabelControl()
        Me.PasteToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.CommandToolStrip.SuspendLayout()
        CType(Me.PictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.InfoPanel.SuspendLayout()
        Me.InfoTableLayoutPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'CommandToolStrip
        '
        Me.CommandToolStrip.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CommandToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OpenFromFileToolStripButton, Me.SaveToFileToolStripButton, Me.ToolStripSeparator1, Me.PasteToolStripButton})
        Me.CommandToolStrip.Location = New System.Drawing.Point(0, 0)
        Me.CommandToolStrip.Name = "CommandToolStrip"
        Me.CommandToolStrip.Size = New System.Drawing.Size(300, 25)
        Me.CommandToolStrip.TabIndex = 0
        Me.CommandToolStrip.Text = "ToolStrip1"
        '
        'OpenFromFileToolStripButton
        '
        Me.OpenFromFileToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.OpenFromFileToolStripButton.Image = Global.My.Resources.Resources.Open_File_or_Folder_16_n_p
        Me.OpenFromFileToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.OpenFromFileToolStripButton.Name = "OpenFromFileToolStripButton"
        Me.OpenFromFileToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.OpenFromFileToolStripButton.Text = "Open from file"
        '
        'SaveToFileToolStripButton
        '
        Me.SaveToFileToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.SaveToFileToolStripButton.Image = Global.My.Resources.Resources.Save_Blue_16_n_p
        Me.SaveToFileToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.SaveToFileToolStripButton.Name = "SaveToFileToolStripButton"
        Me.SaveToFileToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.SaveToFileToolStripButton.Text = "Save to file"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'PictureBox
        '
        Me.PictureBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBox.Location = New System.Drawing.Point(0, 25)
        Me.PictureBox.Name = "PictureBox"
        Me.PictureBox.Size = New System.Drawing.Size(300, 175)
        Me.PictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox.TabIndex = 1
        Me.PictureBox.TabStop = False
        '
        'OpenFileDialog
        '
        Me.OpenFileDialog.Filter = "All supported image files|*.gif;*.jpg;*.jpeg;*.jpe;*.jfif;*.tif;*.tiff;*.png|All f" & _
    "iles|*.*"
        '
        'SaveFileDialog
        '
        Me.SaveFileDialog.DefaultExt = "png"
        Me.SaveFileDialog.Filter = "All files|*.*"
        '
        'InfoPanel
        '
        Me.InfoPanel.AutoSize = True
        Me.InfoPanel.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.InfoPanel.Controls.Add(Me.InfoTableLayoutPanel)
        Me.InfoPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.InfoPanel.Location = New System.Drawing.Point(0, 25)
        Me.InfoPanel.Name = "InfoPanel"
        Me.InfoPanel.Size = New System.Drawing.Size(300, 175)
        Me.InfoPanel.TabIndex = 2
        Me.InfoPanel.Visible = False
        '
        'InfoTableLayoutPanel
        '
        Me.InfoTableLayoutPanel.AutoSize = True
        Me.InfoTableLayoutPanel.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.InfoTableLayoutPanel.ColumnCount = 1
        Me.InfoTableLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.InfoTableLayoutPanel.Controls.Add(Me.InfoLabelControl, 0, 0)
        Me.InfoTableLayoutPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.InfoTableLayoutPanel.Location = New System.Drawing.Point(0, 0)
        Me.InfoTableLayoutPanel.Margin = New System.Windows.Forms.Padding(0)
        Me.InfoTableLayoutPanel.Name = "InfoTableLayoutPanel"
        Me.InfoTableLayoutPanel.RowCount = 1
        Me.InfoTableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.InfoTableLayoutPanel.Size = New System.Drawing.Size(300, 175)
        Me.InfoTableLayoutPanel.TabIndex = 0
        '
        'InfoLabelControl
        '
        Me.InfoLabelControl.AllowHtmlString = True
        Me.InfoLabelControl.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.InfoLabelControl.Appearance.BackColor = System.Drawing.SystemColors.Info
        Me.InfoLabelControl.Appearance.ForeColor = System.Drawing.SystemColors.InfoText
        Me.InfoLabelControl.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.InfoLabelControl.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Flat
        Me.InfoLabelControl.Location = New System.Drawing.Point(20, 14)
        Me.InfoLabelControl.Margin = New System.Windows.Forms.Padding(20, 10, 20, 20)
        Me.InfoLabelControl.Name = "InfoLabelControl"
        Me.InfoLabelControl.Padding = New System.Windows.Forms.Padding(5)
        Me.InfoLabelControl.Size = New System.Drawing.Size(260, 136)
        Me.InfoLabelControl.TabIndex = 0
        Me.InfoLabelControl.Text = resources.GetString("InfoLabelControl.Text")
        '
        'PasteToolStripButton
        '
        Me.PasteToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.PasteToolStripButton.Image = Global.My.Resources.Resources.Paste_16_n_p
        Me.PasteToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.PasteToolStripButton.Name = "PasteToolStripButton"
        Me.PasteToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.PasteToolStripButton.Text = "Paste"
        '
        'ImageEditor
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoScroll = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Controls.Add(Me.InfoPanel)
        Me.Controls.Add(Me.PictureBox)
        Me.Controls.Add(Me.CommandToolStrip)
        Me.MinimumSize = New System.Drawing.Size(300, 200)
        Me.Name = "ImageEditor"
        Me.Size = New System.Drawing.Size(300, 200)
        Me.CommandToolStrip.ResumeLayout(False)
        Me.CommandToolStrip.PerformLayout()
        CType(Me.PictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.InfoPanel.ResumeLayout(False)
        Me.InfoPanel.PerformLayout()
        Me.InfoTableLayoutPanel.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents CommandToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents PictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents OpenFromFileToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents SaveToFileToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents OpenFileDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents SaveFileDialog As System.Windows.Forms.SaveFileDialog
    Private WithEvents InfoLabelControl As DevExpress.XtraEditors.LabelControl
    Private WithEvents InfoPanel As System.Windows.Forms.Panel
    Private WithEvents InfoTableLayoutPanel As System.Windows.Forms.TableLayoutPanel
    Private WithEvents PasteToolStripButton As System.Windows.Forms.ToolStripButton

End Class
End Namespace
