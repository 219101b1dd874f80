Namespace FastPaste.UI
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EncryptProjectForm
    Inherits DevExpress.XtraEditors.XtraForm

    'Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.MyCancelButton = New System.Windows.Forms.Button()
        Me.MyAcceptButton = New System.Windows.Forms.Button()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.PasswordTextBox = New PlaceholderTextBox()
        Me.PasswordConfirmationTextBox = New PlaceholderTextBox()
        Me.UsePasswordCheckBox = New System.Windows.Forms.CheckBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.MyErrorProvider = New System.Windows.Forms.ErrorProvider(Me.components)
        Dim FlowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel
        Dim Label1 As System.Windows.Forms.Label
        Dim FormContentPadding1 As HeaderPanel = New HeaderPanel()
        Dim GradientPanel1 As BottomBorderPanel = New BottomBorderPanel()
        FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Dim Label3 As System.Windows.Forms.Label = New System.Windows.Forms.Label()
        Label1 = New System.Windows.Forms.Label()
        GradientPanel1.Content.SuspendLayout()
        GradientPanel1.SuspendLayout()
        FlowLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.MyErrorProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'FormContentPadding1
        '
        FormContentPadding1.BackColor = System.Drawing.Color.White
        FormContentPadding1.Dock = System.Windows.Forms.DockStyle.Top
        FormContentPadding1.HeaderText = "Set a password to encrypt this project."
        FormContentPadding1.Location = New System.Drawing.Point(0, 0)
        FormContentPadding1.Name = "FormContentPadding1"
        FormContentPadding1.Picture = Global.My.Resources.Resources.Key_48_n_p
        FormContentPadding1.Size = New System.Drawing.Size(492, 67)
        FormContentPadding1.SubText = "You may use a password to protect your project against unauthorized access."
        FormContentPadding1.TabIndex = 0
        FormContentPadding1.TabStop = False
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
        GradientPanel1.ContentPanel = GradientPanel1.Content
        GradientPanel1.Dock = System.Windows.Forms.DockStyle.Bottom
        GradientPanel1.Location = New System.Drawing.Point(0, 223)
        GradientPanel1.Name = "GradientPanel1"
        GradientPanel1.Size = New System.Drawing.Size(492, 59)
        GradientPanel1.TabIndex = 1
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
        Me.MyAcceptButton.Text = "Accept"
        Me.MyAcceptButton.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Label3.Anchor = System.Windows.Forms.AnchorStyles.Right
        Label3.AutoSize = True
        Label3.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label3.Location = New System.Drawing.Point(7, 46)
        Label3.Margin = New System.Windows.Forms.Padding(7, 0, 3, 0)
        Label3.Name = "Label3"
        Label3.Size = New System.Drawing.Size(109, 18)
        Label3.TabIndex = 1
        Label3.Text = "&Password:"
        '
        'Label1
        '
        Label1.Anchor = System.Windows.Forms.AnchorStyles.Right
        Label1.AutoSize = True
        Label1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label1.Location = New System.Drawing.Point(31, 77)
        Label1.Margin = New System.Windows.Forms.Padding(7, 0, 3, 0)
        Label1.Name = "Label1"
        Label1.Size = New System.Drawing.Size(85, 18)
        Label1.TabIndex = 3
        Label1.Text = "&Confirm:"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.AutoSize = True
        Me.TableLayoutPanel1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Label3, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.PasswordTextBox, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.PasswordConfirmationTextBox, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.UsePasswordCheckBox, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Label1, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.Label2, 1, 4)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 67)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 6
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(492, 156)
        Me.TableLayoutPanel1.TabIndex = 2
        '
        'PasswordTextBox
        '
        Me.PasswordTextBox.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PasswordTextBox.Enabled = False
        Me.PasswordTextBox.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MyErrorProvider.SetIconPadding(Me.PasswordTextBox, -19)
        Me.PasswordTextBox.Location = New System.Drawing.Point(119, 45)
        Me.PasswordTextBox.Margin = New System.Windows.Forms.Padding(0, 5, 7, 5)
        Me.PasswordTextBox.Name = "PasswordTextBox"
        Me.PasswordTextBox.PasswordChar = Global.Microsoft.VisualBasic.ChrW(9679)
        Me.PasswordTextBox.Placeholder = "Enter a password"
        Me.PasswordTextBox.Size = New System.Drawing.Size(366, 21)
        Me.PasswordTextBox.TabIndex = 2
        '
        'PasswordConfirmationTextBox
        '
        Me.PasswordConfirmationTextBox.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PasswordConfirmationTextBox.Enabled = False
        Me.PasswordConfirmationTextBox.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MyErrorProvider.SetIconPadding(Me.PasswordConfirmationTextBox, -19)
        Me.PasswordConfirmationTextBox.Location = New System.Drawing.Point(119, 76)
        Me.PasswordConfirmationTextBox.Margin = New System.Windows.Forms.Padding(0, 5, 7, 5)
        Me.PasswordConfirmationTextBox.Name = "PasswordConfirmationTextBox"
        Me.PasswordConfirmationTextBox.PasswordChar = Global.Microsoft.VisualBasic.ChrW(9679)
        Me.PasswordConfirmationTextBox.Placeholder = "Confirm password"
        Me.PasswordConfirmationTextBox.Size = New System.Drawing.Size(366, 21)
        Me.PasswordConfirmationTextBox.TabIndex = 4
        '
        'UsePasswordCheckBox
        '
        Me.UsePasswordCheckBox.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.UsePasswordCheckBox.AutoSize = True
        Me.UsePasswordCheckBox.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UsePasswordCheckBox.Location = New System.Drawing.Point(119, 13)
        Me.UsePasswordCheckBox.Margin = New System.Windows.Forms.Padding(0, 5, 7, 5)
        Me.UsePasswordCheckBox.Name = "UsePasswordCheckBox"
        Me.UsePasswordCheckBox.Size = New System.Drawing.Size(184, 22)
        Me.UsePasswordCheckBox.TabIndex = 0
        Me.UsePasswordCheckBox.Text = "Encrypt project using password"
        Me.UsePasswordCheckBox.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(119, 107)
        Me.Label2.Margin = New System.Windows.Forms.Padding(0, 5, 7, 5)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(343, 36)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "If you use a non-empty password, you will need to provide it at every startup. If" & _
            " you forget your password, you won't be able to use this project again."
        '
        'MyErrorProvider
        '
        Me.MyErrorProvider.ContainerControl = Me
        '
        'EncryptProjectForm
        '
        Me.AcceptButton = Me.MyAcceptButton
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.MyCancelButton
        Me.ClientSize = New System.Drawing.Size(492, 282)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(GradientPanel1)
        Me.Controls.Add(FormContentPadding1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(400, 310)
        Me.Name = "EncryptProjectForm"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Why"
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
    Private WithEvents PasswordTextBox As PlaceholderTextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Private WithEvents UsePasswordCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents MyErrorProvider As System.Windows.Forms.ErrorProvider
    Friend WithEvents PasswordConfirmationTextBox As PlaceholderTextBox
End Class
End Namespace
