<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class HeaderPanel
   Inherits UserControl

#Region "Disposable"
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

#End Region

#Region "Windows Form Designer"

   Private components As System.ComponentModel.IContainer

   'NOTE: The following procedure is required by the Windows Form Designer
   'It can be modified using the Windows Form Designer.  
   'Do not modify it using the code editor.
   <System.Diagnostics.DebuggerStepThrough()> _
   Private Sub InitializeComponent()
      Me.lblBorder = New System.Windows.Forms.Label()
      Me.PictureBox = New System.Windows.Forms.PictureBox()
      Me.HeaderLabel = New System.Windows.Forms.Label()
      Me.SubTextLabel = New System.Windows.Forms.Label()
      CType(Me.PictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
      Me.SuspendLayout()
      '
      'lblBorder
      '
      Me.lblBorder.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
      Me.lblBorder.Dock = System.Windows.Forms.DockStyle.Bottom
      Me.lblBorder.Location = New System.Drawing.Point(0, 66)
      Me.lblBorder.Name = "lblBorder"
      Me.lblBorder.Size = New System.Drawing.Size(381, 1)
      Me.lblBorder.TabIndex = 3
      '
      'PictureBox
      '
      Me.PictureBox.Dock = System.Windows.Forms.DockStyle.Right
      Me.PictureBox.Location = New System.Drawing.Point(315, 0)
      Me.PictureBox.Name = "PictureBox"
      Me.PictureBox.Size = New System.Drawing.Size(66, 66)
      Me.PictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
      Me.PictureBox.TabIndex = 2
      Me.PictureBox.TabStop = False
      '
      'HeaderLabel
      '
      Me.HeaderLabel.AutoSize = True
      Me.HeaderLabel.Dock = System.Windows.Forms.DockStyle.Top
      Me.HeaderLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.HeaderLabel.Location = New System.Drawing.Point(0, 0)
      Me.HeaderLabel.Name = "HeaderLabel"
      Me.HeaderLabel.Padding = New System.Windows.Forms.Padding(12, 12, 3, 0)
      Me.HeaderLabel.Size = New System.Drawing.Size(15, 27)
      Me.HeaderLabel.TabIndex = 0
      '
      'SubTextLabel
      '
      Me.SubTextLabel.Dock = System.Windows.Forms.DockStyle.Fill
      Me.SubTextLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.SubTextLabel.Location = New System.Drawing.Point(0, 27)
      Me.SubTextLabel.Name = "SubTextLabel"
      Me.SubTextLabel.Padding = New System.Windows.Forms.Padding(24, 3, 3, 3)
      Me.SubTextLabel.Size = New System.Drawing.Size(315, 39)
      Me.SubTextLabel.TabIndex = 1
      '
      'HeaderPanel
      '
      Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
      Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
      Me.BackColor = System.Drawing.Color.White
      Me.Controls.Add(Me.SubTextLabel)
      Me.Controls.Add(Me.HeaderLabel)
      Me.Controls.Add(Me.PictureBox)
      Me.Controls.Add(Me.lblBorder)
      Me.Name = "HeaderPanel"
      Me.Size = New System.Drawing.Size(381, 67)
      CType(Me.PictureBox, System.ComponentModel.ISupportInitialize).EndInit()
      Me.ResumeLayout(False)
      Me.PerformLayout()

   End Sub
   Friend WithEvents lblBorder As System.Windows.Forms.Label
   Friend WithEvents PictureBox As System.Windows.Forms.PictureBox
   Friend WithEvents HeaderLabel As System.Windows.Forms.Label
   Friend WithEvents SubTextLabel As System.Windows.Forms.Label

#End Region

End Class
