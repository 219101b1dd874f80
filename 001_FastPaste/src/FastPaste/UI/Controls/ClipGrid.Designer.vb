Namespace FastPaste.UI.Controls

    <Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
    Partial Class ClipGrid
        Inherits System.Windows.Forms.UserControl

        'UserControl overrides dispose to clean up the component list.
        <System.Diagnostics.DebuggerNonUserCode()> _
        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            Try
                If disposing AndAlso components IsNot Nothing Then
                    components.Dispose()
                End If
                ' The cached slots outside the table are not disposed with it.
                If disposing Then
                    For Each ctrl As ClipControl In _clipControls.Values
                        ctrl.Dispose()
                    Next
                End If
            Finally
                MyBase.Dispose(disposing)
            End Try
        End Sub

        Private components As System.ComponentModel.IContainer

        'NOTE: The following procedure is required by the Windows Form Designer
        'It can be modified using the Windows Form Designer.  
        'Do not modify it using the code editor.
        <System.Diagnostics.DebuggerStepThrough()> _
        Private Sub InitializeComponent()
            Me.Table = New System.Windows.Forms.TableLayoutPanel()
            Me.ScrollPanel = New System.Windows.Forms.Panel()
            Me.ScrollPanel.SuspendLayout()
            Me.SuspendLayout()
            '
            'Table
            '
            Me.Table.AutoSize = True
            Me.Table.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
            Me.Table.ColumnCount = 1
            Me.Table.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
            Me.Table.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
            Me.Table.Dock = System.Windows.Forms.DockStyle.Fill
            Me.Table.GrowStyle = System.Windows.Forms.TableLayoutPanelGrowStyle.FixedSize
            Me.Table.Location = New System.Drawing.Point(0, 0)
            Me.Table.Margin = New System.Windows.Forms.Padding(0)
            Me.Table.Name = "Table"
            Me.Table.RowCount = 1
            Me.Table.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
            Me.Table.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 150.0!))
            Me.Table.Size = New System.Drawing.Size(150, 150)
            Me.Table.TabIndex = 0
            '
            'ScrollPanel
            '
            Me.ScrollPanel.AutoScroll = True
            Me.ScrollPanel.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
            Me.ScrollPanel.Controls.Add(Me.Table)
            Me.ScrollPanel.Dock = System.Windows.Forms.DockStyle.Fill
            Me.ScrollPanel.Location = New System.Drawing.Point(0, 0)
            Me.ScrollPanel.Margin = New System.Windows.Forms.Padding(0)
            Me.ScrollPanel.Name = "ScrollPanel"
            Me.ScrollPanel.Size = New System.Drawing.Size(150, 150)
            Me.ScrollPanel.TabIndex = 0
            '
            'ClipGrid
            '
            Me.AutoSize = True
            Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
            Me.Controls.Add(Me.ScrollPanel)
            Me.Margin = New System.Windows.Forms.Padding(0)
            Me.MinimumSize = New System.Drawing.Size(150, 150)
            Me.Name = "ClipGrid"
            Me.ScrollPanel.ResumeLayout(False)
            Me.ScrollPanel.PerformLayout()
            Me.ResumeLayout(False)

        End Sub
        Private WithEvents Table As System.Windows.Forms.TableLayoutPanel
        Private WithEvents ScrollPanel As System.Windows.Forms.Panel

    End Class
End Namespace
