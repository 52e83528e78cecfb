<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ParaMESH_About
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
        Me.Box_Name = New System.Windows.Forms.Label()
        Me.Box_Version = New System.Windows.Forms.Label()
        Me.Box_Admin = New System.Windows.Forms.Label()
        Me.Cmd_Continue = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Box_Name
        '
        Me.Box_Name.Location = New System.Drawing.Point(12, 12)
        Me.Box_Name.Size = New System.Drawing.Size(336, 20)
        Me.Box_Name.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Box_Name.Name = "Box_Name"
        Me.Box_Name.TabIndex = 0
        '
        'Box_Version
        '
        Me.Box_Version.Location = New System.Drawing.Point(12, 40)
        Me.Box_Version.Size = New System.Drawing.Size(336, 20)
        Me.Box_Version.Name = "Box_Version"
        Me.Box_Version.TabIndex = 1
        '
        'Box_Admin
        '
        Me.Box_Admin.Location = New System.Drawing.Point(12, 64)
        Me.Box_Admin.Size = New System.Drawing.Size(336, 20)
        Me.Box_Admin.Name = "Box_Admin"
        Me.Box_Admin.TabIndex = 2
        '
        'Cmd_Continue
        '
        Me.Cmd_Continue.Location = New System.Drawing.Point(254, 114)
        Me.Cmd_Continue.Size = New System.Drawing.Size(94, 24)
        Me.Cmd_Continue.Text = "Continue"
        Me.Cmd_Continue.UseVisualStyleBackColor = True
        Me.Cmd_Continue.Name = "Cmd_Continue"
        Me.Cmd_Continue.TabIndex = 3
        '
        'ParaMESH_About
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(360, 150)
        Me.Controls.Add(Me.Box_Name)
        Me.Controls.Add(Me.Box_Version)
        Me.Controls.Add(Me.Box_Admin)
        Me.Controls.Add(Me.Cmd_Continue)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "ParaMESH_About"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ParaMESH - About"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Box_Name As System.Windows.Forms.Label
    Friend WithEvents Box_Version As System.Windows.Forms.Label
    Friend WithEvents Box_Admin As System.Windows.Forms.Label
    Friend WithEvents Cmd_Continue As System.Windows.Forms.Button
End Class
