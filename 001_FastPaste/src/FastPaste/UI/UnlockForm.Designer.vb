Namespace FastPaste.UI
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UnlockForm
    Inherits AbstractForm

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.ToolTipMain = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnUnlock = New System.Windows.Forms.Button
        Me.btnPurchase = New System.Windows.Forms.Button
        Me.btnClose = New System.Windows.Forms.Button
        Me.lblValue = New System.Windows.Forms.Label
        Me.txtCode = New PlaceholderTextBox
        Me.FormHeader = New HeaderPanel
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel
        Me.FormFooter1 = New BottomBorderPanel
        Me.TableLayoutPanel1.SuspendLayout()
        Me.FlowLayoutPanel1.SuspendLayout()
        Me.FormFooter1.Content.SuspendLayout()
        Me.FormFooter1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolTipMain
        '
        Me.ToolTipMain.AutoPopDelay = 30000
        Me.ToolTipMain.InitialDelay = 600
        Me.ToolTipMain.IsBalloon = True
        Me.ToolTipMain.ReshowDelay = 100
        '
        'btnUnlock
        '
        Me.btnUnlock.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnUnlock.AutoSize = True
        Me.btnUnlock.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnUnlock.BackColor = System.Drawing.SystemColors.Control
        Me.btnUnlock.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnUnlock.Enabled = False
        Me.btnUnlock.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.btnUnlock.Image = My.Resources.Resources.Unlocked_16
        Me.btnUnlock.Location = New System.Drawing.Point(158, 12)
        Me.btnUnlock.Margin = New System.Windows.Forms.Padding(12)
        Me.btnUnlock.MinimumSize = New System.Drawing.Size(100, 27)
        Me.btnUnlock.Name = "btnUnlock"
        Me.btnUnlock.Padding = New System.Windows.Forms.Padding(10, 2, 3, 2)
        Me.btnUnlock.Size = New System.Drawing.Size(100, 32)
        Me.btnUnlock.TabIndex = 1
        Me.btnUnlock.Text = "Unlock"
        Me.btnUnlock.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ToolTipMain.SetToolTip(Me.btnUnlock, "Unlock Fast Paste now")
        Me.btnUnlock.UseVisualStyleBackColor = True
        '
        'btnPurchase
        '
        Me.btnPurchase.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnPurchase.AutoSize = True
        Me.btnPurchase.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnPurchase.BackColor = System.Drawing.SystemColors.Control
        Me.btnPurchase.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.btnPurchase.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnPurchase.Image = My.Resources.Resources.Credit_Cards_16
        Me.btnPurchase.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnPurchase.Location = New System.Drawing.Point(270, 12)
        Me.btnPurchase.Margin = New System.Windows.Forms.Padding(0, 12, 12, 12)
        Me.btnPurchase.MinimumSize = New System.Drawing.Size(100, 27)
        Me.btnPurchase.Name = "btnPurchase"
        Me.btnPurchase.Padding = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.btnPurchase.Size = New System.Drawing.Size(100, 32)
        Me.btnPurchase.TabIndex = 2
        Me.btnPurchase.Text = "Purchase"
        Me.btnPurchase.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnPurchase.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ToolTipMain.SetToolTip(Me.btnPurchase, "Purchase your license to Fast Paste")
        Me.btnPurchase.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnClose.AutoSize = True
        Me.btnClose.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnClose.BackColor = System.Drawing.SystemColors.Control
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.btnClose.Location = New System.Drawing.Point(382, 12)
        Me.btnClose.Margin = New System.Windows.Forms.Padding(0, 12, 12, 12)
        Me.btnClose.MinimumSize = New System.Drawing.Size(100, 27)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Padding = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.btnClose.Size = New System.Drawing.Size(100, 32)
        Me.btnClose.TabIndex = 3
        Me.btnClose.Text = "Close"
        Me.btnClose.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'lblValue
        '
        Me.lblValue.AutoEllipsis = True
        Me.lblValue.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblValue.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblValue.Location = New System.Drawing.Point(10, 10)
        Me.lblValue.Margin = New System.Windows.Forms.Padding(10, 10, 10, 5)
        Me.lblValue.MaximumSize = New System.Drawing.Size(350, 300)
        Me.lblValue.Name = "lblValue"
        Me.lblValue.Size = New System.Drawing.Size(298, 20)
        Me.lblValue.TabIndex = 0
        Me.lblValue.Text = "Enter your unlock code below then click Unlock to continue"
        Me.lblValue.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtCode
        '
        Me.txtCode.AcceptsReturn = True
        Me.txtCode.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.txtCode.Font = New System.Drawing.Font("Segoe UI Light", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtCode.Location = New System.Drawing.Point(10, 40)
        Me.txtCode.Margin = New System.Windows.Forms.Padding(10, 5, 10, 10)
        Me.txtCode.Multiline = True
        Me.txtCode.Name = "txtCode"
        Me.txtCode.Placeholder = Nothing
        Me.txtCode.Size = New System.Drawing.Size(474, 112)
        Me.txtCode.TabIndex = 0
        '
        'FormHeader
        '
        Me.FormHeader.BackColor = System.Drawing.Color.White
        Me.FormHeader.Dock = System.Windows.Forms.DockStyle.Top
        Me.FormHeader.HeaderText = "Unlock Fast Paste"
        Me.FormHeader.Location = New System.Drawing.Point(0, 0)
        Me.FormHeader.Name = "FormHeader"
        Me.FormHeader.Picture = My.Resources.Resources.Unlocked_48
        Me.FormHeader.Size = New System.Drawing.Size(494, 103)
        Me.FormHeader.SubText = "Enter the code you received in the welcome email to unlock Fast Paste."
        Me.FormHeader.TabIndex = 98
        Me.FormHeader.TabStop = False
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.lblValue, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.txtCode, 0, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 103)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(494, 162)
        Me.TableLayoutPanel1.TabIndex = 99
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.AutoSize = True
        Me.FlowLayoutPanel1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.FlowLayoutPanel1.Controls.Add(Me.btnClose)
        Me.FlowLayoutPanel1.Controls.Add(Me.btnPurchase)
        Me.FlowLayoutPanel1.Controls.Add(Me.btnUnlock)
        Me.FlowLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowLayoutPanel1.FlowDirection = System.Windows.Forms.FlowDirection.RightToLeft
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.FlowLayoutPanel1.Margin = New System.Windows.Forms.Padding(0)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(494, 56)
        Me.FlowLayoutPanel1.TabIndex = 2
        '
        'FormFooter1
        '
        Me.FormFooter1.AutoSize = True
        Me.FormFooter1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.FormFooter1.BackColor = System.Drawing.SystemColors.ControlLightLight
        '
        'FormFooter1.Content
        '
        Me.FormFooter1.Content.AutoSize = True
        Me.FormFooter1.Content.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.FormFooter1.Content.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.FormFooter1.Content.Controls.Add(Me.FlowLayoutPanel1)
        Me.FormFooter1.Content.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FormFooter1.Content.Location = New System.Drawing.Point(0, 1)
        Me.FormFooter1.Content.Margin = New System.Windows.Forms.Padding(0, 1, 0, 0)
        Me.FormFooter1.Content.Name = "Content"
        Me.FormFooter1.Content.Size = New System.Drawing.Size(494, 56)
        Me.FormFooter1.Content.TabIndex = 15
        Me.FormFooter1.ContentPanel = Me.FormFooter1.Content
        Me.FormFooter1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.FormFooter1.Location = New System.Drawing.Point(0, 265)
        Me.FormFooter1.Name = "FormFooter1"
        Me.FormFooter1.Size = New System.Drawing.Size(494, 57)
        Me.FormFooter1.TabIndex = 100
        Me.FormFooter1.TabStop = False
        '
        'UnlockForm
        '
        Me.AcceptButton = Me.btnUnlock
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnClose
        Me.ClientSize = New System.Drawing.Size(494, 322)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.FormFooter1)
        Me.Controls.Add(Me.FormHeader)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(450, 300)
        Me.Name = "UnlockForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Unlock Fast Paste"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.FlowLayoutPanel1.PerformLayout()
        Me.FormFooter1.Content.ResumeLayout(False)
        Me.FormFooter1.Content.PerformLayout()
        Me.FormFooter1.ResumeLayout(False)
        Me.FormFooter1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblValue As System.Windows.Forms.Label
    Friend WithEvents txtCode As PlaceholderTextBox
    Friend WithEvents btnUnlock As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnPurchase As System.Windows.Forms.Button
    Friend WithEvents ToolTipMain As System.Windows.Forms.ToolTip
    Friend WithEvents FormHeader As HeaderPanel
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents FlowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents FormFooter1 As BottomBorderPanel
End Class
End Namespace
