Namespace FastPaste.UI.Controls
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ScriptEditor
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
        Me.DateTokenToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.TimeTokenToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ContentTextBox = New IntelliSenseRichTextBox()
        Me.OpenFileDialog = New System.Windows.Forms.OpenFileDialog()
        Me.SaveFileDialog = New System.Windows.Forms.SaveFileDialog()
        Dim ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.CommandToolStrip.SuspendLayout()
        Me.SuspendLayout()
        '
        'CommandToolStrip
        '
        Me.CommandToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OpenFromFileToolStripButton, Me.SaveToFileToolStripButton, ToolStripSeparator1, Me.DateTokenToolStripButton, Me.TimeTokenToolStripButton})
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
        Me.OpenFromFileToolStripButton.Text = "Read the script from a file."
        '
        'SaveToFileToolStripButton
        '
        Me.SaveToFileToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.SaveToFileToolStripButton.Image = Global.My.Resources.Resources.Save_Blue_16_n_p
        Me.SaveToFileToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.SaveToFileToolStripButton.Name = "SaveToFileToolStripButton"
        Me.SaveToFileToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.SaveToFileToolStripButton.Text = "Save the script to a file."
        '
        'ToolStripSeparator1
        '
        ToolStripSeparator1.Name = "ToolStripSeparator1"
        ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'DateTokenToolStripButton
        '
        Me.DateTokenToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.DateTokenToolStripButton.Image = Global.My.Resources.Resources.Calendar_2_Blank_16_n_p
        Me.DateTokenToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.DateTokenToolStripButton.Name = "DateTokenToolStripButton"
        Me.DateTokenToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.DateTokenToolStripButton.Text = "Insert date"
        '
        'TimeTokenToolStripButton
        '
        Me.TimeTokenToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TimeTokenToolStripButton.Image = Global.My.Resources.Resources.Clock_16_n_p
        Me.TimeTokenToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TimeTokenToolStripButton.Name = "TimeTokenToolStripButton"
        Me.TimeTokenToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.TimeTokenToolStripButton.Text = "Insert time"
        '
        'ContentTextBox
        '
        Me.ContentTextBox.AcceptsTab = True
        Me.ContentTextBox.DetectUrls = False
        Me.ContentTextBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ContentTextBox.Font = New System.Drawing.Font("Consolas", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ContentTextBox.Location = New System.Drawing.Point(0, 25)
        Me.ContentTextBox.Name = "ContentTextBox"
        Me.ContentTextBox.Size = New System.Drawing.Size(300, 175)
        Me.ContentTextBox.TabIndex = 1
        Me.ContentTextBox.Text = ""
        '
        'OpenFileDialog
        '
        Me.OpenFileDialog.DefaultExt = "txt"
        Me.OpenFileDialog.Filter = "Text files (*.txt)|*.txt|All files (*.*)|*.*"
        Me.OpenFileDialog.Title = "Open script file"
        '
        'SaveFileDialog
        '
        Me.SaveFileDialog.DefaultExt = "txt"
        Me.SaveFileDialog.Filter = "Text files (*.txt)|*.txt|All files (*.*)|*.*"
        '
        'ScriptEditor
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.ContentTextBox)
        Me.Controls.Add(Me.CommandToolStrip)
        Me.MinimumSize = New System.Drawing.Size(300, 200)
        Me.Name = "ScriptEditor"
        Me.Size = New System.Drawing.Size(300, 200)
        Me.CommandToolStrip.ResumeLayout(False)
        Me.CommandToolStrip.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents CommandToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents ContentTextBox As IntelliSenseRichTextBox
    Friend WithEvents OpenFileDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents SaveFileDialog As System.Windows.Forms.SaveFileDialog
    Friend WithEvents OpenFromFileToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents SaveToFileToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents DateTokenToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents TimeTokenToolStripButton As System.Windows.Forms.ToolStripButton

End Class
End Namespace
