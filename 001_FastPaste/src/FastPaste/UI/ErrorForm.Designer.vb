Namespace FastPaste.UI
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ErrorForm
    Inherits System.Windows.Forms.Form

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
        Me.components = New System.ComponentModel.Container()
        Me.lblReport = New System.Windows.Forms.Label()
        Me.txtReport = New PlaceholderTextBox()
        Me.btnCopyToClipboard = New System.Windows.Forms.Button()
        Me.lblEmailAddress = New System.Windows.Forms.Label()
        Me.txtEmail = New PlaceholderTextBox()
        Me.lblDebugInfo = New System.Windows.Forms.LinkLabel()
        Me.FormFooter1 = New BottomBorderPanel()
        Me.btnSubmit = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.chkExit = New System.Windows.Forms.CheckBox()
        Me.chkRestart = New System.Windows.Forms.CheckBox()
        Me.FormHeader = New HeaderPanel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ToolTipMain = New System.Windows.Forms.ToolTip(Me.components)
        Dim TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
        Dim FlowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel
        TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        TableLayoutPanel1.SuspendLayout()
        Me.FormFooter1.Content.SuspendLayout()
        Me.FormFooter1.SuspendLayout()
        FlowLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        TableLayoutPanel1.ColumnCount = 2
        TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        TableLayoutPanel1.Controls.Add(Me.lblReport, 0, 0)
        TableLayoutPanel1.Controls.Add(Me.txtReport, 0, 1)
        TableLayoutPanel1.Controls.Add(Me.btnCopyToClipboard, 1, 4)
        TableLayoutPanel1.Controls.Add(Me.lblEmailAddress, 0, 2)
        TableLayoutPanel1.Controls.Add(Me.txtEmail, 0, 3)
        TableLayoutPanel1.Controls.Add(Me.lblDebugInfo, 0, 4)
        TableLayoutPanel1.Controls.Add(Me.FormFooter1, 0, 5)
        TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        TableLayoutPanel1.Location = New System.Drawing.Point(0, 67)
        TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(0)
        TableLayoutPanel1.Name = "TableLayoutPanel1"
        TableLayoutPanel1.RowCount = 6
        TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        TableLayoutPanel1.Size = New System.Drawing.Size(504, 335)
        TableLayoutPanel1.TabIndex = 99
        '
        'lblReport
        '
        Me.lblReport.AutoSize = True
        TableLayoutPanel1.SetColumnSpan(Me.lblReport, 2)
        Me.lblReport.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblReport.Location = New System.Drawing.Point(10, 10)
        Me.lblReport.Margin = New System.Windows.Forms.Padding(10, 10, 10, 0)
        Me.lblReport.Name = "lblReport"
        Me.lblReport.Size = New System.Drawing.Size(389, 18)
        Me.lblReport.TabIndex = 0
        Me.lblReport.Text = "Please provide a brief description of what you consider the cause of this error." &
    ""
        '
        'txtReport
        '
        Me.txtReport.AcceptsReturn = True
        Me.txtReport.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        TableLayoutPanel1.SetColumnSpan(Me.txtReport, 2)
        Me.txtReport.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtReport.Location = New System.Drawing.Point(10, 33)
        Me.txtReport.Margin = New System.Windows.Forms.Padding(10, 5, 10, 5)
        Me.txtReport.Multiline = True
        Me.txtReport.Name = "txtReport"
        Me.txtReport.Placeholder = Nothing
        Me.txtReport.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtReport.Size = New System.Drawing.Size(484, 139)
        Me.txtReport.TabIndex = 1
        '
        'btnCopyToClipboard
        '
        Me.btnCopyToClipboard.Image = My.Resources.Resources.Copy_16
        Me.btnCopyToClipboard.Location = New System.Drawing.Point(468, 245)
        Me.btnCopyToClipboard.Margin = New System.Windows.Forms.Padding(0, 5, 10, 10)
        Me.btnCopyToClipboard.Name = "btnCopyToClipboard"
        Me.btnCopyToClipboard.Size = New System.Drawing.Size(26, 26)
        Me.btnCopyToClipboard.TabIndex = 5
        Me.ToolTipMain.SetToolTip(Me.btnCopyToClipboard, "Click here to copy the entire contents of this form to the clipboard.")
        Me.btnCopyToClipboard.UseVisualStyleBackColor = True
        '
        'lblEmailAddress
        '
        Me.lblEmailAddress.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblEmailAddress.AutoSize = True
        TableLayoutPanel1.SetColumnSpan(Me.lblEmailAddress, 2)
        Me.lblEmailAddress.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblEmailAddress.Location = New System.Drawing.Point(10, 187)
        Me.lblEmailAddress.Margin = New System.Windows.Forms.Padding(10, 10, 10, 0)
        Me.lblEmailAddress.Name = "lblEmailAddress"
        Me.lblEmailAddress.Size = New System.Drawing.Size(440, 18)
        Me.lblEmailAddress.TabIndex = 2
        Me.lblEmailAddress.Text = "Please provide your email address so that we can contact you (optional)."
        '
        'txtEmail
        '
        Me.txtEmail.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        TableLayoutPanel1.SetColumnSpan(Me.txtEmail, 2)
        Me.txtEmail.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtEmail.Location = New System.Drawing.Point(10, 210)
        Me.txtEmail.Margin = New System.Windows.Forms.Padding(10, 5, 10, 5)
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.Placeholder = "someone@example.com"
        Me.txtEmail.Size = New System.Drawing.Size(484, 25)
        Me.txtEmail.TabIndex = 3
        '
        'lblDebugInfo
        '
        Me.lblDebugInfo.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.lblDebugInfo.AutoSize = True
        Me.lblDebugInfo.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblDebugInfo.Location = New System.Drawing.Point(172, 250)
        Me.lblDebugInfo.Margin = New System.Windows.Forms.Padding(10, 5, 3, 10)
        Me.lblDebugInfo.Name = "lblDebugInfo"
        Me.lblDebugInfo.Size = New System.Drawing.Size(293, 16)
        Me.lblDebugInfo.TabIndex = 4
        Me.lblDebugInfo.TabStop = True
        Me.lblDebugInfo.Text = "View the debug information that will be reported."
        '
        'FormFooter1
        '
        Me.FormFooter1.AutoSize = True
        Me.FormFooter1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.FormFooter1.BackColor = System.Drawing.SystemColors.ControlLightLight
        TableLayoutPanel1.SetColumnSpan(Me.FormFooter1, 2)
        '
        'FormFooter1.Content
        '
        Me.FormFooter1.Content.AutoSize = True
        Me.FormFooter1.Content.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.FormFooter1.Content.BackColor = System.Drawing.SystemColors.Control
        Me.FormFooter1.Content.Controls.Add(FlowLayoutPanel1)
        Me.FormFooter1.Content.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FormFooter1.Content.Location = New System.Drawing.Point(0, 1)
        Me.FormFooter1.Content.Margin = New System.Windows.Forms.Padding(0, 1, 0, 0)
        Me.FormFooter1.Content.Name = "Content"
        Me.FormFooter1.Content.Size = New System.Drawing.Size(504, 53)
        Me.FormFooter1.Content.TabIndex = 15
        Me.FormFooter1.ContentPanel = Me.FormFooter1.Content
        Me.FormFooter1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FormFooter1.Location = New System.Drawing.Point(0, 281)
        Me.FormFooter1.Margin = New System.Windows.Forms.Padding(0)
        Me.FormFooter1.Name = "FormFooter1"
        Me.FormFooter1.Size = New System.Drawing.Size(504, 54)
        Me.FormFooter1.TabIndex = 6
        Me.FormFooter1.TabStop = False
        '
        'FlowLayoutPanel1
        '
        FlowLayoutPanel1.AutoSize = True
        FlowLayoutPanel1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        FlowLayoutPanel1.BackColor = System.Drawing.SystemColors.ControlLightLight
        FlowLayoutPanel1.Controls.Add(Me.btnSubmit)
        FlowLayoutPanel1.Controls.Add(Me.btnClose)
        FlowLayoutPanel1.Controls.Add(Me.chkExit)
        FlowLayoutPanel1.Controls.Add(Me.chkRestart)
        FlowLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        FlowLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        FlowLayoutPanel1.Margin = New System.Windows.Forms.Padding(0)
        FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        FlowLayoutPanel1.Size = New System.Drawing.Size(504, 53)
        FlowLayoutPanel1.TabIndex = 0
        '
        'btnSubmit
        '
        Me.btnSubmit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnSubmit.AutoSize = True
        Me.btnSubmit.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnSubmit.BackColor = System.Drawing.SystemColors.Control
        Me.btnSubmit.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.btnSubmit.Image = My.Resources.Resources.Mail_16
        Me.btnSubmit.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSubmit.Location = New System.Drawing.Point(10, 10)
        Me.btnSubmit.Margin = New System.Windows.Forms.Padding(10)
        Me.btnSubmit.MinimumSize = New System.Drawing.Size(121, 33)
        Me.btnSubmit.Name = "btnSubmit"
        Me.btnSubmit.Padding = New System.Windows.Forms.Padding(1, 0, 22, 0)
        Me.btnSubmit.Size = New System.Drawing.Size(121, 33)
        Me.btnSubmit.TabIndex = 6
        Me.btnSubmit.Text = "Submit"
        Me.btnSubmit.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnSubmit.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnClose.AutoSize = True
        Me.btnClose.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnClose.BackColor = System.Drawing.SystemColors.Control
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnClose.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.btnClose.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnClose.Location = New System.Drawing.Point(141, 10)
        Me.btnClose.Margin = New System.Windows.Forms.Padding(0, 10, 10, 10)
        Me.btnClose.MinimumSize = New System.Drawing.Size(121, 33)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(121, 33)
        Me.btnClose.TabIndex = 7
        Me.btnClose.Text = "Cancel"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'chkExit
        '
        Me.chkExit.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.chkExit.AutoSize = True
        Me.chkExit.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.chkExit.Location = New System.Drawing.Point(282, 17)
        Me.chkExit.Margin = New System.Windows.Forms.Padding(10, 10, 10, 7)
        Me.chkExit.Name = "chkExit"
        Me.chkExit.Size = New System.Drawing.Size(47, 22)
        Me.chkExit.TabIndex = 8
        Me.chkExit.Text = "Exit"
        Me.chkExit.UseVisualStyleBackColor = True
        Me.chkExit.Visible = False
        '
        'chkRestart
        '
        Me.chkRestart.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.chkRestart.AutoSize = True
        Me.chkRestart.Checked = True
        Me.chkRestart.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkRestart.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.chkRestart.Location = New System.Drawing.Point(339, 17)
        Me.chkRestart.Margin = New System.Windows.Forms.Padding(0, 10, 10, 7)
        Me.chkRestart.Name = "chkRestart"
        Me.chkRestart.Size = New System.Drawing.Size(116, 22)
        Me.chkRestart.TabIndex = 9
        Me.chkRestart.Text = "Restart application"
        Me.chkRestart.UseVisualStyleBackColor = True
        Me.chkRestart.Visible = False
        '
        'FormHeader
        '
        Me.FormHeader.BackColor = System.Drawing.Color.White
        Me.FormHeader.Dock = System.Windows.Forms.DockStyle.Top
        Me.FormHeader.HeaderText = "An Unexpected Error Has Occurred"
        Me.FormHeader.Location = New System.Drawing.Point(0, 0)
        Me.FormHeader.Name = "FormHeader"
        Me.FormHeader.Picture = My.Resources.Resources.Error_Round_Red_48
        Me.FormHeader.Size = New System.Drawing.Size(504, 67)
        Me.FormHeader.SubText = "Please contact support if this problem persists."
        Me.FormHeader.TabIndex = 97
        Me.FormHeader.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(14, 319)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(0, 13)
        Me.Label1.TabIndex = 98
        '
        'ToolTipMain
        '
        Me.ToolTipMain.AutoPopDelay = 30000
        Me.ToolTipMain.InitialDelay = 600
        Me.ToolTipMain.IsBalloon = True
        Me.ToolTipMain.ReshowDelay = 100
        '
        'ErrorForm
        '
        Me.AcceptButton = Me.btnSubmit
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(504, 402)
        Me.Controls.Add(TableLayoutPanel1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.FormHeader)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(510, 430)
        Me.Name = "ErrorForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Error"
        TableLayoutPanel1.ResumeLayout(False)
        TableLayoutPanel1.PerformLayout()
        Me.FormFooter1.Content.ResumeLayout(False)
        Me.FormFooter1.Content.PerformLayout()
        Me.FormFooter1.ResumeLayout(False)
        Me.FormFooter1.PerformLayout()
        FlowLayoutPanel1.ResumeLayout(False)
        FlowLayoutPanel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtReport As PlaceholderTextBox
    Friend WithEvents lblReport As System.Windows.Forms.Label
    Friend WithEvents lblDebugInfo As System.Windows.Forms.LinkLabel
    Friend WithEvents btnSubmit As Button
    Friend WithEvents txtEmail As PlaceholderTextBox
    Friend WithEvents lblEmailAddress As Label
    Friend WithEvents FormHeader As HeaderPanel
    Friend WithEvents chkRestart As CheckBox
    Friend WithEvents chkExit As CheckBox
    Friend WithEvents Label1 As Label
    Friend WithEvents btnCopyToClipboard As Button
    Friend WithEvents ToolTipMain As System.Windows.Forms.ToolTip
    Friend WithEvents btnClose As Button
    Friend WithEvents FormFooter1 As BottomBorderPanel
End Class
End Namespace
