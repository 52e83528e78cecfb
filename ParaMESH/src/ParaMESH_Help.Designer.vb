<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ParaMESH_Help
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
        Me.Box_Help = New System.Windows.Forms.TextBox()
        Me.Cmd_Continue = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Box_Help
        '
        Me.Box_Help.Location = New System.Drawing.Point(8, 8)
        Me.Box_Help.Size = New System.Drawing.Size(584, 450)
        Me.Box_Help.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Box_Help.Font = New System.Drawing.Font(System.Drawing.FontFamily.GenericMonospace, 9.0!)
        Me.Box_Help.Multiline = True
        Me.Box_Help.ReadOnly = True
        Me.Box_Help.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.Box_Help.WordWrap = False
        Me.Box_Help.BackColor = System.Drawing.SystemColors.Window
        Me.Box_Help.Name = "Box_Help"
        Me.Box_Help.TabIndex = 0
        '
        'Cmd_Continue
        '
        Me.Cmd_Continue.Location = New System.Drawing.Point(498, 466)
        Me.Cmd_Continue.Size = New System.Drawing.Size(94, 24)
        Me.Cmd_Continue.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Cmd_Continue.Text = "Continue"
        Me.Cmd_Continue.UseVisualStyleBackColor = True
        Me.Cmd_Continue.Name = "Cmd_Continue"
        Me.Cmd_Continue.TabIndex = 1
        '
        'ParaMESH_Help
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(600, 500)
        Me.Controls.Add(Me.Box_Help)
        Me.Controls.Add(Me.Cmd_Continue)
        Me.Name = "ParaMESH_Help"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ParaMESH - Help"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Box_Help As System.Windows.Forms.TextBox
    Friend WithEvents Cmd_Continue As System.Windows.Forms.Button
End Class
