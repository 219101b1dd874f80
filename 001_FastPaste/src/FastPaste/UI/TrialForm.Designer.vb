Namespace FastPaste.UI
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TrialForm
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
        Me.components = New System.ComponentModel.Container()
        Dim TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
        Dim FlowLayoutPanel2 As System.Windows.Forms.FlowLayoutPanel
        Dim Panel1 As System.Windows.Forms.Panel
        Dim FlowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(TrialForm))
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.picTestimonial = New System.Windows.Forms.PictureBox()
        Me.lblDaysLeft = New System.Windows.Forms.Label()
        Me.lblOrderingHelp = New System.Windows.Forms.LinkLabel()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.btnPurchase = New System.Windows.Forms.Button()
        Me.btnUnlock = New System.Windows.Forms.Button()
        Me.btnContact = New System.Windows.Forms.Button()
        Me.btnContinue = New Tellenia.Forms.Controls.SplitButton()
        Me.cmTrialEditions = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuStandard = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProfessional = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolTipMain = New System.Windows.Forms.ToolTip(Me.components)
        Me.tmrTopMostInsurance = New System.Windows.Forms.Timer(Me.components)
        TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        FlowLayoutPanel2 = New System.Windows.Forms.FlowLayoutPanel()
        Panel1 = New System.Windows.Forms.Panel()
        FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        CType(Me.picTestimonial, System.ComponentModel.ISupportInitialize).BeginInit()
        FlowLayoutPanel2.SuspendLayout()
        Panel1.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        FlowLayoutPanel1.SuspendLayout()
        Me.cmTrialEditions.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        TableLayoutPanel1.AutoSize = True
        TableLayoutPanel1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        TableLayoutPanel1.ColumnCount = 1
        TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 568.0!))
        TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel2, 0, 0)
        TableLayoutPanel1.Controls.Add(Panel1, 0, 1)
        TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(0)
        TableLayoutPanel1.Name = "TableLayoutPanel1"
        TableLayoutPanel1.RowCount = 2
        TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 388.0!))
        TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        TableLayoutPanel1.Size = New System.Drawing.Size(568, 446)
        TableLayoutPanel1.TabIndex = 1009
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.AutoSize = True
        Me.TableLayoutPanel2.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel2.BackgroundImage = CType(resources.GetObject("TableLayoutPanel2.BackgroundImage"), System.Drawing.Image)
        Me.TableLayoutPanel2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.TableLayoutPanel2.ColumnCount = 1
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.picTestimonial, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(FlowLayoutPanel2, 0, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel2.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 2
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 145.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(568, 388)
        Me.TableLayoutPanel2.TabIndex = 1
        '
        'picTestimonial
        '
        Me.picTestimonial.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.picTestimonial.BackColor = System.Drawing.Color.White
        Me.picTestimonial.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.picTestimonial.Location = New System.Drawing.Point(299, 248)
        Me.picTestimonial.Margin = New System.Windows.Forms.Padding(0, 0, 7, 0)
        Me.picTestimonial.Name = "picTestimonial"
        Me.picTestimonial.Size = New System.Drawing.Size(262, 135)
        Me.picTestimonial.TabIndex = 1008
        Me.picTestimonial.TabStop = False
        '
        'FlowLayoutPanel2
        '
        FlowLayoutPanel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        FlowLayoutPanel2.AutoSize = True
        FlowLayoutPanel2.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        FlowLayoutPanel2.BackColor = System.Drawing.Color.Transparent
        FlowLayoutPanel2.Controls.Add(Me.lblDaysLeft)
        FlowLayoutPanel2.Controls.Add(Me.lblOrderingHelp)
        FlowLayoutPanel2.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        FlowLayoutPanel2.Location = New System.Drawing.Point(361, 7)
        FlowLayoutPanel2.Margin = New System.Windows.Forms.Padding(0, 7, 7, 0)
        FlowLayoutPanel2.Name = "FlowLayoutPanel2"
        FlowLayoutPanel2.Size = New System.Drawing.Size(200, 236)
        FlowLayoutPanel2.TabIndex = 1009
        '
        'lblDaysLeft
        '
        Me.lblDaysLeft.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.lblDaysLeft.BackColor = System.Drawing.Color.Transparent
        Me.lblDaysLeft.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblDaysLeft.Location = New System.Drawing.Point(0, 0)
        Me.lblDaysLeft.Margin = New System.Windows.Forms.Padding(0)
        Me.lblDaysLeft.Name = "lblDaysLeft"
        Me.lblDaysLeft.Size = New System.Drawing.Size(200, 18)
        Me.lblDaysLeft.TabIndex = 5
        Me.lblDaysLeft.Text = "7 Days Left"
        Me.lblDaysLeft.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblOrderingHelp
        '
        Me.lblOrderingHelp.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.lblOrderingHelp.AutoSize = True
        Me.lblOrderingHelp.BackColor = System.Drawing.Color.Transparent
        Me.lblOrderingHelp.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblOrderingHelp.Location = New System.Drawing.Point(39, 21)
        Me.lblOrderingHelp.Margin = New System.Windows.Forms.Padding(0, 3, 0, 0)
        Me.lblOrderingHelp.Name = "lblOrderingHelp"
        Me.lblOrderingHelp.Size = New System.Drawing.Size(161, 18)
        Me.lblOrderingHelp.TabIndex = 5000
        Me.lblOrderingHelp.TabStop = True
        Me.lblOrderingHelp.Text = "Need Help? Visit the Support Site"
        '
        'Panel1
        '
        Panel1.AutoSize = True
        Panel1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Panel1.Controls.Add(Me.TableLayoutPanel3)
        Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Panel1.Location = New System.Drawing.Point(0, 388)
        Panel1.Margin = New System.Windows.Forms.Padding(0)
        Panel1.Name = "Panel1"
        Panel1.Size = New System.Drawing.Size(568, 58)
        Panel1.TabIndex = 2
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.AutoSize = True
        Me.TableLayoutPanel3.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel3.ColumnCount = 2
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.Controls.Add(FlowLayoutPanel1, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.btnContinue, 1, 0)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 1
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(568, 58)
        Me.TableLayoutPanel3.TabIndex = 2
        '
        'FlowLayoutPanel1
        '
        FlowLayoutPanel1.Anchor = System.Windows.Forms.AnchorStyles.Left
        FlowLayoutPanel1.AutoSize = True
        FlowLayoutPanel1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        FlowLayoutPanel1.Controls.Add(Me.btnPurchase)
        FlowLayoutPanel1.Controls.Add(Me.btnUnlock)
        FlowLayoutPanel1.Controls.Add(Me.btnContact)
        FlowLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        FlowLayoutPanel1.Margin = New System.Windows.Forms.Padding(0)
        FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        FlowLayoutPanel1.Size = New System.Drawing.Size(425, 58)
        FlowLayoutPanel1.TabIndex = 0
        FlowLayoutPanel1.WrapContents = False
        '
        'btnPurchase
        '
        Me.btnPurchase.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnPurchase.AutoSize = True
        Me.btnPurchase.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnPurchase.BackColor = System.Drawing.SystemColors.Control
        Me.btnPurchase.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.btnPurchase.ForeColor = System.Drawing.Color.Black
        Me.btnPurchase.Image = CType(resources.GetObject("btnPurchase.Image"), System.Drawing.Image)
        Me.btnPurchase.Location = New System.Drawing.Point(12, 12)
        Me.btnPurchase.Margin = New System.Windows.Forms.Padding(12, 12, 0, 12)
        Me.btnPurchase.MinimumSize = New System.Drawing.Size(128, 34)
        Me.btnPurchase.Name = "btnPurchase"
        Me.btnPurchase.Padding = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.btnPurchase.Size = New System.Drawing.Size(128, 34)
        Me.btnPurchase.TabIndex = 1
        Me.btnPurchase.Text = "Purchase"
        Me.btnPurchase.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnPurchase.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ToolTipMain.SetToolTip(Me.btnPurchase, "Send us your official purchase order and get a registered copy of FastPaste by em" & _
        "ail.")
        Me.btnPurchase.UseVisualStyleBackColor = True
        '
        'btnUnlock
        '
        Me.btnUnlock.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnUnlock.AutoSize = True
        Me.btnUnlock.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnUnlock.BackColor = System.Drawing.SystemColors.Control
        Me.btnUnlock.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.btnUnlock.Image = CType(resources.GetObject("btnUnlock.Image"), System.Drawing.Image)
        Me.btnUnlock.Location = New System.Drawing.Point(152, 12)
        Me.btnUnlock.Margin = New System.Windows.Forms.Padding(12, 12, 0, 12)
        Me.btnUnlock.MinimumSize = New System.Drawing.Size(128, 34)
        Me.btnUnlock.Name = "btnUnlock"
        Me.btnUnlock.Padding = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.btnUnlock.Size = New System.Drawing.Size(131, 34)
        Me.btnUnlock.TabIndex = 2
        Me.btnUnlock.Text = "Unlock"
        Me.btnUnlock.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnUnlock.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ToolTipMain.SetToolTip(Me.btnUnlock, "Already purchased? Enter your registration information here.")
        Me.btnUnlock.UseVisualStyleBackColor = True
        '
        'btnContact
        '
        Me.btnContact.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnContact.AutoSize = True
        Me.btnContact.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnContact.BackColor = System.Drawing.SystemColors.Control
        Me.btnContact.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.btnContact.Image = CType(resources.GetObject("btnContact.Image"), System.Drawing.Image)
        Me.btnContact.Location = New System.Drawing.Point(295, 12)
        Me.btnContact.Margin = New System.Windows.Forms.Padding(12)
        Me.btnContact.MinimumSize = New System.Drawing.Size(128, 34)
        Me.btnContact.Name = "btnContact"
        Me.btnContact.Padding = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.btnContact.Size = New System.Drawing.Size(128, 34)
        Me.btnContact.TabIndex = 3
        Me.btnContact.Text = "Contact"
        Me.btnContact.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnContact.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ToolTipMain.SetToolTip(Me.btnContact, "Contact us with any inquiries you have beyond our online help documentation.")
        Me.btnContact.UseVisualStyleBackColor = True
        '
        'btnContinue
        '
        Me.btnContinue.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnContinue.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnContinue.ContextMenuStrip = Me.cmTrialEditions
        Me.btnContinue.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnContinue.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.btnContinue.Location = New System.Drawing.Point(437, 12)
        Me.btnContinue.Margin = New System.Windows.Forms.Padding(12)
        Me.btnContinue.Name = "btnContinue"
        Me.btnContinue.Padding = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.btnContinue.Size = New System.Drawing.Size(119, 34)
        Me.btnContinue.SplitGlyphScaling = CType(1.333!, Single)
        Me.btnContinue.SplitImageList = Nothing
        Me.btnContinue.TabIndex = 0
        Me.btnContinue.Text = "Continue"
        Me.ToolTipMain.SetToolTip(Me.btnContinue, "Continue with your trial and enjoy your 14 day limited edition of FastPaste.")
        '
        'cmTrialEditions
        '
        Me.cmTrialEditions.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuStandard, Me.mnuProfessional})
        Me.cmTrialEditions.Name = "cmTrialEditions"
        Me.cmTrialEditions.Size = New System.Drawing.Size(189, 70)
        '
        'mnuStandard
        '
        Me.mnuStandard.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.mnuStandard.Name = "mnuStandard"
        Me.mnuStandard.Size = New System.Drawing.Size(188, 22)
        Me.mnuStandard.Text = "Standard Edition"
        '
        'mnuProfessional
        '
        Me.mnuProfessional.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.mnuProfessional.Name = "mnuProfessional"
        Me.mnuProfessional.Size = New System.Drawing.Size(188, 22)
        Me.mnuProfessional.Text = "Professional Edition"
        '
        'ToolTipMain
        '
        Me.ToolTipMain.AutoPopDelay = 30000
        Me.ToolTipMain.InitialDelay = 600
        Me.ToolTipMain.IsBalloon = True
        Me.ToolTipMain.ReshowDelay = 100
        '
        'tmrTopMostInsurance
        '
        Me.tmrTopMostInsurance.Interval = 2000
        '
        'TrialForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ClientSize = New System.Drawing.Size(568, 446)
        Me.Controls.Add(TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "TrialForm"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.[Hide]
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Limited Edition Preview"
        Me.TopMost = True
        TableLayoutPanel1.ResumeLayout(False)
        TableLayoutPanel1.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        CType(Me.picTestimonial, System.ComponentModel.ISupportInitialize).EndInit()
        FlowLayoutPanel2.ResumeLayout(False)
        FlowLayoutPanel2.PerformLayout()
        Panel1.ResumeLayout(False)
        Panel1.PerformLayout()
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        FlowLayoutPanel1.ResumeLayout(False)
        FlowLayoutPanel1.PerformLayout()
        Me.cmTrialEditions.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblDaysLeft As System.Windows.Forms.Label
    Friend WithEvents btnContact As System.Windows.Forms.Button
    Friend WithEvents btnPurchase As System.Windows.Forms.Button
    Friend WithEvents btnUnlock As System.Windows.Forms.Button
    Friend WithEvents picTestimonial As System.Windows.Forms.PictureBox
    Friend WithEvents ToolTipMain As System.Windows.Forms.ToolTip
    Friend WithEvents btnContinue As Tellenia.Forms.Controls.SplitButton
    Friend WithEvents cmTrialEditions As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnuStandard As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuProfessional As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tmrTopMostInsurance As System.Windows.Forms.Timer
    Friend WithEvents lblOrderingHelp As System.Windows.Forms.LinkLabel
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
End Class
End Namespace
