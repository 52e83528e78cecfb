<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ParaMESH_Preference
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
        Me.Opt_Verify = New System.Windows.Forms.CheckBox()
        Me.Opt_Details = New System.Windows.Forms.CheckBox()
        Me.Opt_Save = New System.Windows.Forms.CheckBox()
        Me.Opt_ShowHelp = New System.Windows.Forms.CheckBox()
        Me.Opt_LogScript = New System.Windows.Forms.CheckBox()
        Me.Gen_Preference = New System.Windows.Forms.Label()
        Me.Box_Preference = New System.Windows.Forms.ListBox()
        Me.Cmd_Clear = New System.Windows.Forms.Button()
        Me.Cmd_Continue = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Opt_Verify
        '
        Me.Opt_Verify.Location = New System.Drawing.Point(12, 12)
        Me.Opt_Verify.Size = New System.Drawing.Size(456, 20)
        Me.Opt_Verify.Text = "Verify each changed value"
        Me.Opt_Verify.UseVisualStyleBackColor = True
        Me.Opt_Verify.Name = "Opt_Verify"
        Me.Opt_Verify.TabIndex = 0
        '
        'Opt_Details
        '
        Me.Opt_Details.Location = New System.Drawing.Point(12, 34)
        Me.Opt_Details.Size = New System.Drawing.Size(456, 20)
        Me.Opt_Details.Text = "Show the details of a box when it is entered"
        Me.Opt_Details.UseVisualStyleBackColor = True
        Me.Opt_Details.Name = "Opt_Details"
        Me.Opt_Details.TabIndex = 1
        '
        'Opt_Save
        '
        Me.Opt_Save.Location = New System.Drawing.Point(12, 56)
        Me.Opt_Save.Size = New System.Drawing.Size(456, 20)
        Me.Opt_Save.Text = "Offer to save the session and the settings on exit"
        Me.Opt_Save.UseVisualStyleBackColor = True
        Me.Opt_Save.Name = "Opt_Save"
        Me.Opt_Save.TabIndex = 2
        '
        'Opt_ShowHelp
        '
        Me.Opt_ShowHelp.Location = New System.Drawing.Point(12, 78)
        Me.Opt_ShowHelp.Size = New System.Drawing.Size(456, 20)
        Me.Opt_ShowHelp.Text = "Show the help file"
        Me.Opt_ShowHelp.UseVisualStyleBackColor = True
        Me.Opt_ShowHelp.Name = "Opt_ShowHelp"
        Me.Opt_ShowHelp.TabIndex = 3
        '
        'Opt_LogScript
        '
        Me.Opt_LogScript.Location = New System.Drawing.Point(12, 100)
        Me.Opt_LogScript.Size = New System.Drawing.Size(456, 20)
        Me.Opt_LogScript.Text = "Log every change of a stored value to the console"
        Me.Opt_LogScript.UseVisualStyleBackColor = True
        Me.Opt_LogScript.Name = "Opt_LogScript"
        Me.Opt_LogScript.TabIndex = 4
        '
        'Gen_Preference
        '
        Me.Gen_Preference.Location = New System.Drawing.Point(12, 128)
        Me.Gen_Preference.Size = New System.Drawing.Size(456, 20)
        Me.Gen_Preference.Text = "Saved answers (select one and click Clear to be asked again):"
        Me.Gen_Preference.Name = "Gen_Preference"
        Me.Gen_Preference.TabIndex = 5
        '
        'Box_Preference
        '
        Me.Box_Preference.Location = New System.Drawing.Point(12, 150)
        Me.Box_Preference.Size = New System.Drawing.Size(456, 130)
        Me.Box_Preference.HorizontalScrollbar = True
        Me.Box_Preference.IntegralHeight = False
        Me.Box_Preference.Name = "Box_Preference"
        Me.Box_Preference.TabIndex = 6
        '
        'Cmd_Clear
        '
        Me.Cmd_Clear.Location = New System.Drawing.Point(274, 290)
        Me.Cmd_Clear.Size = New System.Drawing.Size(94, 24)
        Me.Cmd_Clear.Text = "Clear"
        Me.Cmd_Clear.UseVisualStyleBackColor = True
        Me.Cmd_Clear.Name = "Cmd_Clear"
        Me.Cmd_Clear.TabIndex = 7
        '
        'Cmd_Continue
        '
        Me.Cmd_Continue.Location = New System.Drawing.Point(374, 290)
        Me.Cmd_Continue.Size = New System.Drawing.Size(94, 24)
        Me.Cmd_Continue.Text = "Continue"
        Me.Cmd_Continue.UseVisualStyleBackColor = True
        Me.Cmd_Continue.Name = "Cmd_Continue"
        Me.Cmd_Continue.TabIndex = 8
        '
        'ParaMESH_Preference
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(480, 326)
        Me.Controls.Add(Me.Opt_Verify)
        Me.Controls.Add(Me.Opt_Details)
        Me.Controls.Add(Me.Opt_Save)
        Me.Controls.Add(Me.Opt_ShowHelp)
        Me.Controls.Add(Me.Opt_LogScript)
        Me.Controls.Add(Me.Gen_Preference)
        Me.Controls.Add(Me.Box_Preference)
        Me.Controls.Add(Me.Cmd_Clear)
        Me.Controls.Add(Me.Cmd_Continue)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "ParaMESH_Preference"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ParaMESH - Preferences"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Opt_Verify As System.Windows.Forms.CheckBox
    Friend WithEvents Opt_Details As System.Windows.Forms.CheckBox
    Friend WithEvents Opt_Save As System.Windows.Forms.CheckBox
    Friend WithEvents Opt_ShowHelp As System.Windows.Forms.CheckBox
    Friend WithEvents Opt_LogScript As System.Windows.Forms.CheckBox
    Friend WithEvents Gen_Preference As System.Windows.Forms.Label
    Friend WithEvents Box_Preference As System.Windows.Forms.ListBox
    Friend WithEvents Cmd_Clear As System.Windows.Forms.Button
    Friend WithEvents Cmd_Continue As System.Windows.Forms.Button
End Class
