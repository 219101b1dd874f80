Namespace FastPaste.UI.Controls
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TextEditor
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Me.CommandToolStrip = New System.Windows.Forms.ToolStrip()
        Me.OpenFromFileToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.SaveToFileToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ContentTextBox = New PlaceholderTextBox()
        Me.OpenFileDialog = New System.Windows.Forms.OpenFileDialog()
        Me.SaveFileDialog = New System.Windows.Forms.SaveFileDialog()
        Me.TimeTokenToolStripButton = New System.Windows.Forms.ToolStripButton()
        Dim ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Dim InsertDateToolStripButton As System.Windows.Forms.ToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.CommandToolStrip.SuspendLayout()
        Me.SuspendLayout()
        '
        'CommandToolStrip
        '
        Me.CommandToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OpenFromFileToolStripButton, Me.SaveToFileToolStripButton, ToolStripSeparator8, InsertDateToolStripButton, Me.TimeTokenToolStripButton})
        Me.CommandToolStrip.Location = New System.Drawing.Point(0, 0)
        Me.CommandToolStrip.Name = "CommandToolStrip"
        Me.CommandToolStrip.Size = New System.Drawing.Size(300, 25)
        Me.CommandToolStrip.TabIndex = 0
        Me.CommandToolStrip.Text = "CommandToolStrip"
        '
        'OpenFromFileToolStripButton
        '
        Me.OpenFromFileToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.OpenFromFileToolStripButton.Image = Global.My.Resources.Resources.Open_File_or_Folder_16_n_p
        Me.OpenFromFileToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.OpenFromFileToolStripButton.Name = "OpenFromFileToolStripButton"
        Me.OpenFromFileToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.OpenFromFileToolStripButton.Text = "将文本从文件中读取。"
        '
        'SaveToFileToolStripButton
        '
        Me.SaveToFileToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.SaveToFileToolStripButton.Image = Global.My.Resources.Resources.Save_Blue_16_n_p
        Me.SaveToFileToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.SaveToFileToolStripButton.Name = "SaveToFileToolStripButton"
        Me.SaveToFileToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.SaveToFileToolStripButton.Text = "将文本保存到文件。"
        '
        'ContentTextBox
        '
        Me.ContentTextBox.AcceptsReturn = True
        Me.ContentTextBox.AcceptsTab = True
        Me.ContentTextBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ContentTextBox.Font = New System.Drawing.Font("Consolas", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ContentTextBox.Location = New System.Drawing.Point(0, 25)
        Me.ContentTextBox.Multiline = True
        Me.ContentTextBox.Name = "ContentTextBox"
        Me.ContentTextBox.Placeholder = Nothing
        Me.ContentTextBox.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.ContentTextBox.Size = New System.Drawing.Size(300, 175)
        Me.ContentTextBox.TabIndex = 1
        '
        'OpenFileDialog
        '
        Me.OpenFileDialog.DefaultExt = "txt"
        Me.OpenFileDialog.FileName = "output"
        Me.OpenFileDialog.Filter = "文本文件 (*.txt)|*.txt|所有文件 (*.*)|*.*"
        Me.OpenFileDialog.Title = "打开文本文件"
        '
        'SaveFileDialog
        '
        Me.SaveFileDialog.DefaultExt = "txt"
        Me.SaveFileDialog.Filter = "文本文件 (*.txt)|*.txt|所有文件 (*.*)|*.*"
        Me.SaveFileDialog.FilterIndex = 2
        '
        'ToolStripSeparator8
        '
        ToolStripSeparator8.Name = "ToolStripSeparator8"
        ToolStripSeparator8.Size = New System.Drawing.Size(6, 25)
        '
        'InsertDateToolStripButton
        '
        InsertDateToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        InsertDateToolStripButton.Image = Global.My.Resources.Resources.Calendar_2_Blank_16_n_p
        InsertDateToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        InsertDateToolStripButton.Name = "InsertDateToolStripButton"
        InsertDateToolStripButton.Size = New System.Drawing.Size(23, 22)
        InsertDateToolStripButton.Text = "插入日期"
        AddHandler InsertDateToolStripButton.Click, AddressOf Me.InsertDateToolStripButton_Click
        '
        'TimeTokenToolStripButton
        '
        Me.TimeTokenToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TimeTokenToolStripButton.Image = Global.My.Resources.Resources.Clock_16_n_p
        Me.TimeTokenToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TimeTokenToolStripButton.Name = "TimeTokenToolStripButton"
        Me.TimeTokenToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.TimeTokenToolStripButton.Text = "插入时间索引"
        '
        'TextEditor
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Controls.Add(Me.ContentTextBox)
        Me.Controls.Add(Me.CommandToolStrip)
        Me.MinimumSize = New System.Drawing.Size(300, 200)
        Me.Name = "TextEditor"
        Me.Size = New System.Drawing.Size(300, 200)
        Me.CommandToolStrip.ResumeLayout(False)
        Me.CommandToolStrip.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents CommandToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents ContentTextBox As PlaceholderTextBox
    Friend WithEvents OpenFileDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents SaveFileDialog As System.Windows.Forms.SaveFileDialog
    Friend WithEvents OpenFromFileToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents SaveToFileToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents TimeTokenToolStripButton As System.Windows.Forms.ToolStripButton

End Class
End Namespace
