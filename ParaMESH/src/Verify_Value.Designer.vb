<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Verify_Value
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
        Me.Spl_Container = New System.Windows.Forms.SplitContainer
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel
        Me.Box_NewValue = New System.Windows.Forms.TextBox
        Me.Lbl_NewValue = New System.Windows.Forms.Label
        Me.Lbl_Instruction = New System.Windows.Forms.Label
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Lbl_Error = New System.Windows.Forms.Label
        Me.Box_Error = New System.Windows.Forms.Label
        Me.Lbl_Description = New System.Windows.Forms.Label
        Me.Box_Description = New System.Windows.Forms.Label
        Me.Lbl_Units = New System.Windows.Forms.Label
        Me.Box_Units = New System.Windows.Forms.Label
        Me.Bar_Detail = New System.Windows.Forms.Panel
        Me.Lbl_Name = New System.Windows.Forms.Label
        Me.Box_Name = New System.Windows.Forms.Label
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.Opt_Ignore = New System.Windows.Forms.CheckBox
        Me.Cmd_Continue = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.Spl_Container.Panel1.SuspendLayout()
        Me.Spl_Container.Panel2.SuspendLayout()
        Me.Spl_Container.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Spl_Container
        '
        Me.Spl_Container.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Spl_Container.FixedPanel = System.Windows.Forms.FixedPanel.Panel2
        Me.Spl_Container.IsSplitterFixed = True
        Me.Spl_Container.Location = New System.Drawing.Point(0, 0)
        Me.Spl_Container.Name = "Spl_Container"
        Me.Spl_Container.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'Spl_Container.Panel1
        '
        Me.Spl_Container.Panel1.BackColor = System.Drawing.SystemColors.Window
        Me.Spl_Container.Panel1.Controls.Add(Me.TableLayoutPanel2)
        Me.Spl_Container.Panel1.Padding = New System.Windows.Forms.Padding(5, 9, 5, 8)
        '
        'Spl_Container.Panel2
        '
        Me.Spl_Container.Panel2.Controls.Add(Me.TableLayoutPanel1)
        Me.Spl_Container.Panel2.Padding = New System.Windows.Forms.Padding(5)
        Me.Spl_Container.Panel2MinSize = 40
        Me.Spl_Container.Size = New System.Drawing.Size(554, 224)
        Me.Spl_Container.SplitterDistance = 182
        Me.Spl_Container.SplitterWidth = 2
        Me.Spl_Container.TabIndex = 0
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.AutoSize = True
        Me.TableLayoutPanel2.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel2.ColumnCount = 2
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.Box_NewValue, 1, 8)
        Me.TableLayoutPanel2.Controls.Add(Me.Lbl_NewValue, 0, 8)
        Me.TableLayoutPanel2.Controls.Add(Me.Lbl_Instruction, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Panel3, 0, 7)
        Me.TableLayoutPanel2.Controls.Add(Me.Panel2, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Lbl_Error, 0, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.Box_Error, 1, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.Lbl_Description, 0, 5)
        Me.TableLayoutPanel2.Controls.Add(Me.Box_Description, 1, 5)
        Me.TableLayoutPanel2.Controls.Add(Me.Lbl_Units, 0, 6)
        Me.TableLayoutPanel2.Controls.Add(Me.Box_Units, 1, 6)
        Me.TableLayoutPanel2.Controls.Add(Me.Bar_Detail, 0, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.Lbl_Name, 0, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.Box_Name, 1, 4)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(5, 9)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 10
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(544, 165)
        Me.TableLayoutPanel2.TabIndex = 0
        '
        'Box_NewValue
        '
        Me.Box_NewValue.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Box_NewValue.Location = New System.Drawing.Point(87, 104)
        Me.Box_NewValue.MaximumSize = New System.Drawing.Size(320, 4)
        Me.Box_NewValue.MaxLength = 0
        Me.Box_NewValue.MinimumSize = New System.Drawing.Size(4, 20)
        Me.Box_NewValue.Name = "Box_NewValue"
        Me.Box_NewValue.Size = New System.Drawing.Size(320, 20)
        Me.Box_NewValue.TabIndex = 1
        '
        'Lbl_NewValue
        '
        Me.Lbl_NewValue.AutoSize = True
        Me.Lbl_NewValue.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_NewValue.Location = New System.Drawing.Point(0, 101)
        Me.Lbl_NewValue.Margin = New System.Windows.Forms.Padding(0)
        Me.Lbl_NewValue.Name = "Lbl_NewValue"
        Me.Lbl_NewValue.Padding = New System.Windows.Forms.Padding(3)
        Me.Lbl_NewValue.Size = New System.Drawing.Size(84, 26)
        Me.Lbl_NewValue.TabIndex = 0
        Me.Lbl_NewValue.Text = "New Value:"
        Me.Lbl_NewValue.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lbl_Instruction
        '
        Me.Lbl_Instruction.AutoSize = True
        Me.TableLayoutPanel2.SetColumnSpan(Me.Lbl_Instruction, 2)
        Me.Lbl_Instruction.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Instruction.Location = New System.Drawing.Point(0, 0)
        Me.Lbl_Instruction.Margin = New System.Windows.Forms.Padding(0)
        Me.Lbl_Instruction.MaximumSize = New System.Drawing.Size(540, 0)
        Me.Lbl_Instruction.Name = "Lbl_Instruction"
        Me.Lbl_Instruction.Padding = New System.Windows.Forms.Padding(3)
        Me.Lbl_Instruction.Size = New System.Drawing.Size(540, 19)
        Me.Lbl_Instruction.TabIndex = 0
        Me.Lbl_Instruction.Text = "Please verify the following parameter value.  You may choose to Ignore this error" & _
            "."
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.SystemColors.ControlDark
        Me.TableLayoutPanel2.SetColumnSpan(Me.Panel3, 2)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(1, 99)
        Me.Panel3.Margin = New System.Windows.Forms.Padding(1)
        Me.Panel3.MaximumSize = New System.Drawing.Size(0, 1)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(542, 1)
        Me.Panel3.TabIndex = 0
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.SystemColors.ControlDark
        Me.TableLayoutPanel2.SetColumnSpan(Me.Panel2, 2)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(1, 20)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(1)
        Me.Panel2.MaximumSize = New System.Drawing.Size(0, 1)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(542, 1)
        Me.Panel2.TabIndex = 0
        '
        'Lbl_Error
        '
        Me.Lbl_Error.AutoSize = True
        Me.Lbl_Error.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Error.Location = New System.Drawing.Point(0, 22)
        Me.Lbl_Error.Margin = New System.Windows.Forms.Padding(0)
        Me.Lbl_Error.Name = "Lbl_Error"
        Me.Lbl_Error.Padding = New System.Windows.Forms.Padding(3)
        Me.Lbl_Error.Size = New System.Drawing.Size(84, 19)
        Me.Lbl_Error.TabIndex = 0
        Me.Lbl_Error.Text = "Error Message:"
        Me.Lbl_Error.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Box_Error
        '
        Me.Box_Error.AutoSize = True
        Me.Box_Error.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Box_Error.Location = New System.Drawing.Point(84, 22)
        Me.Box_Error.Margin = New System.Windows.Forms.Padding(0)
        Me.Box_Error.MaximumSize = New System.Drawing.Size(450, 0)
        Me.Box_Error.Name = "Box_Error"
        Me.Box_Error.Padding = New System.Windows.Forms.Padding(3)
        Me.Box_Error.Size = New System.Drawing.Size(450, 19)
        Me.Box_Error.TabIndex = 0
        '
        'Lbl_Description
        '
        Me.Lbl_Description.AutoSize = True
        Me.Lbl_Description.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Description.Location = New System.Drawing.Point(0, 63)
        Me.Lbl_Description.Margin = New System.Windows.Forms.Padding(0)
        Me.Lbl_Description.Name = "Lbl_Description"
        Me.Lbl_Description.Padding = New System.Windows.Forms.Padding(3, 0, 3, 3)
        Me.Lbl_Description.Size = New System.Drawing.Size(84, 16)
        Me.Lbl_Description.TabIndex = 0
        Me.Lbl_Description.Text = "Description:"
        Me.Lbl_Description.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Box_Description
        '
        Me.Box_Description.AutoSize = True
        Me.Box_Description.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Box_Description.Location = New System.Drawing.Point(84, 63)
        Me.Box_Description.Margin = New System.Windows.Forms.Padding(0)
        Me.Box_Description.MaximumSize = New System.Drawing.Size(450, 0)
        Me.Box_Description.Name = "Box_Description"
        Me.Box_Description.Padding = New System.Windows.Forms.Padding(3, 0, 3, 3)
        Me.Box_Description.Size = New System.Drawing.Size(450, 16)
        Me.Box_Description.TabIndex = 0
        '
        'Lbl_Units
        '
        Me.Lbl_Units.AutoSize = True
        Me.Lbl_Units.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Units.Location = New System.Drawing.Point(0, 79)
        Me.Lbl_Units.Margin = New System.Windows.Forms.Padding(0)
        Me.Lbl_Units.Name = "Lbl_Units"
        Me.Lbl_Units.Padding = New System.Windows.Forms.Padding(3)
        Me.Lbl_Units.Size = New System.Drawing.Size(84, 19)
        Me.Lbl_Units.TabIndex = 0
        Me.Lbl_Units.Text = "Units:"
        Me.Lbl_Units.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Box_Units
        '
        Me.Box_Units.AutoSize = True
        Me.Box_Units.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Box_Units.Location = New System.Drawing.Point(84, 79)
        Me.Box_Units.Margin = New System.Windows.Forms.Padding(0)
        Me.Box_Units.MaximumSize = New System.Drawing.Size(450, 0)
        Me.Box_Units.Name = "Box_Units"
        Me.Box_Units.Padding = New System.Windows.Forms.Padding(3)
        Me.Box_Units.Size = New System.Drawing.Size(450, 19)
        Me.Box_Units.TabIndex = 0
        '
        'Bar_Detail
        '
        Me.Bar_Detail.BackColor = System.Drawing.SystemColors.ControlDark
        Me.TableLayoutPanel2.SetColumnSpan(Me.Bar_Detail, 2)
        Me.Bar_Detail.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Bar_Detail.Location = New System.Drawing.Point(1, 42)
        Me.Bar_Detail.Margin = New System.Windows.Forms.Padding(1)
        Me.Bar_Detail.MaximumSize = New System.Drawing.Size(0, 1)
        Me.Bar_Detail.Name = "Bar_Detail"
        Me.Bar_Detail.Size = New System.Drawing.Size(542, 1)
        Me.Bar_Detail.TabIndex = 0
        '
        'Lbl_Name
        '
        Me.Lbl_Name.AutoSize = True
        Me.Lbl_Name.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Name.Location = New System.Drawing.Point(0, 44)
        Me.Lbl_Name.Margin = New System.Windows.Forms.Padding(0)
        Me.Lbl_Name.Name = "Lbl_Name"
        Me.Lbl_Name.Padding = New System.Windows.Forms.Padding(3)
        Me.Lbl_Name.Size = New System.Drawing.Size(84, 19)
        Me.Lbl_Name.TabIndex = 0
        Me.Lbl_Name.Text = "Name:"
        Me.Lbl_Name.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Box_Name
        '
        Me.Box_Name.AutoSize = True
        Me.Box_Name.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Box_Name.Location = New System.Drawing.Point(84, 44)
        Me.Box_Name.Margin = New System.Windows.Forms.Padding(0)
        Me.Box_Name.MaximumSize = New System.Drawing.Size(450, 0)
        Me.Box_Name.Name = "Box_Name"
        Me.Box_Name.Padding = New System.Windows.Forms.Padding(3)
        Me.Box_Name.Size = New System.Drawing.Size(450, 19)
        Me.Box_Name.TabIndex = 0
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 100.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Opt_Ignore, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Cmd_Continue, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label1, 0, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(5, 5)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(544, 30)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'Opt_Ignore
        '
        Me.Opt_Ignore.Appearance = System.Windows.Forms.Appearance.Button
        Me.Opt_Ignore.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Opt_Ignore.Location = New System.Drawing.Point(347, 3)
        Me.Opt_Ignore.Name = "Opt_Ignore"
        Me.Opt_Ignore.Size = New System.Drawing.Size(94, 24)
        Me.Opt_Ignore.TabIndex = 2
        Me.Opt_Ignore.Text = "Ignore"
        Me.Opt_Ignore.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Opt_Ignore.UseVisualStyleBackColor = True
        '
        'Cmd_Continue
        '
        Me.Cmd_Continue.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Cmd_Continue.Location = New System.Drawing.Point(447, 3)
        Me.Cmd_Continue.Name = "Cmd_Continue"
        Me.Cmd_Continue.Size = New System.Drawing.Size(94, 24)
        Me.Cmd_Continue.TabIndex = 3
        Me.Cmd_Continue.Text = "Continue"
        Me.Cmd_Continue.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label1.Location = New System.Drawing.Point(3, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(338, 30)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Click Continue to close this window."
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Verify_Value
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(554, 224)
        Me.Controls.Add(Me.Spl_Container)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Verify_Value"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ParaMESH - Parameter Verification"
        Me.Spl_Container.Panel1.ResumeLayout(False)
        Me.Spl_Container.Panel1.PerformLayout()
        Me.Spl_Container.Panel2.ResumeLayout(False)
        Me.Spl_Container.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Spl_Container As System.Windows.Forms.SplitContainer
    Friend WithEvents Lbl_Instruction As System.Windows.Forms.Label
    Friend WithEvents Lbl_Error As System.Windows.Forms.Label
    Friend WithEvents Lbl_NewValue As System.Windows.Forms.Label
    Friend WithEvents Box_NewValue As System.Windows.Forms.TextBox
    Friend WithEvents Opt_Ignore As System.Windows.Forms.CheckBox
    Friend WithEvents Cmd_Continue As System.Windows.Forms.Button
    Friend WithEvents Lbl_Name As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Box_Name As System.Windows.Forms.Label
    Friend WithEvents Box_Error As System.Windows.Forms.Label
    Friend WithEvents Lbl_Units As System.Windows.Forms.Label
    Friend WithEvents Lbl_Description As System.Windows.Forms.Label
    Friend WithEvents Box_Description As System.Windows.Forms.Label
    Friend WithEvents Box_Units As System.Windows.Forms.Label
    Friend WithEvents Bar_Detail As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
End Class
