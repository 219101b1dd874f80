Namespace FastPaste.UI
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AboutForm
    Inherits AbstractForm


    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing Then
                If components IsNot Nothing Then
                    components.Dispose()
                End If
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AboutForm))
        Me.lblProgramName = New System.Windows.Forms.Label()
        Me.lblVersion = New System.Windows.Forms.Label()
        Me.btnReregister = New System.Windows.Forms.Button()
        Me.lblInfo = New System.Windows.Forms.Label()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.lblFAQ = New System.Windows.Forms.LinkLabel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lnkTellenia = New System.Windows.Forms.LinkLabel()
        Me.lblQuote = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.lblRegisteredTo = New System.Windows.Forms.Label()
        Me.picLicense = New System.Windows.Forms.PictureBox()
        Me.ToolTipMain = New System.Windows.Forms.ToolTip(Me.components)
        Dim TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
        TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Dim TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
        TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        TableLayoutPanel1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        TableLayoutPanel2.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        CType(Me.picLicense, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        TableLayoutPanel1.AutoSize = True
        TableLayoutPanel1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        TableLayoutPanel1.ColumnCount = 3
        TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        TableLayoutPanel1.Controls.Add(Me.lblProgramName, 1, 0)
        TableLayoutPanel1.Controls.Add(Me.lblVersion, 1, 1)
        TableLayoutPanel1.Controls.Add(Me.btnReregister, 1, 5)
        TableLayoutPanel1.Controls.Add(Me.lblInfo, 1, 2)
        TableLayoutPanel1.Controls.Add(Me.btnClose, 2, 5)
        TableLayoutPanel1.Controls.Add(Me.lblFAQ, 1, 3)
        TableLayoutPanel1.Controls.Add(Me.Panel1, 0, 0)
        TableLayoutPanel1.Controls.Add(Me.Panel2, 1, 4)
        TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        TableLayoutPanel1.Name = "TableLayoutPanel1"
        TableLayoutPanel1.RowCount = 6
        TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        TableLayoutPanel1.Size = New System.Drawing.Size(458, 360)
        TableLayoutPanel1.TabIndex = 57
        '
        'lblProgramName
        '
        Me.lblProgramName.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblProgramName.AutoSize = True
        TableLayoutPanel1.SetColumnSpan(Me.lblProgramName, 2)
        Me.lblProgramName.Font = New System.Drawing.Font("Segoe UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblProgramName.Location = New System.Drawing.Point(159, 12)
        Me.lblProgramName.Margin = New System.Windows.Forms.Padding(12, 12, 12, 5)
        Me.lblProgramName.Name = "lblProgramName"
        Me.lblProgramName.Size = New System.Drawing.Size(171, 27)
        Me.lblProgramName.TabIndex = 56
        Me.lblProgramName.Text = "FastPaste, Inc."
        '
        'lblVersion
        '
        Me.lblVersion.AutoSize = True
        TableLayoutPanel1.SetColumnSpan(Me.lblVersion, 2)
        Me.lblVersion.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblVersion.Location = New System.Drawing.Point(159, 44)
        Me.lblVersion.Margin = New System.Windows.Forms.Padding(12, 0, 12, 5)
        Me.lblVersion.Name = "lblVersion"
        Me.lblVersion.Size = New System.Drawing.Size(59, 18)
        Me.lblVersion.TabIndex = 48
        Me.lblVersion.Text = "Version"
        '
        'btnReregister
        '
        Me.btnReregister.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.btnReregister.AutoSize = True
        Me.btnReregister.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnReregister.BackColor = System.Drawing.SystemColors.Control
        Me.btnReregister.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnReregister.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.btnReregister.Location = New System.Drawing.Point(159, 321)
        Me.btnReregister.Margin = New System.Windows.Forms.Padding(12)
        Me.btnReregister.MinimumSize = New System.Drawing.Size(87, 27)
        Me.btnReregister.Name = "btnReregister"
        Me.btnReregister.Size = New System.Drawing.Size(138, 27)
        Me.btnReregister.TabIndex = 1
        Me.btnReregister.Text = "Activate Now"
        Me.ToolTipMain.SetToolTip(Me.btnReregister, "Activate or change registration number")
        Me.btnReregister.UseVisualStyleBackColor = True
        '
        'lblInfo
        '
        Me.lblInfo.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblInfo.AutoSize = True
        TableLayoutPanel1.SetColumnSpan(Me.lblInfo, 2)
        Me.lblInfo.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblInfo.Location = New System.Drawing.Point(159, 79)
        Me.lblInfo.Margin = New System.Windows.Forms.Padding(12, 0, 12, 0)
        Me.lblInfo.MaximumSize = New System.Drawing.Size(280, 0)
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.Size = New System.Drawing.Size(228, 36)
        Me.lblInfo.TabIndex = 37
        Me.lblInfo.Text = "Copyright (c) 2007 - 2013 FastPaste, Inc. All Rights Reserved."
        '
        'btnClose
        '
        Me.btnClose.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btnClose.AutoSize = True
        Me.btnClose.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnClose.BackColor = System.Drawing.SystemColors.Control
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnClose.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.btnClose.Location = New System.Drawing.Point(360, 321)
        Me.btnClose.Margin = New System.Windows.Forms.Padding(12)
        Me.btnClose.MinimumSize = New System.Drawing.Size(87, 27)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(87, 27)
        Me.btnClose.TabIndex = 0
        Me.btnClose.Text = "&Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'lblFAQ
        '
        Me.lblFAQ.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblFAQ.AutoSize = True
        TableLayoutPanel1.SetColumnSpan(Me.lblFAQ, 2)
        Me.lblFAQ.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblFAQ.Location = New System.Drawing.Point(159, 133)
        Me.lblFAQ.Margin = New System.Windows.Forms.Padding(12, 5, 12, 6)
        Me.lblFAQ.Name = "lblFAQ"
        Me.lblFAQ.Size = New System.Drawing.Size(142, 18)
        Me.lblFAQ.TabIndex = 51
        Me.lblFAQ.TabStop = True
        Me.lblFAQ.Text = "Frequently Asked Questions"
        '
        'Panel1
        '
        Me.Panel1.AutoSize = True
        Me.Panel1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Panel1.Controls.Add(TableLayoutPanel2)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel1.Name = "Panel1"
        TableLayoutPanel1.SetRowSpan(Me.Panel1, 6)
        Me.Panel1.Size = New System.Drawing.Size(147, 360)
        Me.Panel1.TabIndex = 57
        '
        'TableLayoutPanel2
        '
        TableLayoutPanel2.AutoSize = True
        TableLayoutPanel2.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        TableLayoutPanel2.ColumnCount = 2
        TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 1.0!))
        TableLayoutPanel2.Controls.Add(Me.lnkTellenia, 0, 2)
        TableLayoutPanel2.Controls.Add(Me.lblQuote, 0, 1)
        TableLayoutPanel2.Controls.Add(Me.PictureBox1, 0, 0)
        TableLayoutPanel2.Controls.Add(Me.Panel3, 1, 0)
        TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        TableLayoutPanel2.Location = New System.Drawing.Point(0, 0)
        TableLayoutPanel2.Name = "TableLayoutPanel2"
        TableLayoutPanel2.RowCount = 3
        TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        TableLayoutPanel2.Size = New System.Drawing.Size(147, 360)
        TableLayoutPanel2.TabIndex = 0
        '
        'lnkTellenia
        '
        Me.lnkTellenia.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lnkTellenia.AutoSize = True
        Me.lnkTellenia.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lnkTellenia.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lnkTellenia.Location = New System.Drawing.Point(12, 330)
        Me.lnkTellenia.Margin = New System.Windows.Forms.Padding(12)
        Me.lnkTellenia.Name = "lnkTellenia"
        Me.lnkTellenia.Size = New System.Drawing.Size(122, 18)
        Me.lnkTellenia.TabIndex = 2
        Me.lnkTellenia.TabStop = True
        Me.lnkTellenia.Text = "www.fastpaste.com"
        '
        'lblQuote
        '
        Me.lblQuote.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblQuote.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblQuote.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblQuote.ForeColor = System.Drawing.Color.Black
        Me.lblQuote.Location = New System.Drawing.Point(12, 167)
        Me.lblQuote.Margin = New System.Windows.Forms.Padding(12, 0, 12, 0)
        Me.lblQuote.Name = "lblQuote"
        Me.lblQuote.Size = New System.Drawing.Size(122, 76)
        Me.lblQuote.TabIndex = 47
        Me.lblQuote.Text = "work faster with FastPaste"
        Me.lblQuote.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.PictureBox1.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.PictureBox1.BackgroundImage = Global.My.Resources.Resources.FastPaste_48
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PictureBox1.Cursor = System.Windows.Forms.Cursors.Default
        Me.PictureBox1.Location = New System.Drawing.Point(7, 0)
        Me.PictureBox1.Margin = New System.Windows.Forms.Padding(0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(132, 93)
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'Panel3
        '
        Me.Panel3.AutoSize = True
        Me.Panel3.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(146, 0)
        Me.Panel3.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel3.Name = "Panel3"
        TableLayoutPanel2.SetRowSpan(Me.Panel3, 3)
        Me.Panel3.Size = New System.Drawing.Size(1, 360)
        Me.Panel3.TabIndex = 48
        '
        'Panel2
        '
        Me.Panel2.AutoSize = True
        Me.Panel2.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        TableLayoutPanel1.SetColumnSpan(Me.Panel2, 2)
        Me.Panel2.Controls.Add(Me.lblRegisteredTo)
        Me.Panel2.Controls.Add(Me.picLicense)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(147, 157)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(312, 152)
        Me.Panel2.TabIndex = 58
        '
        'lblRegisteredTo
        '
        Me.lblRegisteredTo.AutoEllipsis = True
        Me.lblRegisteredTo.BackColor = System.Drawing.Color.LightYellow
        Me.lblRegisteredTo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblRegisteredTo.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRegisteredTo.ForeColor = System.Drawing.SystemColors.InfoText
        Me.lblRegisteredTo.Location = New System.Drawing.Point(39, 26)
        Me.lblRegisteredTo.Name = "lblRegisteredTo"
        Me.lblRegisteredTo.Padding = New System.Windows.Forms.Padding(5, 0, 0, 0)
        Me.lblRegisteredTo.Size = New System.Drawing.Size(235, 99)
        Me.lblRegisteredTo.TabIndex = 45
        Me.lblRegisteredTo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'picLicense
        '
        Me.picLicense.BackgroundImage = CType(resources.GetObject("picLicense.BackgroundImage"), System.Drawing.Image)
        Me.picLicense.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.picLicense.Location = New System.Drawing.Point(12, 0)
        Me.picLicense.Margin = New System.Windows.Forms.Padding(12, 0, 12, 0)
        Me.picLicense.MaximumSize = New System.Drawing.Size(288, 152)
        Me.picLicense.MinimumSize = New System.Drawing.Size(288, 152)
        Me.picLicense.Name = "picLicense"
        Me.picLicense.Size = New System.Drawing.Size(288, 152)
        Me.picLicense.TabIndex = 55
        Me.picLicense.TabStop = False
        '
        'ToolTipMain
        '
        Me.ToolTipMain.AutoPopDelay = 30000
        Me.ToolTipMain.InitialDelay = 600
        Me.ToolTipMain.IsBalloon = True
        Me.ToolTipMain.ReshowDelay = 100
        '
        'AboutForm
        '
        Me.AcceptButton = Me.btnClose
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.btnClose
        Me.ClientSize = New System.Drawing.Size(458, 360)
        Me.Controls.Add(TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(464, 381)
        Me.Name = "AboutForm"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "About FastPaste casting form"
        TableLayoutPanel1.ResumeLayout(False)
        TableLayoutPanel1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        TableLayoutPanel2.ResumeLayout(False)
        TableLayoutPanel2.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        CType(Me.picLicense, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents lblInfo As System.Windows.Forms.Label
    Friend WithEvents btnReregister As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Public WithEvents lblRegisteredTo As System.Windows.Forms.Label
    Friend WithEvents lblQuote As System.Windows.Forms.Label
    Friend WithEvents ToolTipMain As System.Windows.Forms.ToolTip
    Friend WithEvents lblVersion As System.Windows.Forms.Label
    Friend WithEvents picLicense As System.Windows.Forms.PictureBox
    Friend WithEvents lblProgramName As System.Windows.Forms.Label
    Friend WithEvents lnkTellenia As System.Windows.Forms.LinkLabel
    Friend WithEvents lblFAQ As System.Windows.Forms.LinkLabel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Public WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As Panel
End Class
End Namespace
