Namespace FastPaste.UI
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ContactForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ContactForm))
        Me.btnSend = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.lblName = New System.Windows.Forms.Label()
        Me.lblEmailAddress = New System.Windows.Forms.Label()
        Me.txtName = New Global.PlaceholderTextBox()
        Me.txtEmail = New Global.PlaceholderTextBox()
        Me.txtMessage = New System.Windows.Forms.TextBox()
        Me.lblSupportSection = New System.Windows.Forms.LinkLabel()
        Me.FormHeader = New Global.HeaderPanel()
        Dim FormLayoutTable As System.Windows.Forms.TableLayoutPanel = New System.Windows.Forms.TableLayoutPanel()
        Dim FlowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel = New System.Windows.Forms.FlowLayoutPanel()
        FormLayoutTable.SuspendLayout()
        FlowLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnSend
        '
        Me.btnSend.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnSend.AutoSize = True
        Me.btnSend.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnSend.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.btnSend.Image = My.Resources.Resources.Mail_16
        Me.btnSend.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSend.Location = New System.Drawing.Point(10, 10)
        Me.btnSend.Margin = New System.Windows.Forms.Padding(10)
        Me.btnSend.MinimumSize = New System.Drawing.Size(108, 35)
        Me.btnSend.Name = "btnSend"
        Me.btnSend.Padding = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.btnSend.Size = New System.Drawing.Size(108, 35)
        Me.btnSend.TabIndex = 6
        Me.btnSend.Text = "Send"
        Me.btnSend.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnCancel.AutoSize = True
        Me.btnCancel.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.btnCancel.Location = New System.Drawing.Point(128, 10)
        Me.btnCancel.Margin = New System.Windows.Forms.Padding(0, 10, 10, 10)
        Me.btnCancel.MinimumSize = New System.Drawing.Size(108, 35)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Padding = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.btnCancel.Size = New System.Drawing.Size(108, 35)
        Me.btnCancel.TabIndex = 7
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'FormLayoutTable
        '
        FormLayoutTable.ColumnCount = 2
        FormLayoutTable.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        FormLayoutTable.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        FormLayoutTable.Controls.Add(Me.lblName, 0, 0)
        FormLayoutTable.Controls.Add(Me.lblEmailAddress, 0, 1)
        FormLayoutTable.Controls.Add(Me.txtName, 1, 0)
        FormLayoutTable.Controls.Add(Me.txtEmail, 1, 1)
        FormLayoutTable.Controls.Add(Me.txtMessage, 0, 2)
        FormLayoutTable.Controls.Add(FlowLayoutPanel1, 0, 3)
        FormLayoutTable.Dock = System.Windows.Forms.DockStyle.Fill
        FormLayoutTable.Location = New System.Drawing.Point(0, 103)
        FormLayoutTable.Name = "FormLayoutTable"
        FormLayoutTable.RowCount = 4
        FormLayoutTable.RowStyles.Add(New System.Windows.Forms.RowStyle())
        FormLayoutTable.RowStyles.Add(New System.Windows.Forms.RowStyle())
        FormLayoutTable.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        FormLayoutTable.RowStyles.Add(New System.Windows.Forms.RowStyle())
        FormLayoutTable.Size = New System.Drawing.Size(514, 309)
        FormLayoutTable.TabIndex = 100
        '
        'lblName
        '
        Me.lblName.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblName.AutoSize = True
        Me.lblName.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblName.Location = New System.Drawing.Point(10, 11)
        Me.lblName.Margin = New System.Windows.Forms.Padding(10, 10, 0, 5)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(91, 20)
        Me.lblName.TabIndex = 0
        Me.lblName.Text = "Your Name:"
        '
        'lblEmailAddress
        '
        Me.lblEmailAddress.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblEmailAddress.AutoSize = True
        Me.lblEmailAddress.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblEmailAddress.Location = New System.Drawing.Point(10, 44)
        Me.lblEmailAddress.Margin = New System.Windows.Forms.Padding(10, 5, 0, 5)
        Me.lblEmailAddress.Name = "lblEmailAddress"
        Me.lblEmailAddress.Size = New System.Drawing.Size(148, 20)
        Me.lblEmailAddress.TabIndex = 2
        Me.lblEmailAddress.Text = "Your E-mail Address:"
        '
        'txtName
        '
        Me.txtName.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtName.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtName.Location = New System.Drawing.Point(161, 10)
        Me.txtName.Margin = New System.Windows.Forms.Padding(3, 10, 10, 5)
        Me.txtName.Name = "txtName"
        Me.txtName.Placeholder = Nothing
        Me.txtName.Size = New System.Drawing.Size(346, 23)
        Me.txtName.TabIndex = 1
        '
        'txtEmail
        '
        Me.txtEmail.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtEmail.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtEmail.Location = New System.Drawing.Point(161, 43)
        Me.txtEmail.Margin = New System.Windows.Forms.Padding(3, 5, 10, 5)
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.Placeholder = Nothing
        Me.txtEmail.Size = New System.Drawing.Size(346, 23)
        Me.txtEmail.TabIndex = 3
        '
        'txtMessage
        '
        Me.txtMessage.AcceptsReturn = True
        Me.txtMessage.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        FormLayoutTable.SetColumnSpan(Me.txtMessage, 2)
        Me.txtMessage.Font = New System.Drawing.Font("Opensans", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtMessage.Location = New System.Drawing.Point(10, 76)
        Me.txtMessage.Margin = New System.Windows.Forms.Padding(10, 5, 10, 0)
        Me.txtMessage.Multiline = True
        Me.txtMessage.Name = "txtMessage"
        Me.txtMessage.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtMessage.Size = New System.Drawing.Size(497, 178)
        Me.txtMessage.TabIndex = 5
        '
        'FlowLayoutPanel1
        '
        FlowLayoutPanel1.AutoSize = True
        FlowLayoutPanel1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        FormLayoutTable.SetColumnSpan(FlowLayoutPanel1, 2)
        FlowLayoutPanel1.Controls.Add(Me.btnSend)
        FlowLayoutPanel1.Controls.Add(Me.btnCancel)
        FlowLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        FlowLayoutPanel1.Location = New System.Drawing.Point(0, 254)
        FlowLayoutPanel1.Margin = New System.Windows.Forms.Padding(0)
        FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        FlowLayoutPanel1.Size = New System.Drawing.Size(517, 55)
        FlowLayoutPanel1.TabIndex = 6
        '
        'lblSupportSection
        '
        Me.lblSupportSection.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSupportSection.AutoSize = True
        Me.lblSupportSection.BackColor = System.Drawing.Color.White
        Me.lblSupportSection.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblSupportSection.Location = New System.Drawing.Point(371, 7)
        Me.lblSupportSection.Name = "lblSupportSection"
        Me.lblSupportSection.Size = New System.Drawing.Size(133, 18)
        Me.lblSupportSection.TabIndex = 1000
        Me.lblSupportSection.TabStop = True
        Me.lblSupportSection.Text = "Visit Support Section"
        '
        'FormHeader
        '
        Me.FormHeader.BackColor = System.Drawing.Color.White
        Me.FormHeader.Dock = System.Windows.Forms.DockStyle.Top
        Me.FormHeader.HeaderText = "Contact Us"
        Me.FormHeader.Location = New System.Drawing.Point(0, 0)
        Me.FormHeader.Name = "FormHeader"
        Me.FormHeader.Picture = My.Resources.Resources.Send_Mail_48
        Me.FormHeader.Size = New System.Drawing.Size(514, 103)
        Me.FormHeader.SubText = resources.GetString("FormHeader.SubText")
        Me.FormHeader.TabIndex = 99
        Me.FormHeader.TabStop = False
        '
        'ContactForm
        '
        Me.AcceptButton = Me.btnSend
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(514, 412)
        Me.Controls.Add(FormLayoutTable)
        Me.Controls.Add(Me.lblSupportSection)
        Me.Controls.Add(Me.FormHeader)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(530, 450)
        Me.Name = "ContactForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Contact Us"
        FormLayoutTable.ResumeLayout(False)
        FormLayoutTable.PerformLayout()
        FlowLayoutPanel1.ResumeLayout(False)
        FlowLayoutPanel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblEmailAddress As System.Windows.Forms.Label
    Friend WithEvents lblName As System.Windows.Forms.Label
    Friend WithEvents txtName As Global.PlaceholderTextBox
    Friend WithEvents txtEmail As Global.PlaceholderTextBox
    Friend WithEvents txtMessage As System.Windows.Forms.TextBox
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnSend As System.Windows.Forms.Button
    Friend WithEvents FormHeader As Global.HeaderPanel
    Friend WithEvents lblSupportSection As System.Windows.Forms.LinkLabel
End Class
End Namespace
