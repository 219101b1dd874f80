Namespace FastPaste.UI.Controls
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ClipControl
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
        Me.PreviewPanel = New System.Windows.Forms.Panel
        Me.PreviewTextBox = New PlaceholderTextBox
        Me.PreviewPictureBox = New System.Windows.Forms.PictureBox
        Me.Label = New System.Windows.Forms.Label
        Me.TableLayout = New System.Windows.Forms.TableLayoutPanel
        Me.DetailButton = New Tellenia.Forms.Controls.Button
        Me.CopyButton = New Tellenia.Forms.Controls.Button
        Me.PreviewPanel.SuspendLayout()
        CType(Me.PreviewPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayout.SuspendLayout()
        Me.SuspendLayout()
        '
        'PreviewPanel
        '
        Me.PreviewPanel.AutoSize = True
        Me.PreviewPanel.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.PreviewPanel.Controls.Add(Me.PreviewTextBox)
        Me.PreviewPanel.Controls.Add(Me.PreviewPictureBox)
        Me.PreviewPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PreviewPanel.Location = New System.Drawing.Point(36, 1)
        Me.PreviewPanel.Margin = New System.Windows.Forms.Padding(3, 1, 3, 1)
        Me.PreviewPanel.Name = "PreviewPanel"
        Me.PreviewPanel.Size = New System.Drawing.Size(136, 28)
        Me.PreviewPanel.TabIndex = 4
        '
        'PreviewTextBox
        '
        Me.PreviewTextBox.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PreviewTextBox.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PreviewTextBox.Location = New System.Drawing.Point(0, 4)
        Me.PreviewTextBox.Margin = New System.Windows.Forms.Padding(0)
        Me.PreviewTextBox.Name = "PreviewTextBox"
        Me.PreviewTextBox.Placeholder = "[empty clip]"
        Me.PreviewTextBox.Size = New System.Drawing.Size(136, 21)
        Me.PreviewTextBox.TabIndex = 1
        '
        'PreviewPictureBox
        '
        Me.PreviewPictureBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PreviewPictureBox.ImageLocation = ""
        Me.PreviewPictureBox.InitialImage = Nothing
        Me.PreviewPictureBox.Location = New System.Drawing.Point(0, 0)
        Me.PreviewPictureBox.Margin = New System.Windows.Forms.Padding(0)
        Me.PreviewPictureBox.Name = "PreviewPictureBox"
        Me.PreviewPictureBox.Size = New System.Drawing.Size(136, 28)
        Me.PreviewPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PreviewPictureBox.TabIndex = 2
        Me.PreviewPictureBox.TabStop = False
        Me.PreviewPictureBox.Visible = False
        '
        'Label
        '
        Me.Label.AutoSize = True
        Me.Label.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label.Location = New System.Drawing.Point(3, 2)
        Me.Label.Margin = New System.Windows.Forms.Padding(3, 2, 0, 2)
        Me.Label.Name = "Label"
        Me.Label.Size = New System.Drawing.Size(30, 26)
        Me.Label.TabIndex = 0
        Me.Label.Text = "#1"
        Me.Label.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TableLayout
        '
        Me.TableLayout.AutoSize = True
        Me.TableLayout.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayout.ColumnCount = 4
        Me.TableLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayout.Controls.Add(Me.DetailButton, 3, 0)
        Me.TableLayout.Controls.Add(Me.CopyButton, 2, 0)
        Me.TableLayout.Controls.Add(Me.Label, 0, 0)
        Me.TableLayout.Controls.Add(Me.PreviewPanel, 1, 0)
        Me.TableLayout.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayout.GrowStyle = System.Windows.Forms.TableLayoutPanelGrowStyle.FixedSize
        Me.TableLayout.Location = New System.Drawing.Point(1, 1)
        Me.TableLayout.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayout.Name = "TableLayout"
        Me.TableLayout.RowCount = 1
        Me.TableLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayout.Size = New System.Drawing.Size(300, 30)
        Me.TableLayout.TabIndex = 1
        '
        'DetailButton
        '
        Me.DetailButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DetailButton.AutoSize = True
        Me.DetailButton.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.DetailButton.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DetailButton.Image = Global.My.Resources.Resources.Edit_16_n_p
        Me.DetailButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.DetailButton.Location = New System.Drawing.Point(243, 2)
        Me.DetailButton.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.DetailButton.MinimumSize = New System.Drawing.Size(24, 24)
        Me.DetailButton.Name = "DetailButton"
        Me.DetailButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DetailButton.Size = New System.Drawing.Size(54, 26)
        Me.DetailButton.Style = Tellenia.Forms.Controls.ButtonStyle.ImageAndText
        Me.DetailButton.TabIndex = 3
        Me.DetailButton.TabStop = False
        Me.DetailButton.Text = "More"
        Me.DetailButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.DetailButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.DetailButton.UseVisualStyleBackColor = True
        '
        'CopyButton
        '
        Me.CopyButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CopyButton.AutoSize = True
        Me.CopyButton.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.CopyButton.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CopyButton.Image = Global.My.Resources.Resources.Copy_16
        Me.CopyButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CopyButton.Location = New System.Drawing.Point(178, 2)
        Me.CopyButton.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.CopyButton.MinimumSize = New System.Drawing.Size(24, 24)
        Me.CopyButton.Name = "CopyButton"
        Me.CopyButton.Size = New System.Drawing.Size(59, 26)
        Me.CopyButton.Style = Tellenia.Forms.Controls.ButtonStyle.ImageAndText
        Me.CopyButton.TabIndex = 0
        Me.CopyButton.TabStop = False
        Me.CopyButton.Text = "Paste"
        Me.CopyButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CopyButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.CopyButton.UseVisualStyleBackColor = True
        '
        'ClipControl
        '
        Me.AllowDrop = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Controls.Add(Me.TableLayout)
        Me.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.MinimumSize = New System.Drawing.Size(180, 30)
        Me.Name = "ClipControl"
        Me.Padding = New System.Windows.Forms.Padding(1)
        Me.Size = New System.Drawing.Size(302, 32)
        Me.PreviewPanel.ResumeLayout(False)
        Me.PreviewPanel.PerformLayout()
        CType(Me.PreviewPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayout.ResumeLayout(False)
        Me.TableLayout.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label As System.Windows.Forms.Label
    Friend WithEvents PreviewTextBox As PlaceholderTextBox
    Friend WithEvents CopyButton As Tellenia.Forms.Controls.Button
    Friend WithEvents DetailButton As Tellenia.Forms.Controls.Button
    Friend WithEvents TableLayout As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents PreviewPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents PreviewPanel As System.Windows.Forms.Panel

End Class
End Namespace
