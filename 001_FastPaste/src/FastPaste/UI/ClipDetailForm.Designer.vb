Namespace FastPaste.UI
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ClipDetailForm
    Inherits AbstractForm

    'The dispose method is overriden to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing Then
                If Not (components Is Nothing) Then components.Dispose()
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
        Me.ShortcutLabel = New System.Windows.Forms.Label
        Me.EditorPanel = New System.Windows.Forms.Panel
        Me.ShortcutTextBox = New Tellenia.Forms.Controls.ShortcutTextBox
        Me.DefaultHotkeyButton = New System.Windows.Forms.Button
        Me.NameLabel = New System.Windows.Forms.Label
        Me.NameTextBox = New PlaceholderTextBox
        Me.StornoButton = New System.Windows.Forms.Button
        Me.OkButton = New System.Windows.Forms.Button
        Me.ToolStrip = New System.Windows.Forms.ToolStrip
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel
        Me.TextTypeToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.RtfTypeToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.ScriptTypeToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.ImageTypeToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.ClearToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.MyShortcutConflictDetector = New FastPaste.Model.ShortcutConflictDetector
        Dim ButtonsFlowLayoutPanel As System.Windows.Forms.FlowLayoutPanel
        Dim Label1 As System.Windows.Forms.Label
        Dim DetailForm_Fill_Panel As System.Windows.Forms.TableLayoutPanel
        DetailForm_Fill_Panel = New System.Windows.Forms.TableLayoutPanel
        Label1 = New System.Windows.Forms.Label
        ButtonsFlowLayoutPanel = New System.Windows.Forms.FlowLayoutPanel
        Dim ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator = New System.Windows.Forms.ToolStripSeparator
        DetailForm_Fill_Panel.SuspendLayout()
        ButtonsFlowLayoutPanel.SuspendLayout()
        Me.ToolStrip.SuspendLayout()
        CType(Me.MyShortcutConflictDetector, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DetailForm_Fill_Panel
        '
        DetailForm_Fill_Panel.ColumnCount = 3
        DetailForm_Fill_Panel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        DetailForm_Fill_Panel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        DetailForm_Fill_Panel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        DetailForm_Fill_Panel.Controls.Add(Label1, 0, 3)
        DetailForm_Fill_Panel.Controls.Add(Me.ShortcutLabel, 0, 2)
        DetailForm_Fill_Panel.Controls.Add(Me.EditorPanel, 0, 0)
        DetailForm_Fill_Panel.Controls.Add(Me.ShortcutTextBox, 1, 2)
        DetailForm_Fill_Panel.Controls.Add(Me.DefaultHotkeyButton, 2, 2)
        DetailForm_Fill_Panel.Controls.Add(Me.NameLabel, 0, 1)
        DetailForm_Fill_Panel.Controls.Add(Me.NameTextBox, 1, 1)
        DetailForm_Fill_Panel.Controls.Add(ButtonsFlowLayoutPanel, 0, 4)
        DetailForm_Fill_Panel.Dock = System.Windows.Forms.DockStyle.Fill
        DetailForm_Fill_Panel.Location = New System.Drawing.Point(0, 39)
        DetailForm_Fill_Panel.Margin = New System.Windows.Forms.Padding(0)
        DetailForm_Fill_Panel.Name = "DetailForm_Fill_Panel"
        DetailForm_Fill_Panel.RowCount = 5
        DetailForm_Fill_Panel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        DetailForm_Fill_Panel.RowStyles.Add(New System.Windows.Forms.RowStyle())
        DetailForm_Fill_Panel.RowStyles.Add(New System.Windows.Forms.RowStyle())
        DetailForm_Fill_Panel.RowStyles.Add(New System.Windows.Forms.RowStyle())
        DetailForm_Fill_Panel.RowStyles.Add(New System.Windows.Forms.RowStyle())
        DetailForm_Fill_Panel.Size = New System.Drawing.Size(484, 323)
        DetailForm_Fill_Panel.TabIndex = 8
        '
        'Label1
        '
        Label1.Anchor = (System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right
        Label1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        DetailForm_Fill_Panel.SetColumnSpan(Label1, 3)
        Label1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Label1.Location = New System.Drawing.Point(0, 270)
        Label1.Margin = New System.Windows.Forms.Padding(0)
        Label1.Name = "Label1"
        Label1.Size = New System.Drawing.Size(484, 1)
        Label1.TabIndex = 15
        '
        'ShortcutLabel
        '
        Me.ShortcutLabel.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.ShortcutLabel.AutoSize = True
        Me.ShortcutLabel.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ShortcutLabel.Location = New System.Drawing.Point(10, 238)
        Me.ShortcutLabel.Margin = New System.Windows.Forms.Padding(10, 3, 3, 10)
        Me.ShortcutLabel.Name = "ShortcutLabel"
        Me.ShortcutLabel.Size = New System.Drawing.Size(125, 18)
        Me.ShortcutLabel.TabIndex = 2
        Me.ShortcutLabel.Text = "Hot Key:"
        '
        'EditorPanel
        '
        DetailForm_Fill_Panel.SetColumnSpan(Me.EditorPanel, 3)
        Me.EditorPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.EditorPanel.Location = New System.Drawing.Point(3, 3)
        Me.EditorPanel.Name = "EditorPanel"
        Me.EditorPanel.Size = New System.Drawing.Size(478, 198)
        Me.EditorPanel.TabIndex = 7
        '
        'ShortcutTextBox
        '
        Me.ShortcutTextBox.AllowStandaloneModifiers = True
        Me.ShortcutTextBox.Anchor = System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
        Me.ShortcutTextBox.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ShortcutTextBox.ForeColor = System.Drawing.Color.Gray
        Me.MyShortcutConflictDetector.SetIconPadding(Me.ShortcutTextBox, -19)
        Me.ShortcutTextBox.Location = New System.Drawing.Point(138, 236)
        Me.ShortcutTextBox.Margin = New System.Windows.Forms.Padding(0, 3, 0, 10)
        Me.ShortcutTextBox.Name = "ShortcutTextBox"
        Me.ShortcutTextBox.Placeholder = "Click here and then press Shortcut key Combo"
        Me.ShortcutTextBox.Size = New System.Drawing.Size(239, 21)
        Me.ShortcutTextBox.TabIndex = 3
        '
        'DefaultHotkeyButton
        '
        Me.DefaultHotkeyButton.AutoSize = True
        Me.DefaultHotkeyButton.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.DefaultHotkeyButton.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DefaultHotkeyButton.Location = New System.Drawing.Point(387, 232)
        Me.DefaultHotkeyButton.Margin = New System.Windows.Forms.Padding(10, 1, 10, 10)
        Me.DefaultHotkeyButton.MinimumSize = New System.Drawing.Size(87, 27)
        Me.DefaultHotkeyButton.Name = "DefaultHotkeyButton"
        Me.DefaultHotkeyButton.Size = New System.Drawing.Size(87, 28)
        Me.DefaultHotkeyButton.TabIndex = 4
        Me.DefaultHotkeyButton.Text = "Default"
        Me.DefaultHotkeyButton.UseVisualStyleBackColor = True
        '
        'NameLabel
        '
        Me.NameLabel.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.NameLabel.AutoSize = True
        Me.NameLabel.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NameLabel.Location = New System.Drawing.Point(47, 208)
        Me.NameLabel.Margin = New System.Windows.Forms.Padding(10, 3, 3, 3)
        Me.NameLabel.Name = "NameLabel"
        Me.NameLabel.Size = New System.Drawing.Size(88, 18)
        Me.NameLabel.TabIndex = 5
        Me.NameLabel.Text = "Name:"
        '
        'NameTextBox
        '
        Me.NameTextBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.NameTextBox.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NameTextBox.Location = New System.Drawing.Point(138, 207)
        Me.NameTextBox.Margin = New System.Windows.Forms.Padding(0, 3, 0, 3)
        Me.NameTextBox.Name = "NameTextBox"
        Me.NameTextBox.Placeholder = "Display name"
        Me.NameTextBox.Size = New System.Drawing.Size(239, 21)
        Me.NameTextBox.TabIndex = 2
        '
        'ButtonsFlowLayoutPanel
        '
        ButtonsFlowLayoutPanel.AutoSize = True
        ButtonsFlowLayoutPanel.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        ButtonsFlowLayoutPanel.BackColor = System.Drawing.SystemColors.ControlLightLight
        DetailForm_Fill_Panel.SetColumnSpan(ButtonsFlowLayoutPanel, 3)
        ButtonsFlowLayoutPanel.Controls.Add(Me.StornoButton)
        ButtonsFlowLayoutPanel.Controls.Add(Me.OkButton)
        ButtonsFlowLayoutPanel.Dock = System.Windows.Forms.DockStyle.Fill
        ButtonsFlowLayoutPanel.FlowDirection = System.Windows.Forms.FlowDirection.RightToLeft
        ButtonsFlowLayoutPanel.Location = New System.Drawing.Point(0, 271)
        ButtonsFlowLayoutPanel.Margin = New System.Windows.Forms.Padding(0)
        ButtonsFlowLayoutPanel.Name = "ButtonsFlowLayoutPanel"
        ButtonsFlowLayoutPanel.Size = New System.Drawing.Size(484, 52)
        ButtonsFlowLayoutPanel.TabIndex = 8
        '
        'StornoButton
        '
        Me.StornoButton.AutoSize = True
        Me.StornoButton.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.StornoButton.BackColor = System.Drawing.SystemColors.Control
        Me.StornoButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.StornoButton.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StornoButton.Location = New System.Drawing.Point(385, 12)
        Me.StornoButton.Margin = New System.Windows.Forms.Padding(0, 12, 12, 12)
        Me.StornoButton.MinimumSize = New System.Drawing.Size(87, 27)
        Me.StornoButton.Name = "StornoButton"
        Me.StornoButton.Size = New System.Drawing.Size(87, 28)
        Me.StornoButton.TabIndex = 1
        Me.StornoButton.Text = "Storno"
        Me.StornoButton.UseVisualStyleBackColor = True
        '
        'OkButton
        '
        Me.OkButton.AutoSize = True
        Me.OkButton.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.OkButton.BackColor = System.Drawing.SystemColors.Control
        Me.OkButton.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.OkButton.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OkButton.Location = New System.Drawing.Point(286, 12)
        Me.OkButton.Margin = New System.Windows.Forms.Padding(12)
        Me.OkButton.MinimumSize = New System.Drawing.Size(87, 27)
        Me.OkButton.Name = "OkButton"
        Me.OkButton.Size = New System.Drawing.Size(87, 28)
        Me.OkButton.TabIndex = 0
        Me.OkButton.Text = "OK"
        Me.OkButton.UseVisualStyleBackColor = True
        '
        'ToolStripSeparator2
        '
        ToolStripSeparator2.Name = "ToolStripSeparator2"
        ToolStripSeparator2.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStrip
        '
        Me.ToolStrip.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStrip.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel1, Me.TextTypeToolStripButton, Me.RtfTypeToolStripButton, Me.ScriptTypeToolStripButton, Me.ImageTypeToolStripButton, ToolStripSeparator2, Me.ClearToolStripButton})
        Me.ToolStrip.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.Size = New System.Drawing.Size(484, 39)
        Me.ToolStrip.TabIndex = 0
        Me.ToolStrip.Text = "Tool Strip"
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(39, 36)
        Me.ToolStripLabel1.Text = "Type"
        '
        'TextTypeToolStripButton
        '
        Me.TextTypeToolStripButton.CheckOnClick = True
        Me.TextTypeToolStripButton.Image = My.Resources.Resources.Text_Document_32_n_p
        Me.TextTypeToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TextTypeToolStripButton.Name = "TextTypeToolStripButton"
        Me.TextTypeToolStripButton.Size = New System.Drawing.Size(69, 36)
        Me.TextTypeToolStripButton.Text = "Text"
        '
        'RtfTypeToolStripButton
        '
        Me.RtfTypeToolStripButton.CheckOnClick = True
        Me.RtfTypeToolStripButton.Image = My.Resources.Resources.RichText
        Me.RtfTypeToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.RtfTypeToolStripButton.Name = "RtfTypeToolStripButton"
        Me.RtfTypeToolStripButton.Size = New System.Drawing.Size(97, 36)
        Me.RtfTypeToolStripButton.Text = "Rich text"
        '
        'ScriptTypeToolStripButton
        '
        Me.ScriptTypeToolStripButton.CheckOnClick = True
        Me.ScriptTypeToolStripButton.Image = My.Resources.Resources.Script_32_n_p
        Me.ScriptTypeToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ScriptTypeToolStripButton.Name = "ScriptTypeToolStripButton"
        Me.ScriptTypeToolStripButton.Size = New System.Drawing.Size(77, 36)
        Me.ScriptTypeToolStripButton.Text = "Script"
        '
        'ImageTypeToolStripButton
        '
        Me.ImageTypeToolStripButton.CheckOnClick = True
        Me.ImageTypeToolStripButton.Image = My.Resources.Resources.Picture_32_n_p
        Me.ImageTypeToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ImageTypeToolStripButton.Name = "ImageTypeToolStripButton"
        Me.ImageTypeToolStripButton.Size = New System.Drawing.Size(75, 36)
        Me.ImageTypeToolStripButton.Text = "Image"
        '
        'ClearToolStripButton
        '
        Me.ClearToolStripButton.Image = My.Resources.Resources.Eraser_32_n_p
        Me.ClearToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ClearToolStripButton.Name = "ClearToolStripButton"
        Me.ClearToolStripButton.Size = New System.Drawing.Size(72, 36)
        Me.ClearToolStripButton.Text = "Clear"
        Me.ClearToolStripButton.ToolTipText = "Clear Content"
        '
        'MyShortcutConflictDetector
        '
        Me.MyShortcutConflictDetector.BlinkStyle = System.Windows.Forms.ErrorBlinkStyle.NeverBlink
        Me.MyShortcutConflictDetector.ContainerControl = Me
        Me.MyShortcutConflictDetector.DisplayControl = Me.ShortcutTextBox
        '
        'ClipDetailForm
        '
        Me.AcceptButton = Me.OkButton
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(484, 362)
        Me.Controls.Add(DetailForm_Fill_Panel)
        Me.Controls.Add(Me.ToolStrip)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(300, 300)
        Me.Name = "ClipDetailForm"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Clipboard Item Details"
        DetailForm_Fill_Panel.ResumeLayout(False)
        DetailForm_Fill_Panel.PerformLayout()
        ButtonsFlowLayoutPanel.ResumeLayout(False)
        ButtonsFlowLayoutPanel.PerformLayout()
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        CType(Me.MyShortcutConflictDetector, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents ShortcutTextBox As Tellenia.Forms.Controls.ShortcutTextBox
    Friend WithEvents ShortcutLabel As System.Windows.Forms.Label
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents DefaultHotkeyButton As System.Windows.Forms.Button
    Friend WithEvents NameLabel As System.Windows.Forms.Label
    Friend WithEvents NameTextBox As PlaceholderTextBox
    Friend WithEvents OkButton As System.Windows.Forms.Button
    Friend WithEvents StornoButton As System.Windows.Forms.Button
    Friend WithEvents EditorPanel As System.Windows.Forms.Panel
    Private WithEvents TextTypeToolStripButton As System.Windows.Forms.ToolStripButton
    Private WithEvents RtfTypeToolStripButton As System.Windows.Forms.ToolStripButton
    Private WithEvents ScriptTypeToolStripButton As System.Windows.Forms.ToolStripButton
    Private WithEvents ImageTypeToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents MyShortcutConflictDetector As FastPaste.Model.ShortcutConflictDetector
    Friend WithEvents ClearToolStripButton As System.Windows.Forms.ToolStripButton
End Class
End Namespace
