<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BottomBorderPanel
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
      Me.ContentPanel = New System.Windows.Forms.Panel()
      Me.SuspendLayout()
      '
      'lblBorder
      '
      Me.lblBorder.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
      Me.lblBorder.Dock = System.Windows.Forms.DockStyle.Top
      Me.lblBorder.Location = New System.Drawing.Point(0, 0)
      Me.lblBorder.Name = "lblBorder"
      Me.lblBorder.Size = New System.Drawing.Size(381, 1)
      Me.lblBorder.TabIndex = 14
      '
      'ContentPanel
      '
      Me.ContentPanel.BackColor = System.Drawing.SystemColors.Control
      Me.ContentPanel.Dock = System.Windows.Forms.DockStyle.Fill
      Me.ContentPanel.Location = New System.Drawing.Point(0, 1)
      Me.ContentPanel.Margin = New System.Windows.Forms.Padding(0, 1, 0, 0)
      Me.ContentPanel.Name = "ContentPanel"
      Me.ContentPanel.Size = New System.Drawing.Size(381, 67)
      Me.ContentPanel.TabIndex = 15
      '
      'BottomBorderPanel
      '
      Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
      Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
      Me.BackColor = System.Drawing.SystemColors.ControlLightLight
      Me.Controls.Add(Me.ContentPanel)
      Me.Controls.Add(Me.lblBorder)
      Me.Name = "BottomBorderPanel"
      Me.Size = New System.Drawing.Size(381, 68)
      Me.ResumeLayout(False)

   End Sub
   Friend WithEvents lblBorder As System.Windows.Forms.Label
   Public WithEvents ContentPanel As System.Windows.Forms.Panel

#End Region

End Class
