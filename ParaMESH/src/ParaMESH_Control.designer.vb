<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ParaMESH_Control
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Ext_TopFile = New System.Windows.Forms.ToolStripMenuItem
        Me.Ext_TopOption = New System.Windows.Forms.ToolStripMenuItem
        Me.Ext_TopMenu = New System.Windows.Forms.MenuStrip
        Me.Ext_TopHelp = New System.Windows.Forms.ToolStripMenuItem
        Me.Panel = New System.Windows.Forms.Panel
        Me.Ext_TopMenu.SuspendLayout()
        Me.SuspendLayout()
        '
        'Ext_TopFile
        '
        Me.Ext_TopFile.Name = "Ext_TopFile"
        Me.Ext_TopFile.Size = New System.Drawing.Size(37, 20)
        Me.Ext_TopFile.Text = "File"
        '
        'Ext_TopOption
        '
        Me.Ext_TopOption.Name = "Ext_TopOption"
        Me.Ext_TopOption.Size = New System.Drawing.Size(61, 20)
        Me.Ext_TopOption.Text = "Options"
        '
        'Ext_TopMenu
        '
        Me.Ext_TopMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Ext_TopFile, Me.Ext_TopOption, Me.Ext_TopHelp})
        Me.Ext_TopMenu.Location = New System.Drawing.Point(0, 0)
        Me.Ext_TopMenu.Name = "Ext_TopMenu"
        Me.Ext_TopMenu.Size = New System.Drawing.Size(704, 24)
        Me.Ext_TopMenu.TabIndex = 0
        '
        'Ext_TopHelp
        '
        Me.Ext_TopHelp.Name = "Ext_TopHelp"
        Me.Ext_TopHelp.Size = New System.Drawing.Size(44, 20)
        Me.Ext_TopHelp.Text = "Help"
        '
        'Panel
        '
        Me.Panel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel.Location = New System.Drawing.Point(0, 24)
        Me.Panel.Name = "Panel"
        Me.Panel.Size = New System.Drawing.Size(704, 340)
        Me.Panel.TabIndex = 0
        '
        'ParaMESH_Control
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(704, 364)
        Me.Controls.Add(Me.Panel)
        Me.Controls.Add(Me.Ext_TopMenu)
        Me.MainMenuStrip = Me.Ext_TopMenu
        Me.Name = "ParaMESH_Control"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ParaMESH_Control"
        Me.Ext_TopMenu.ResumeLayout(False)
        Me.Ext_TopMenu.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Ext_TopMenu As System.Windows.Forms.MenuStrip
    Friend WithEvents Ext_TopFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Ext_TopOption As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Ext_TopHelp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Panel As System.Windows.Forms.Panel
End Class
