Namespace FastPaste.UI
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class QuickGuide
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
        Dim tableLayoutPanelActions As System.Windows.Forms.TableLayoutPanel
        Dim flowLayoutPanelNavigationButtons As System.Windows.Forms.FlowLayoutPanel
        Dim pnlHeader As System.Windows.Forms.Panel
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(QuickGuide))
        Me.PreviousButton = New System.Windows.Forms.Button()
        Me.NextButton = New System.Windows.Forms.Button()
        Me.CloseButton = New System.Windows.Forms.Button()
        Me.pnlStep4 = New System.Windows.Forms.Panel()
        Me.lblInfoGlobalHotkeysHeader = New System.Windows.Forms.Label()
        Me.lblInfoGlobalHotkeys = New System.Windows.Forms.Label()
        Me.lblInfoHotkeysText = New System.Windows.Forms.Label()
        Me.lblInfoHotkeysHeader = New System.Windows.Forms.Label()
        Me.pnlStep1 = New System.Windows.Forms.Panel()
        Me.lblInfoLifeIsTime = New System.Windows.Forms.Label()
        Me.lblInfoCanFastPaste = New System.Windows.Forms.Label()
        Me.lblInfoQuickWizard = New System.Windows.Forms.Label()
        Me.lblInfoCongratulations = New System.Windows.Forms.Label()
        Me.pnlStep3 = New System.Windows.Forms.Panel()
        Me.lblInfoClip = New System.Windows.Forms.Label()
        Me.picClip = New System.Windows.Forms.PictureBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.pnlStep2 = New System.Windows.Forms.Panel()
        Me.lblInfoAboutTheMainWindow = New System.Windows.Forms.Label()
        Me.picScreenshot = New System.Windows.Forms.PictureBox()
        Me.lblInfoTheMainWindow = New System.Windows.Forms.Label()
        Me.pnlTop = New System.Windows.Forms.Panel()
        Me.lblLine = New System.Windows.Forms.Label()
        Me.lblHeader = New DevExpress.XtraEditors.LabelControl()
        Me.pnlStep5 = New System.Windows.Forms.Panel()
        Me.linklblVisitSupport = New AppLinkLabel()
        Me.linklblEmail = New AppLinkLabel()
        Me.linklblContactUs = New AppLinkLabel()
        Me.lblContactUs = New System.Windows.Forms.Label()
        Me.linklblHelp = New AppLinkLabel()
        Me.lblInfoGoTryItNow = New System.Windows.Forms.Label()
        Me.lblInfoThatsIt = New System.Windows.Forms.Label()
        tableLayoutPanelActions = New System.Windows.Forms.TableLayoutPanel()
        flowLayoutPanelNavigationButtons = New System.Windows.Forms.FlowLayoutPanel()
        pnlHeader = New System.Windows.Forms.Panel()
        tableLayoutPanelActions.SuspendLayout()
        flowLayoutPanelNavigationButtons.SuspendLayout()
        pnlHeader.SuspendLayout()
        Me.pnlStep4.SuspendLayout()
        Me.pnlStep1.SuspendLayout()
        Me.pnlStep3.SuspendLayout()
        CType(Me.picClip, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlStep2.SuspendLayout()
        CType(Me.picScreenshot, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlTop.SuspendLayout()
        Me.pnlStep5.SuspendLayout()
        Me.SuspendLayout()
        '
        'tableLayoutPanelActions
        '
        tableLayoutPanelActions.AutoSize = True
        tableLayoutPanelActions.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        tableLayoutPanelActions.ColumnCount = 2
        tableLayoutPanelActions.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        tableLayoutPanelActions.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        tableLayoutPanelActions.Controls.Add(flowLayoutPanelNavigationButtons, 1, 1)
        tableLayoutPanelActions.Controls.Add(Me.CloseButton, 0, 1)
        tableLayoutPanelActions.Controls.Add(pnlHeader, 0, 0)
        tableLayoutPanelActions.Dock = System.Windows.Forms.DockStyle.Fill
        tableLayoutPanelActions.Location = New System.Drawing.Point(0, 0)
        tableLayoutPanelActions.Name = "tableLayoutPanelActions"
        tableLayoutPanelActions.RowCount = 2
        tableLayoutPanelActions.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        tableLayoutPanelActions.RowStyles.Add(New System.Windows.Forms.RowStyle())
        tableLayoutPanelActions.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        tableLayoutPanelActions.Size = New System.Drawing.Size(484, 462)
        tableLayoutPanelActions.TabIndex = 0
        '
        'flowLayoutPanelNavigationButtons
        '
        flowLayoutPanelNavigationButtons.Anchor = System.Windows.Forms.AnchorStyles.Right
        flowLayoutPanelNavigationButtons.AutoSize = True
        flowLayoutPanelNavigationButtons.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        flowLayoutPanelNavigationButtons.Controls.Add(Me.PreviousButton)
        flowLayoutPanelNavigationButtons.Controls.Add(Me.NextButton)
        flowLayoutPanelNavigationButtons.Location = New System.Drawing.Point(248, 406)
        flowLayoutPanelNavigationButtons.Margin = New System.Windows.Forms.Padding(0)
        flowLayoutPanelNavigationButtons.Name = "flowLayoutPanelNavigationButtons"
        flowLayoutPanelNavigationButtons.Size = New System.Drawing.Size(236, 56)
        flowLayoutPanelNavigationButtons.TabIndex = 0
        '
        'pnlHeader
        '
        tableLayoutPanelActions.SetColumnSpan(pnlHeader, 2)
        pnlHeader.Controls.Add(Me.pnlStep4)
        pnlHeader.Controls.Add(Me.pnlStep1)
        pnlHeader.Controls.Add(Me.pnlStep3)
        pnlHeader.Controls.Add(Me.pnlStep2)
        pnlHeader.Controls.Add(Me.pnlStep5)
        pnlHeader.Controls.Add(Me.pnlTop)
        pnlHeader.Location = New System.Drawing.Point(0, 0)
        pnlHeader.Margin = New System.Windows.Forms.Padding(0)
        pnlHeader.Name = "pnlHeader"
        pnlHeader.Size = New System.Drawing.Size(484, 406)
        pnlHeader.TabIndex = 3
        '
        'PreviousButton
        '
        Me.PreviousButton.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.PreviousButton.AutoSize = True
        Me.PreviousButton.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.PreviousButton.BackColor = System.Drawing.SystemColors.Control
        Me.PreviousButton.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PreviousButton.Image = Global.My.Resources.Resources.Green_Arrow_Left_16_n_p
        Me.PreviousButton.Location = New System.Drawing.Point(12, 12)
        Me.PreviousButton.Margin = New System.Windows.Forms.Padding(12, 12, 0, 12)
        Me.PreviousButton.MinimumSize = New System.Drawing.Size(100, 32)
        Me.PreviousButton.Name = "PreviousButton"
        Me.PreviousButton.Padding = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.PreviousButton.Size = New System.Drawing.Size(100, 32)
        Me.PreviousButton.TabIndex = 0
        Me.PreviousButton.Text = "Previous"
        Me.PreviousButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.PreviousButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.PreviousButton.UseVisualStyleBackColor = True
        '
        'NextButton
        '
        Me.NextButton.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.NextButton.AutoSize = True
        Me.NextButton.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.NextButton.BackColor = System.Drawing.SystemColors.Control
        Me.NextButton.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NextButton.Image = Global.My.Resources.Resources.Green_Arrow_Right_16_n_p
        Me.NextButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.NextButton.Location = New System.Drawing.Point(124, 12)
        Me.NextButton.Margin = New System.Windows.Forms.Padding(12)
        Me.NextButton.MinimumSize = New System.Drawing.Size(100, 32)
        Me.NextButton.Name = "NextButton"
        Me.NextButton.Padding = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.NextButton.Size = New System.Drawing.Size(100, 32)
        Me.NextButton.TabIndex = 1
        Me.NextButton.Text = "Next"
        Me.NextButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.NextButton.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.NextButton.UseVisualStyleBackColor = True
        '
        'CloseButton
        '
        Me.CloseButton.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.CloseButton.AutoSize = True
        Me.CloseButton.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.CloseButton.BackColor = System.Drawing.SystemColors.Control
        Me.CloseButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CloseButton.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CloseButton.Image = Global.My.Resources.Resources.Red_Delete_16_n_p
        Me.CloseButton.Location = New System.Drawing.Point(12, 418)
        Me.CloseButton.Margin = New System.Windows.Forms.Padding(12)
        Me.CloseButton.MinimumSize = New System.Drawing.Size(100, 32)
        Me.CloseButton.Name = "CloseButton"
        Me.CloseButton.Padding = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.CloseButton.Size = New System.Drawing.Size(100, 32)
        Me.CloseButton.TabIndex = 2
        Me.CloseButton.Text = "Close"
        Me.CloseButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CloseButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.CloseButton.UseVisualStyleBackColor = True
        '
        'pnlStep4
        '
        Me.pnlStep4.Controls.Add(Me.lblInfoGlobalHotkeysHeader)
        Me.pnlStep4.Controls.Add(Me.lblInfoGlobalHotkeys)
        Me.pnlStep4.Controls.Add(Me.lblInfoHotkeysText)
        Me.pnlStep4.Controls.Add(Me.lblInfoHotkeysHeader)
        Me.pnlStep4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlStep4.Location = New System.Drawing.Point(0, 60)
        Me.pnlStep4.Name = "pnlStep4"
        Me.pnlStep4.Size = New System.Drawing.Size(484, 346)
        Me.pnlStep4.TabIndex = 4
        '
        'lblInfoGlobalHotkeysHeader
        '
        Me.lblInfoGlobalHotkeysHeader.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInfoGlobalHotkeysHeader.Image = Global.My.Resources.Resources.Keyboard_32
        Me.lblInfoGlobalHotkeysHeader.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblInfoGlobalHotkeysHeader.Location = New System.Drawing.Point(12, 216)
        Me.lblInfoGlobalHotkeysHeader.Name = "lblInfoGlobalHotkeysHeader"
        Me.lblInfoGlobalHotkeysHeader.Size = New System.Drawing.Size(391, 42)
        Me.lblInfoGlobalHotkeysHeader.TabIndex = 3
        Me.lblInfoGlobalHotkeysHeader.Text = "Global Hotkeys"
        Me.lblInfoGlobalHotkeysHeader.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblInfoGlobalHotkeys
        '
        Me.lblInfoGlobalHotkeys.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInfoGlobalHotkeys.Location = New System.Drawing.Point(13, 263)
        Me.lblInfoGlobalHotkeys.Name = "lblInfoGlobalHotkeys"
        Me.lblInfoGlobalHotkeys.Size = New System.Drawing.Size(448, 62)
        Me.lblInfoGlobalHotkeys.TabIndex = 2
        Me.lblInfoGlobalHotkeys.Text = "You can also use global hotkeys to enable FastPaste windows."
        '
        'lblInfoHotkeysText
        '
        Me.lblInfoHotkeysText.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInfoHotkeysText.Location = New System.Drawing.Point(13, 55)
        Me.lblInfoHotkeysText.Name = "lblInfoHotkeysText"
        Me.lblInfoHotkeysText.Size = New System.Drawing.Size(448, 151)
        Me.lblInfoHotkeysText.TabIndex = 1
        Me.lblInfoHotkeysText.Text = resources.GetString("lblInfoHotkeysText.Text")
        '
        'lblInfoHotkeysHeader
        '
        Me.lblInfoHotkeysHeader.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInfoHotkeysHeader.Image = Global.My.Resources.Resources.Keyboard_32
        Me.lblInfoHotkeysHeader.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblInfoHotkeysHeader.Location = New System.Drawing.Point(12, 8)
        Me.lblInfoHotkeysHeader.Name = "lblInfoHotkeysHeader"
        Me.lblInfoHotkeysHeader.Size = New System.Drawing.Size(122, 42)
        Me.lblInfoHotkeysHeader.TabIndex = 0
        Me.lblInfoHotkeysHeader.Text = "Hotkeys"
        Me.lblInfoHotkeysHeader.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pnlStep1
        '
        Me.pnlStep1.Controls.Add(Me.lblInfoLifeIsTime)
        Me.pnlStep1.Controls.Add(Me.lblInfoCanFastPaste)
        Me.pnlStep1.Controls.Add(Me.lblInfoQuickWizard)
        Me.pnlStep1.Controls.Add(Me.lblInfoCongratulations)
        Me.pnlStep1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlStep1.Location = New System.Drawing.Point(0, 60)
        Me.pnlStep1.Name = "pnlStep1"
        Me.pnlStep1.Size = New System.Drawing.Size(484, 346)
        Me.pnlStep1.TabIndex = 1
        '
        'lblInfoLifeIsTime
        '
        Me.lblInfoLifeIsTime.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInfoLifeIsTime.Location = New System.Drawing.Point(13, 166)
        Me.lblInfoLifeIsTime.Name = "lblInfoLifeIsTime"
        Me.lblInfoLifeIsTime.Size = New System.Drawing.Size(448, 140)
        Me.lblInfoLifeIsTime.TabIndex = 3
        Me.lblInfoLifeIsTime.Text = resources.GetString("lblInfoLifeIsTime.Text")
        '
        'lblInfoCanFastPaste
        '
        Me.lblInfoCanFastPaste.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInfoCanFastPaste.Image = Global.My.Resources.Resources.Lightning32
        Me.lblInfoCanFastPaste.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblInfoCanFastPaste.Location = New System.Drawing.Point(12, 124)
        Me.lblInfoCanFastPaste.Name = "lblInfoCanFastPaste"
        Me.lblInfoCanFastPaste.Size = New System.Drawing.Size(382, 42)
        Me.lblInfoCanFastPaste.TabIndex = 2
        Me.lblInfoCanFastPaste.Text = "You can Fast Paste"
        Me.lblInfoCanFastPaste.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblInfoQuickWizard
        '
        Me.lblInfoQuickWizard.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInfoQuickWizard.Location = New System.Drawing.Point(13, 56)
        Me.lblInfoQuickWizard.Name = "lblInfoQuickWizard"
        Me.lblInfoQuickWizard.Size = New System.Drawing.Size(448, 43)
        Me.lblInfoQuickWizard.TabIndex = 1
        Me.lblInfoQuickWizard.Text = "Quick Wizard will guide you through it."
        '
        'lblInfoCongratulations
        '
        Me.lblInfoCongratulations.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInfoCongratulations.Image = Global.My.Resources.Resources.Handshake32
        Me.lblInfoCongratulations.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblInfoCongratulations.Location = New System.Drawing.Point(12, 8)
        Me.lblInfoCongratulations.Name = "lblInfoCongratulations"
        Me.lblInfoCongratulations.Size = New System.Drawing.Size(398, 42)
        Me.lblInfoCongratulations.TabIndex = 0
        Me.lblInfoCongratulations.Text = "Congratulations!"
        Me.lblInfoCongratulations.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pnlStep3
        '
        Me.pnlStep3.Controls.Add(Me.lblInfoClip)
        Me.pnlStep3.Controls.Add(Me.picClip)
        Me.pnlStep3.Controls.Add(Me.Label2)
        Me.pnlStep3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlStep3.Location = New System.Drawing.Point(0, 60)
        Me.pnlStep3.Name = "pnlStep3"
        Me.pnlStep3.Size = New System.Drawing.Size(484, 346)
        Me.pnlStep3.TabIndex = 5
        '
        'lblInfoClip
        '
        Me.lblInfoClip.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInfoClip.Location = New System.Drawing.Point(21, 107)
        Me.lblInfoClip.Name = "lblInfoClip"
        Me.lblInfoClip.Size = New System.Drawing.Size(451, 213)
        Me.lblInfoClip.TabIndex = 4
        Me.lblInfoClip.Text = resources.GetString("lblInfoClip.Text")
        '
        'picClip
        '
        Me.picClip.Image = Global.My.Resources.Resources.fastpasteclip
        Me.picClip.Location = New System.Drawing.Point(12, 49)
        Me.picClip.Name = "picClip"
        Me.picClip.Size = New System.Drawing.Size(340, 50)
        Me.picClip.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picClip.TabIndex = 1
        Me.picClip.TabStop = False
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label2.Location = New System.Drawing.Point(12, 8)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(398, 42)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "FastPaste Clip"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnlStep2
        '
        Me.pnlStep2.Controls.Add(Me.lblInfoAboutTheMainWindow)
        Me.pnlStep2.Controls.Add(Me.picScreenshot)
        Me.pnlStep2.Controls.Add(Me.lblInfoTheMainWindow)
        Me.pnlStep2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlStep2.Location = New System.Drawing.Point(0, 60)
        Me.pnlStep2.Name = "pnlStep2"
        Me.pnlStep2.Size = New System.Drawing.Size(484, 346)
        Me.pnlStep2.TabIndex = 2
        '
        'lblInfoAboutTheMainWindow
        '
        Me.lblInfoAboutTheMainWindow.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInfoAboutTheMainWindow.Location = New System.Drawing.Point(286, 53)
        Me.lblInfoAboutTheMainWindow.Name = "lblInfoAboutTheMainWindow"
        Me.lblInfoAboutTheMainWindow.Size = New System.Drawing.Size(189, 249)
        Me.lblInfoAboutTheMainWindow.TabIndex = 4
        Me.lblInfoAboutTheMainWindow.Text = resources.GetString("lblInfoAboutTheMainWindow.Text")
        '
        'picScreenshot
        '
        Me.picScreenshot.Image = Global.My.Resources.Resources.fastpaste_screenshot
        Me.picScreenshot.Location = New System.Drawing.Point(24, 56)
        Me.picScreenshot.Name = "picScreenshot"
        Me.picScreenshot.Size = New System.Drawing.Size(250, 249)
        Me.picScreenshot.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picScreenshot.TabIndex = 1
        Me.picScreenshot.TabStop = False
        '
        'lblInfoTheMainWindow
        '
        Me.lblInfoTheMainWindow.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInfoTheMainWindow.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblInfoTheMainWindow.Location = New System.Drawing.Point(12, 8)
        Me.lblInfoTheMainWindow.Name = "lblInfoTheMainWindow"
        Me.lblInfoTheMainWindow.Size = New System.Drawing.Size(398, 42)
        Me.lblInfoTheMainWindow.TabIndex = 0
        Me.lblInfoTheMainWindow.Text = "The Main Window"
        Me.lblInfoTheMainWindow.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnlTop
        '
        Me.pnlTop.Controls.Add(Me.lblLine)
        Me.pnlTop.Controls.Add(Me.lblHeader)
        Me.pnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTop.Location = New System.Drawing.Point(0, 0)
        Me.pnlTop.Name = "pnlTop"
        Me.pnlTop.Size = New System.Drawing.Size(484, 60)
        Me.pnlTop.TabIndex = 0
        '
        'lblLine
        '
        Me.lblLine.BackColor = System.Drawing.Color.Green
        Me.lblLine.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblLine.Location = New System.Drawing.Point(0, 59)
        Me.lblLine.Name = "lblLine"
        Me.lblLine.Size = New System.Drawing.Size(484, 1)
        Me.lblLine.TabIndex = 1
        '
        'lblHeader
        '
        Me.lblHeader.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblHeader.Appearance.BackColor2 = System.Drawing.Color.White
        Me.lblHeader.Appearance.BorderColor = System.Drawing.Color.Black
        Me.lblHeader.Appearance.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHeader.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.ForwardDiagonal
        Me.lblHeader.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.lblHeader.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.lblHeader.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblHeader.LineColor = System.Drawing.Color.Black
        Me.lblHeader.LineLocation = DevExpress.XtraEditors.LineLocation.Right
        Me.lblHeader.LineOrientation = DevExpress.XtraEditors.LabelLineOrientation.Horizontal
        Me.lblHeader.LineStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.lblHeader.Location = New System.Drawing.Point(0, 0)
        Me.lblHeader.Name = "lblHeader"
        Me.lblHeader.Padding = New System.Windows.Forms.Padding(20, 0, 0, 0)
        Me.lblHeader.Size = New System.Drawing.Size(484, 60)
        Me.lblHeader.TabIndex = 0
        Me.lblHeader.Text = "Page # of 5"
        '
        'pnlStep5
        '
        Me.pnlStep5.Controls.Add(Me.linklblVisitSupport)
        Me.pnlStep5.Controls.Add(Me.linklblEmail)
        Me.pnlStep5.Controls.Add(Me.linklblContactUs)
        Me.pnlStep5.Controls.Add(Me.lblContactUs)
        Me.pnlStep5.Controls.Add(Me.linklblHelp)
        Me.pnlStep5.Controls.Add(Me.lblInfoGoTryItNow)
        Me.pnlStep5.Controls.Add(Me.lblInfoThatsIt)
        Me.pnlStep5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlStep5.Location = New System.Drawing.Point(0, 60)
        Me.pnlStep5.Name = "pnlStep5"
        Me.pnlStep5.Size = New System.Drawing.Size(484, 346)
        Me.pnlStep5.TabIndex = 5
        '
        'linklblVisitSupport
        '
        Me.linklblVisitSupport.AutoSize = True
        Me.linklblVisitSupport.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.linklblVisitSupport.Location = New System.Drawing.Point(12, 304)
        Me.linklblVisitSupport.Name = "linklblVisitSupport"
        Me.linklblVisitSupport.Size = New System.Drawing.Size(217, 18)
        Me.linklblVisitSupport.TabIndex = 6
        Me.linklblVisitSupport.TabStop = True
        Me.linklblVisitSupport.Text = "Visit our support center for Help & FAQ"
        '
        'linklblEmail
        '
        Me.linklblEmail.AutoSize = True
        Me.linklblEmail.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.linklblEmail.Location = New System.Drawing.Point(12, 275)
        Me.linklblEmail.Name = "linklblEmail"
        Me.linklblEmail.Size = New System.Drawing.Size(227, 18)
        Me.linklblEmail.TabIndex = 5
        Me.linklblEmail.TabStop = True
        Me.linklblEmail.Text = "Contact us via email support@vendor.example"
        '
        'linklblContactUs
        '
        Me.linklblContactUs.AutoSize = True
        Me.linklblContactUs.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.linklblContactUs.Location = New System.Drawing.Point(12, 247)
        Me.linklblContactUs.Name = "linklblContactUs"
        Me.linklblContactUs.Size = New System.Drawing.Size(270, 18)
        Me.linklblContactUs.TabIndex = 4
        Me.linklblContactUs.TabStop = True
        Me.linklblContactUs.Text = "Use the Contact Us window to get in touch with us."
        '
        'lblContactUs
        '
        Me.lblContactUs.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblContactUs.Location = New System.Drawing.Point(13, 218)
        Me.lblContactUs.Name = "lblContactUs"
        Me.lblContactUs.Size = New System.Drawing.Size(448, 23)
        Me.lblContactUs.TabIndex = 3
        Me.lblContactUs.Text = "For Help and Questions"
        '
        'linklblHelp
        '
        Me.linklblHelp.AutoSize = True
        Me.linklblHelp.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.linklblHelp.Location = New System.Drawing.Point(12, 172)
        Me.linklblHelp.Name = "linklblHelp"
        Me.linklblHelp.Size = New System.Drawing.Size(162, 18)
        Me.linklblHelp.TabIndex = 2
        Me.linklblHelp.TabStop = True
        Me.linklblHelp.Text = "Have a look at the Help."
        '
        'lblInfoGoTryItNow
        '
        Me.lblInfoGoTryItNow.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInfoGoTryItNow.Location = New System.Drawing.Point(13, 55)
        Me.lblInfoGoTryItNow.Name = "lblInfoGoTryItNow"
        Me.lblInfoGoTryItNow.Size = New System.Drawing.Size(448, 151)
        Me.lblInfoGoTryItNow.TabIndex = 1
        Me.lblInfoGoTryItNow.Text = resources.GetString("lblInfoGoTryItNow.Text")
        '
        'lblInfoThatsIt
        '
        Me.lblInfoThatsIt.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInfoThatsIt.Image = Global.My.Resources.Resources.FastPaste_32
        Me.lblInfoThatsIt.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblInfoThatsIt.Location = New System.Drawing.Point(12, 8)
        Me.lblInfoThatsIt.Name = "lblInfoThatsIt"
        Me.lblInfoThatsIt.Size = New System.Drawing.Size(428, 42)
        Me.lblInfoThatsIt.TabIndex = 0
        Me.lblInfoThatsIt.Text = "That's it!"
        Me.lblInfoThatsIt.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'QuickGuide
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(484, 462)
        Me.Controls.Add(tableLayoutPanelActions)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "QuickGuide"
        Me.Text = "FastPaste Quick Guide"
        tableLayoutPanelActions.ResumeLayout(False)
        tableLayoutPanelActions.PerformLayout()
        flowLayoutPanelNavigationButtons.ResumeLayout(False)
        flowLayoutPanelNavigationButtons.PerformLayout()
        pnlHeader.ResumeLayout(False)
        Me.pnlStep4.ResumeLayout(False)
        Me.pnlStep1.ResumeLayout(False)
        Me.pnlStep3.ResumeLayout(False)
        Me.pnlStep3.PerformLayout()
        CType(Me.picClip, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlStep2.ResumeLayout(False)
        Me.pnlStep2.PerformLayout()
        CType(Me.picScreenshot, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlTop.ResumeLayout(False)
        Me.pnlStep5.ResumeLayout(False)
        Me.pnlStep5.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PreviousButton As System.Windows.Forms.Button
    Friend WithEvents NextButton As System.Windows.Forms.Button
    Friend WithEvents CloseButton As System.Windows.Forms.Button
    Friend WithEvents pnlStep1 As System.Windows.Forms.Panel
    Friend WithEvents pnlTop As System.Windows.Forms.Panel
    Friend WithEvents lblHeader As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblLine As System.Windows.Forms.Label
    Friend WithEvents lblInfoCongratulations As System.Windows.Forms.Label
    Friend WithEvents lblInfoQuickWizard As System.Windows.Forms.Label
    Friend WithEvents lblInfoCanFastPaste As System.Windows.Forms.Label
    Friend WithEvents lblInfoLifeIsTime As System.Windows.Forms.Label
    Friend WithEvents pnlStep2 As System.Windows.Forms.Panel
    Friend WithEvents lblInfoTheMainWindow As System.Windows.Forms.Label
    Friend WithEvents picScreenshot As System.Windows.Forms.PictureBox
    Friend WithEvents lblInfoAboutTheMainWindow As System.Windows.Forms.Label
    Friend WithEvents pnlStep3 As System.Windows.Forms.Panel
    Friend WithEvents lblInfoClip As System.Windows.Forms.Label
    Friend WithEvents picClip As System.Windows.Forms.PictureBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents pnlStep4 As System.Windows.Forms.Panel
    Friend WithEvents lblInfoHotkeysText As System.Windows.Forms.Label
    Friend WithEvents lblInfoHotkeysHeader As System.Windows.Forms.Label
    Friend WithEvents lblInfoGlobalHotkeys As System.Windows.Forms.Label
    Friend WithEvents lblInfoGlobalHotkeysHeader As System.Windows.Forms.Label
    Friend WithEvents pnlStep5 As System.Windows.Forms.Panel
    Friend WithEvents lblInfoGoTryItNow As System.Windows.Forms.Label
    Friend WithEvents lblInfoThatsIt As System.Windows.Forms.Label
    Friend WithEvents lblContactUs As System.Windows.Forms.Label
    Friend WithEvents linklblHelp As AppLinkLabel
    Friend WithEvents linklblVisitSupport As AppLinkLabel
    Friend WithEvents linklblEmail As AppLinkLabel
    Friend WithEvents linklblContactUs As AppLinkLabel
End Class
End Namespace
