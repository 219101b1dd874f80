Namespace FastPaste.UI
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ExportForm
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
        Me.MyWebBrowser = New System.Windows.Forms.WebBrowser
        Me.MyCancelButton = New System.Windows.Forms.Button
        Me.PrintButton = New Tellenia.Forms.Controls.Button
        Me.MyOkButton = New System.Windows.Forms.Button
        Me.MySaveFileDialog = New System.Windows.Forms.SaveFileDialog
        Dim WebBrowserContainer As System.Windows.Forms.Panel = New System.Windows.Forms.Panel
        Dim UsermanualFooter1 As BottomBorderPanel = New BottomBorderPanel
        Dim MinimizableFlowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel = New System.Windows.Forms.FlowLayoutPanel
        Dim UsermanualHeader1 As HeaderPanel = New HeaderPanel
        WebBrowserContainer.SuspendLayout()
        UsermanualFooter1.Content.SuspendLayout()
        UsermanualFooter1.SuspendLayout()
        MinimizableFlowLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'WebBrowserContainer
        '
        WebBrowserContainer.AutoSize = True
        WebBrowserContainer.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        WebBrowserContainer.Controls.Add(Me.MyWebBrowser)
        WebBrowserContainer.Dock = System.Windows.Forms.DockStyle.Fill
        WebBrowserContainer.Location = New System.Drawing.Point(0, 67)
        WebBrowserContainer.Margin = New System.Windows.Forms.Padding(0)
        WebBrowserContainer.Name = "WebBrowserContainer"
        WebBrowserContainer.Size = New System.Drawing.Size(484, 296)
        WebBrowserContainer.TabIndex = 5
        '
        'MyWebBrowser
        '
        Me.MyWebBrowser.AllowNavigation = False
        Me.MyWebBrowser.AllowWebBrowserDrop = False
        Me.MyWebBrowser.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MyWebBrowser.IsWebBrowserContextMenuEnabled = False
        Me.MyWebBrowser.Location = New System.Drawing.Point(0, 0)
        Me.MyWebBrowser.Margin = New System.Windows.Forms.Padding(0)
        Me.MyWebBrowser.MinimumSize = New System.Drawing.Size(20, 20)
        Me.MyWebBrowser.Name = "MyWebBrowser"
        Me.MyWebBrowser.ScriptErrorsSuppressed = True
        Me.MyWebBrowser.Size = New System.Drawing.Size(484, 296)
        Me.MyWebBrowser.TabIndex = 4
        Me.MyWebBrowser.TabStop = False
        '
        'UsermanualFooter1
        '
        UsermanualFooter1.AutoSize = True
        UsermanualFooter1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        UsermanualFooter1.BackColor = System.Drawing.SystemColors.ControlLightLight
        '
        'UsermanualFooter1.Content
        '
        UsermanualFooter1.Content.AutoSize = True
        UsermanualFooter1.Content.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        UsermanualFooter1.Content.BackColor = System.Drawing.SystemColors.Control
        UsermanualFooter1.Content.Controls.Add(MinimizableFlowLayoutPanel1)
        UsermanualFooter1.Content.Dock = System.Windows.Forms.DockStyle.Fill
        UsermanualFooter1.Content.Location = New System.Drawing.Point(0, 1)
        UsermanualFooter1.Content.Margin = New System.Windows.Forms.Padding(0, 1, 0, 0)
        UsermanualFooter1.Content.Name = "Content"
        UsermanualFooter1.Content.Size = New System.Drawing.Size(484, 56)
        UsermanualFooter1.Content.TabIndex = 15
        UsermanualFooter1.ContentPanel = UsermanualFooter1.Content
        UsermanualFooter1.Dock = System.Windows.Forms.DockStyle.Bottom
        UsermanualFooter1.Location = New System.Drawing.Point(0, 363)
        UsermanualFooter1.Margin = New System.Windows.Forms.Padding(0)
        UsermanualFooter1.Name = "UsermanualFooter1"
        UsermanualFooter1.Size = New System.Drawing.Size(484, 57)
        UsermanualFooter1.TabIndex = 1
        UsermanualFooter1.TabStop = False
        '
        'MinimizableFlowLayoutPanel1
        '
        MinimizableFlowLayoutPanel1.AutoSize = True
        MinimizableFlowLayoutPanel1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        MinimizableFlowLayoutPanel1.Controls.Add(Me.MyCancelButton)
        MinimizableFlowLayoutPanel1.Controls.Add(Me.PrintButton)
        MinimizableFlowLayoutPanel1.Controls.Add(Me.MyOkButton)
        MinimizableFlowLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        MinimizableFlowLayoutPanel1.FlowDirection = System.Windows.Forms.FlowDirection.RightToLeft
        MinimizableFlowLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        MinimizableFlowLayoutPanel1.Name = "MinimizableFlowLayoutPanel1"
        MinimizableFlowLayoutPanel1.Size = New System.Drawing.Size(484, 56)
        MinimizableFlowLayoutPanel1.TabIndex = 6
        '
        'MyCancelButton
        '
        Me.MyCancelButton.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.MyCancelButton.AutoSize = True
        Me.MyCancelButton.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.MyCancelButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.MyCancelButton.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MyCancelButton.Location = New System.Drawing.Point(385, 12)
        Me.MyCancelButton.Margin = New System.Windows.Forms.Padding(0, 12, 12, 12)
        Me.MyCancelButton.MinimumSize = New System.Drawing.Size(87, 27)
        Me.MyCancelButton.Name = "MyCancelButton"
        Me.MyCancelButton.Padding = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.MyCancelButton.Size = New System.Drawing.Size(87, 32)
        Me.MyCancelButton.TabIndex = 2
        Me.MyCancelButton.Text = "Abbrechen"
        Me.MyCancelButton.UseVisualStyleBackColor = True
        '
        'PrintButton
        '
        Me.PrintButton.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.PrintButton.AutoSize = True
        Me.PrintButton.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.PrintButton.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PrintButton.Image = My.Resources.Resources.Printer_16_n_p
        Me.PrintButton.Location = New System.Drawing.Point(286, 12)
        Me.PrintButton.Margin = New System.Windows.Forms.Padding(0, 12, 12, 12)
        Me.PrintButton.MinimumSize = New System.Drawing.Size(87, 27)
        Me.PrintButton.Name = "PrintButton"
        Me.PrintButton.Padding = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.PrintButton.Size = New System.Drawing.Size(87, 32)
        Me.PrintButton.Style = Tellenia.Forms.Controls.ButtonStyle.ImageAndText
        Me.PrintButton.TabIndex = 1
        Me.PrintButton.Text = "Drucken"
        Me.PrintButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.PrintButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.PrintButton.UseVisualStyleBackColor = True
        '
        'MyOkButton
        '
        Me.MyOkButton.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.MyOkButton.AutoSize = True
        Me.MyOkButton.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.MyOkButton.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MyOkButton.Image = My.Resources.Resources.Save_Blue_16_n_p
        Me.MyOkButton.Location = New System.Drawing.Point(147, 12)
        Me.MyOkButton.Margin = New System.Windows.Forms.Padding(0, 12, 12, 12)
        Me.MyOkButton.MinimumSize = New System.Drawing.Size(87, 27)
        Me.MyOkButton.Name = "MyOkButton"
        Me.MyOkButton.Padding = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.MyOkButton.Size = New System.Drawing.Size(127, 32)
        Me.MyOkButton.TabIndex = 0
        Me.MyOkButton.Text = "Speichern unter..."
        Me.MyOkButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.MyOkButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.MyOkButton.UseVisualStyleBackColor = True
        '
        'UsermanualHeader1
        '
        UsermanualHeader1.BackColor = System.Drawing.Color.White
        UsermanualHeader1.Dock = System.Windows.Forms.DockStyle.Top
        UsermanualHeader1.HeaderText = "Export"
        UsermanualHeader1.Location = New System.Drawing.Point(0, 0)
        UsermanualHeader1.Name = "UsermanualHeader1"
        UsermanualHeader1.Picture = My.Resources.Resources.Next_Document_32_n_p
        UsermanualHeader1.Size = New System.Drawing.Size(484, 67)
        UsermanualHeader1.SubText = "Drucken Sie Ihr Projekt aus oder speichern Sie es in einer externen HTML-Datei."
        UsermanualHeader1.TabIndex = 0
        UsermanualHeader1.TabStop = False
        '
        'MySaveFileDialog
        '
        Me.MySaveFileDialog.DefaultExt = "html"
        Me.MySaveFileDialog.FileName = "Project.html"
        Me.MySaveFileDialog.Filter = "Webseite(*.html)|*.html|Webseite(*.htm)|*.htm|TXT-Datei(*.txt)|*.txt"
        Me.MySaveFileDialog.Title = "Project speichern unter..."
        '
        'ExportForm
        '
        Me.AcceptButton = Me.MyOkButton
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.MyCancelButton
        Me.ClientSize = New System.Drawing.Size(484, 420)
        Me.Controls.Add(WebBrowserContainer)
        Me.Controls.Add(UsermanualFooter1)
        Me.Controls.Add(UsermanualHeader1)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(380, 300)
        Me.Name = "ExportForm"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Export"
        WebBrowserContainer.ResumeLayout(False)
        UsermanualFooter1.Content.ResumeLayout(False)
        UsermanualFooter1.Content.PerformLayout()
        UsermanualFooter1.ResumeLayout(False)
        UsermanualFooter1.PerformLayout()
        MinimizableFlowLayoutPanel1.ResumeLayout(False)
        MinimizableFlowLayoutPanel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MyWebBrowser As System.Windows.Forms.WebBrowser
    Friend WithEvents MySaveFileDialog As System.Windows.Forms.SaveFileDialog
    Private WithEvents MyCancelButton As System.Windows.Forms.Button
    Private WithEvents MyOkButton As System.Windows.Forms.Button
    Private WithEvents PrintButton As Tellenia.Forms.Controls.Button
End Class
End Namespace
