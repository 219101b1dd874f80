Namespace FastPaste.UI.Controls
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RichTextEditor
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
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.UndoToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.RedoToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.LeftAlignToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.CenterAlignToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.RightAlignToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.BoldToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ItalicToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.UnderlineToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.StrikeToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.FontToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.FontColorToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.BulletToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ContentRichTextBox = New System.Windows.Forms.RichTextBox()
        Me.OpenFileDialog = New System.Windows.Forms.OpenFileDialog()
        Me.SaveFileDialog = New System.Windows.Forms.SaveFileDialog()
        Me.FontDialog = New System.Windows.Forms.FontDialog()
        Me.ColorDialog = New System.Windows.Forms.ColorDialog()
        Me.TimeTokenToolStripButton = New System.Windows.Forms.ToolStripButton()
        Dim ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Dim ToolStripButton1 As System.Windows.Forms.ToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.CommandToolStrip.SuspendLayout()
        Me.SuspendLayout()
        '
        'CommandToolStrip
        '
        Me.CommandToolStrip.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CommandToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OpenFromFileToolStripButton, Me.SaveToFileToolStripButton, Me.ToolStripSeparator1, Me.UndoToolStripButton, Me.RedoToolStripButton, Me.ToolStripSeparator3, Me.LeftAlignToolStripButton, Me.CenterAlignToolStripButton, Me.RightAlignToolStripButton, Me.ToolStripSeparator4, Me.BoldToolStripButton, Me.ItalicToolStripButton, Me.UnderlineToolStripButton, Me.StrikeToolStripButton, Me.ToolStripSeparator5, Me.FontToolStripButton, Me.FontColorToolStripButton, Me.ToolStripSeparator2, Me.BulletToolStripButton, ToolStripSeparator6, ToolStripButton1, Me.TimeTokenToolStripButton})
        Me.CommandToolStrip.Location = New System.Drawing.Point(0, 0)
        Me.CommandToolStrip.Name = "CommandToolStrip"
        Me.CommandToolStrip.Size = New System.Drawing.Size(450, 25)
        Me.CommandToolStrip.TabIndex = 0
        Me.CommandToolStrip.Text = "工具栏"
        '
        'OpenFromFileToolStripButton
        '
        Me.OpenFromFileToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.OpenFromFileToolStripButton.Image = Global.My.Resources.Resources.Open_File_or_Folder_16_n_p
        Me.OpenFromFileToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.OpenFromFileToolStripButton.Name = "OpenFromFileToolStripButton"
        Me.OpenFromFileToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.OpenFromFileToolStripButton.Text = "从文件载入"
        '
        'SaveToFileToolStripButton
        '
        Me.SaveToFileToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.SaveToFileToolStripButton.Image = Global.My.Resources.Resources.Save_Blue_16_n_p
        Me.SaveToFileToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.SaveToFileToolStripButton.Name = "SaveToFileToolStripButton"
        Me.SaveToFileToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.SaveToFileToolStripButton.Text = "保存到文件"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'UndoToolStripButton
        '
        Me.UndoToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.UndoToolStripButton.Enabled = False
        Me.UndoToolStripButton.Image = Global.My.Resources.Resources.Undo_16_n_p
        Me.UndoToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.UndoToolStripButton.Name = "UndoToolStripButton"
        Me.UndoToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.UndoToolStripButton.Text = "撤销"
        '
        'RedoToolStripButton
        '
        Me.RedoToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.RedoToolStripButton.Enabled = False
        Me.RedoToolStripButton.Image = Global.My.Resources.Resources.Redo_16_n_p
        Me.RedoToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.RedoToolStripButton.Name = "RedoToolStripButton"
        Me.RedoToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.RedoToolStripButton.Text = "重做"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 25)
        '
        'LeftAlignToolStripButton
        '
        Me.LeftAlignToolStripButton.CheckOnClick = True
        Me.LeftAlignToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.LeftAlignToolStripButton.Image = Global.My.Resources.Resources.Left_Align_Text_16_n_p
        Me.LeftAlignToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.LeftAlignToolStripButton.Name = "LeftAlignToolStripButton"
        Me.LeftAlignToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.LeftAlignToolStripButton.Text = "左对齐"
        '
        'CenterAlignToolStripButton
        '
        Me.CenterAlignToolStripButton.CheckOnClick = True
        Me.CenterAlignToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.CenterAlignToolStripButton.Image = Global.My.Resources.Resources.Center_Text_16_n_p
        Me.CenterAlignToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CenterAlignToolStripButton.Name = "CenterAlignToolStripButton"
        Me.CenterAlignToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.CenterAlignToolStripButton.Text = "居中"
        '
        'RightAlignToolStripButton
        '
        Me.RightAlignToolStripButton.CheckOnClick = True
        Me.RightAlignToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.RightAlignToolStripButton.Image = Global.My.Resources.Resources.Right_Align_Text_16_n_p
        Me.RightAlignToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.RightAlignToolStripButton.Name = "RightAlignToolStripButton"
        Me.RightAlignToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.RightAlignToolStripButton.Text = "右对齐"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 25)
        '
        'BoldToolStripButton
        '
        Me.BoldToolStripButton.CheckOnClick = True
        Me.BoldToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BoldToolStripButton.Image = Global.My.Resources.Resources.Bold_16_n_p
        Me.BoldToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.BoldToolStripButton.Name = "BoldToolStripButton"
        Me.BoldToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.BoldToolStripButton.Text = "粗体"
        '
        'ItalicToolStripButton
        '
        Me.ItalicToolStripButton.CheckOnClick = True
        Me.ItalicToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ItalicToolStripButton.Image = Global.My.Resources.Resources.Italic_16_n_p
        Me.ItalicToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ItalicToolStripButton.Name = "ItalicToolStripButton"
        Me.ItalicToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.ItalicToolStripButton.Text = "斜体"
        '
        'UnderlineToolStripButton
        '
        Me.UnderlineToolStripButton.CheckOnClick = True
        Me.UnderlineToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.UnderlineToolStripButton.Image = Global.My.Resources.Resources.Underline_16_n_p
        Me.UnderlineToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.UnderlineToolStripButton.Name = "UnderlineToolStripButton"
        Me.UnderlineToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.UnderlineToolStripButton.Text = "下划线"
        '
        'StrikeToolStripButton
        '
        Me.StrikeToolStripButton.CheckOnClick = True
        Me.StrikeToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.StrikeToolStripButton.Image = Global.My.Resources.Resources.Strikeout_16_n_p
        Me.StrikeToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.StrikeToolStripButton.Name = "StrikeToolStripButton"
        Me.StrikeToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.StrikeToolStripButton.Text = "删除线"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 25)
        '
        'FontToolStripButton
        '
        Me.FontToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.FontToolStripButton.Image = Global.My.Resources.Resources.Font_16_n_p
        Me.FontToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.FontToolStripButton.Name = "FontToolStripButton"
        Me.FontToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.FontToolStripButton.Text = "字体"
        '
        'FontColorToolStripButton
        '
        Me.FontColorToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.FontColorToolStripButton.Image = Global.My.Resources.Resources.Font_Color_16_n_p
        Me.FontColorToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.FontColorToolStripButton.Name = "FontColorToolStripButton"
        Me.FontColorToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.FontColorToolStripButton.Text = "字体颜色"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'BulletToolStripButton
        '
        Me.BulletToolStripButton.CheckOnClick = True
        Me.BulletToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BulletToolStripButton.Image = Global.My.Resources.Resources.Bullets_16_n_p
        Me.BulletToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.BulletToolStripButton.Name = "BulletToolStripButton"
        Me.BulletToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.BulletToolStripButton.Text = "项目符号"
        '
        'ContentRichTextBox
        '
        Me.ContentRichTextBox.AcceptsTab = True
        Me.ContentRichTextBox.AutoWordSelection = True
        Me.ContentRichTextBox.BulletIndent = 4
        Me.ContentRichTextBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ContentRichTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ContentRichTextBox.Location = New System.Drawing.Point(0, 25)
        Me.ContentRichTextBox.Name = "ContentRichTextBox"
        Me.ContentRichTextBox.Size = New System.Drawing.Size(450, 175)
        Me.ContentRichTextBox.TabIndex = 1
        Me.ContentRichTextBox.Text = ""
        '
        'OpenFileDialog
        '
        Me.OpenFileDialog.DefaultExt = ".txt"
        Me.OpenFileDialog.FileName = "document1.rtf"
        Me.OpenFileDialog.Filter = "RTF文件|*.rtf|所有文件|*.*"
        Me.OpenFileDialog.Title = "选择RTF文件"
        '
        'SaveFileDialog
        '
        Me.SaveFileDialog.DefaultExt = "rtf"
        '
        'FontDialog
        '
        Me.FontDialog.ShowColor = True
        Me.FontDialog.ShowHelp = True
        '
        'ColorDialog
        '
        Me.ColorDialog.ShowHelp = True
        '
        'ToolStripSeparator6
        '
        ToolStripSeparator6.Name = "ToolStripSeparator6"
        ToolStripSeparator6.Size = New System.Drawing.Size(6, 25)
        '
        'TimeTokenToolStripButton
        '
        Me.TimeTokenToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TimeTokenToolStripButton.Image = Global.My.Resources.Resources.Clock_16_n_p
        Me.TimeTokenToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TimeTokenToolStripButton.Name = "TimeTokenToolStripButton"
        Me.TimeTokenToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.TimeTokenToolStripButton.Text = "插入时间"
        '
        'ToolStripButton1
        '
        ToolStripButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        ToolStripButton1.Image = Global.My.Resources.Resources.Calendar_2_Blank_16_n_p
        ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        ToolStripButton1.Name = "ToolStripButton1"
        ToolStripButton1.Size = New System.Drawing.Size(23, 22)
        ToolStripButton1.Text = "插入日期"
        AddHandler ToolStripButton1.Click, AddressOf Me.ToolStripButton1_Click
        '
        'RichTextEditor
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Controls.Add(Me.ContentRichTextBox)
        Me.Controls.Add(Me.CommandToolStrip)
        Me.MinimumSize = New System.Drawing.Size(450, 200)
        Me.Name = "RichTextEditor"
        Me.Size = New System.Drawing.Size(450, 200)
        Me.CommandToolStrip.ResumeLayout(False)
        Me.CommandToolStrip.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents CommandToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents ContentRichTextBox As System.Windows.Forms.RichTextBox
    Friend WithEvents OpenFromFileToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents SaveToFileToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents OpenFileDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents SaveFileDialog As System.Windows.Forms.SaveFileDialog
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents BoldToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ItalicToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents UnderlineToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents StrikeToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents FontToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents FontDialog As System.Windows.Forms.FontDialog
    Friend WithEvents UndoToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents RedoToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents BulletToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents LeftAlignToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents CenterAlignToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents RightAlignToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents FontColorToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ColorDialog As System.Windows.Forms.ColorDialog
    Friend WithEvents TimeTokenToolStripButton As System.Windows.Forms.ToolStripButton


End Class
End Namespace
