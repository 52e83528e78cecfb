<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ParaMESH_YesNo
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
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.Box_Message = New System.Windows.Forms.Label()
        Me.Box_Details = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Opt_Save = New System.Windows.Forms.CheckBox()
        Me.Opt_Yes = New System.Windows.Forms.CheckBox()
        Me.Cmd_No = New System.Windows.Forms.Button()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'SplitContainer1
        '
        Me.SplitContainer1.BackColor = System.Drawing.SystemColors.Control
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.FixedPanel = System.Windows.Forms.FixedPanel.Panel2
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.BackColor = System.Drawing.SystemColors.Window
        Me.SplitContainer1.Panel1.Controls.Add(Me.TableLayoutPanel2)
        Me.SplitContainer1.Panel1.Padding = New System.Windows.Forms.Padding(5, 9, 5, 8)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.BackColor = System.Drawing.SystemColors.Control
        Me.SplitContainer1.Panel2.Controls.Add(Me.TableLayoutPanel1)
        Me.SplitContainer1.Panel2.Padding = New System.Windows.Forms.Padding(5)
        Me.SplitContainer1.Panel2MinSize = 40
        Me.SplitContainer1.Size = New System.Drawing.Size(494, 114)
        Me.SplitContainer1.SplitterDistance = 72
        Me.SplitContainer1.SplitterWidth = 2
        Me.SplitContainer1.TabIndex = 0
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 1
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.Box_Message, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Box_Details, 0, 1)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(5, 9)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 2
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 32.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(484, 55)
        Me.TableLayoutPanel2.TabIndex = 0
        '
        'Box_Message
        '
        Me.Box_Message.AutoSize = True
        Me.Box_Message.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Box_Message.Location = New System.Drawing.Point(3, 0)
        Me.Box_Message.Name = "Box_Message"
        Me.Box_Message.Size = New System.Drawing.Size(478, 32)
        Me.Box_Message.TabIndex = 0
        '
        'Box_Details
        '
        Me.Box_Details.AutoSize = True
        Me.Box_Details.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Box_Details.Location = New System.Drawing.Point(3, 32)
        Me.Box_Details.Name = "Box_Details"
        Me.Box_Details.Size = New System.Drawing.Size(478, 23)
        Me.Box_Details.TabIndex = 0
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 100.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Opt_Save, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Opt_Yes, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Cmd_No, 2, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(5, 5)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(484, 30)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'Opt_Save
        '
        Me.Opt_Save.AutoSize = True
        Me.Opt_Save.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Opt_Save.Location = New System.Drawing.Point(3, 3)
        Me.Opt_Save.Name = "Opt_Save"
        Me.Opt_Save.Size = New System.Drawing.Size(278, 24)
        Me.Opt_Save.TabIndex = 1
        Me.Opt_Save.Text = "Save this preference."
        Me.Opt_Save.UseVisualStyleBackColor = True
        '
        'Opt_Yes
        '
        Me.Opt_Yes.Appearance = System.Windows.Forms.Appearance.Button
        Me.Opt_Yes.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Opt_Yes.Location = New System.Drawing.Point(287, 3)
        Me.Opt_Yes.Name = "Opt_Yes"
        Me.Opt_Yes.Size = New System.Drawing.Size(94, 24)
        Me.Opt_Yes.TabIndex = 2
        Me.Opt_Yes.Text = "Yes"
        Me.Opt_Yes.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Opt_Yes.UseVisualStyleBackColor = True
        '
        'Cmd_No
        '
        Me.Cmd_No.BackColor = System.Drawing.SystemColors.Control
        Me.Cmd_No.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Cmd_No.Location = New System.Drawing.Point(387, 3)
        Me.Cmd_No.Name = "Cmd_No"
        Me.Cmd_No.Size = New System.Drawing.Size(94, 24)
        Me.Cmd_No.TabIndex = 3
        Me.Cmd_No.Text = "No"
        Me.Cmd_No.UseVisualStyleBackColor = False
        '
        'ParaMESH_YesNo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(494, 114)
        Me.Controls.Add(Me.SplitContainer1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "ParaMESH_YesNo"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ParaMESH - User Preference"
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents Opt_Save As System.Windows.Forms.CheckBox
    Friend WithEvents Cmd_No As System.Windows.Forms.Button
    Friend WithEvents Opt_Yes As System.Windows.Forms.CheckBox
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Box_Message As System.Windows.Forms.Label
    Friend WithEvents Box_Details As System.Windows.Forms.Label
End Class
