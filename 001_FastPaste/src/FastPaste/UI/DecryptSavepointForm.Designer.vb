Namespace FastPaste.UI
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DecryptSavepointForm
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
        Me.MyCancelButton = New System.Windows.Forms.Button()
        Me.MyAcceptButton = New System.Windows.Forms.Button()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.PasswordTextBox = New PlaceholderTextBox()
        Me.MyErrorProvider = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.FormHeader = New HeaderPanel()
        Dim GradientPanel1 As BottomBorderPanel = New BottomBorderPanel()
        Dim FlowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel = New System.Windows.Forms.FlowLayoutPanel()
        Dim Label1 As System.Windows.Forms.Label = New System.Windows.Forms.Label()
        GradientPanel1.Content.SuspendLayout()
        GradientPanel1.SuspendLayout()
        FlowLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.MyErrorProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'FormHeader
        '
        Me.FormHeader.BackColor = System.Drawing.Color.White
        Me.FormHeader.Dock = System.Windows.Forms.DockStyle.Top
        Me.FormHeader.HeaderText = "Enter the password of this project."
        Me.FormHeader.Location = New System.Drawing.Point(0, 0)
        Me.FormHeader.Name = "FormHeader"
        Me.FormHeader.Picture = Global.My.Resources.Resources.Key_48_n_p
        Me.FormHeader.Size = New System.Drawing.Size(492, 67)
        Me.FormHeader.SubText = "This project is protected by a password."
        Me.FormHeader.TabIndex = 0
        Me.FormHeader.TabStop = False
        '
        'GradientPanel1
        '
        GradientPanel1.AutoSize = True
        GradientPanel1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        GradientPanel1.BackColor = System.Drawing.SystemColors.ControlLightLight
        '
        'GradientPanel1.Content
        '
        GradientPanel1.Content.AutoSize = True
        GradientPanel1.Content.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        GradientPanel1.Content.BackColor = System.Drawing.SystemColors.Control
        GradientPanel1.Content.Controls.Add(FlowLayoutPanel1)
        GradientPanel1.Content.Dock = System.Windows.Forms.DockStyle.Fill
        GradientPanel1.Content.Location = New System.Drawing.Point(0, 1)
        GradientPanel1.Content.Margin = New System.Windows.Forms.Padding(0, 1, 0, 0)
        GradientPanel1.Content.Name = "Content"
        GradientPanel1.Content.Size = New System.Drawing.Size(492, 58)
        GradientPanel1.Content.TabIndex = 15
        GradientPanel1.Dock = System.Windows.Forms.DockStyle.Bottom
        GradientPanel1.Location = New System.Drawing.Point(0, 163)
        GradientPanel1.Name = "GradientPanel1"
        GradientPanel1.Size = New System.Drawing.Size(492, 59)
        GradientPanel1.TabIndex = 2
        GradientPanel1.TabStop = False
        '
        'FlowLayoutPanel1
        '
        FlowLayoutPanel1.AutoSize = True
        FlowLayoutPanel1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        FlowLayoutPanel1.BackColor = System.Drawing.SystemColors.ControlLightLight
        FlowLayoutPanel1.Controls.Add(Me.MyCancelButton)
        FlowLayoutPanel1.Controls.Add(Me.MyAcceptButton)
        FlowLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        FlowLayoutPanel1.FlowDirection = System.Windows.Forms.FlowDirection.RightToLeft
        FlowLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        FlowLayoutPanel1.Size = New System.Drawing.Size(492, 58)
        FlowLayoutPanel1.TabIndex = 0
        '
        'MyCancelButton
        '
        Me.MyCancelButton.AutoSize = True
        Me.MyCancelButton.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.MyCancelButton.BackColor = System.Drawing.SystemColors.Control
        Me.MyCancelButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.MyCancelButton.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MyCancelButton.Location = New System.Drawing.Point(375, 12)
        Me.MyCancelButton.Margin = New System.Windows.Forms.Padding(0, 12, 12, 12)
        Me.MyCancelButton.MinimumSize = New System.Drawing.Size(105, 27)
        Me.MyCancelButton.Name = "MyCancelButton"
        Me.MyCancelButton.Padding = New System.Windows.Forms.Padding(3)
        Me.MyCancelButton.Size = New System.Drawing.Size(105, 34)
        Me.MyCancelButton.TabIndex = 101
        Me.MyCancelButton.Text = "Cancel"
        Me.MyCancelButton.UseVisualStyleBackColor = True
        '
        'MyAcceptButton
        '
        Me.MyAcceptButton.AutoSize = True
        Me.MyAcceptButton.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.MyAcceptButton.BackColor = System.Drawing.SystemColors.Control
        Me.MyAcceptButton.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MyAcceptButton.Location = New System.Drawing.Point(258, 12)
        Me.MyAcceptButton.Margin = New System.Windows.Forms.Padding(12)
        Me.MyAcceptButton.MinimumSize = New System.Drawing.Size(105, 27)
        Me.MyAcceptButton.Name = "MyAcceptButton"
        Me.MyAcceptButton.Padding = New System.Windows.Forms.Padding(3)
        Me.MyAcceptButton.Size = New System.Drawing.Size(105, 34)
        Me.MyAcceptButton.TabIndex = 100
        Me.MyAcceptButton.Text = "Open"
        Me.MyAcceptButton.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Label1.Anchor = System.Windows.Forms.AnchorStyles.Right
        Label1.AutoSize = True
        Label1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label1.Location = New System.Drawing.Point(7, 40)
        Label1.Margin = New System.Windows.Forms.Padding(7, 0, 3, 0)
        Label1.Name = "Label1"
        Label1.Size = New System.Drawing.Size(109, 18)
        Label1.TabIndex = 0
        Label1.Text = "&Password:"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Label1, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.PasswordTextBox, 1, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 67)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 3
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(492, 96)
        Me.TableLayoutPanel1.TabIndex = 1
        '
        'PasswordTextBox
        '
        Me.PasswordTextBox.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PasswordTextBox.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MyErrorProvider.SetIconPadding(Me.PasswordTextBox, -19)
        Me.PasswordTextBox.Location = New System.Drawing.Point(119, 37)
        Me.PasswordTextBox.Margin = New System.Windows.Forms.Padding(0, 5, 7, 5)
        Me.PasswordTextBox.Name = "PasswordTextBox"
        Me.PasswordTextBox.PasswordChar = Global.Microsoft.VisualBasic.ChrW(9679)
        Me.PasswordTextBox.Placeholder = "Enter the password"
        Me.PasswordTextBox.Size = New System.Drawing.Size(366, 21)
        Me.PasswordTextBox.TabIndex = 1
        '
        'MyErrorProvider
        '
        Me.MyErrorProvider.ContainerControl = Me
        '
        'DecryptSavepointForm
        '
        Me.AcceptButton = Me.MyAcceptButton
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.MyCancelButton
        Me.ClientSize = New System.Drawing.Size(492, 222)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(GradientPanel1)
        Me.Controls.Add(Me.FormHeader)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DecryptSavepointForm"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Encrypted Project"
        GradientPanel1.Content.ResumeLayout(False)
        GradientPanel1.Content.PerformLayout()
        GradientPanel1.ResumeLayout(False)
        GradientPanel1.PerformLayout()
        FlowLayoutPanel1.ResumeLayout(False)
        FlowLayoutPanel1.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        CType(Me.MyErrorProvider, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MyCancelButton As System.Windows.Forms.Button
    Friend WithEvents MyAcceptButton As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents PasswordTextBox As PlaceholderTextBox
    Friend WithEvents MyErrorProvider As System.Windows.Forms.ErrorProvider
    Friend WithEvents FormHeader As HeaderPanel
End Class
End Namespace
