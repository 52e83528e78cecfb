<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ParaMESH_Choose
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
        Me.Cmd_Continue = New System.Windows.Forms.Button
        Me.Box_Message = New System.Windows.Forms.Label
        Me.Box_Choose = New System.Windows.Forms.ComboBox
        Me.Opt_Save = New System.Windows.Forms.CheckBox
        Me.Lbl_Continue = New System.Windows.Forms.Label
        Me.Pnl_Control = New System.Windows.Forms.SplitContainer
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.Pnl_Control.Panel1.SuspendLayout()
        Me.Pnl_Control.Panel2.SuspendLayout()
        Me.Pnl_Control.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Cmd_Continue
        '
        Me.Cmd_Continue.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Cmd_Continue.Location = New System.Drawing.Point(407, 3)
        Me.Cmd_Continue.Name = "Cmd_Continue"
        Me.Cmd_Continue.Size = New System.Drawing.Size(94, 24)
        Me.Cmd_Continue.TabIndex = 3
        Me.Cmd_Continue.Text = "Continue"
        Me.Cmd_Continue.UseVisualStyleBackColor = True
        '
        'Box_Message
        '
        Me.TableLayoutPanel2.SetColumnSpan(Me.Box_Message, 3)
        Me.Box_Message.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Box_Message.Location = New System.Drawing.Point(3, 0)
        Me.Box_Message.Name = "Box_Message"
        Me.Box_Message.Size = New System.Drawing.Size(498, 32)
        Me.Box_Message.TabIndex = 0
        '
        'Box_Choose
        '
        Me.Box_Choose.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.Box_Choose.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.Box_Choose.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Box_Choose.FormattingEnabled = True
        Me.Box_Choose.Location = New System.Drawing.Point(173, 38)
        Me.Box_Choose.Name = "Box_Choose"
        Me.Box_Choose.Size = New System.Drawing.Size(308, 21)
        Me.Box_Choose.TabIndex = 1
        '
        'Opt_Save
        '
        Me.Opt_Save.AutoSize = True
        Me.TableLayoutPanel2.SetColumnSpan(Me.Opt_Save, 3)
        Me.Opt_Save.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Opt_Save.Location = New System.Drawing.Point(3, 65)
        Me.Opt_Save.Name = "Opt_Save"
        Me.Opt_Save.Size = New System.Drawing.Size(498, 17)
        Me.Opt_Save.TabIndex = 2
        Me.Opt_Save.Text = "Save this preference."
        Me.Opt_Save.UseVisualStyleBackColor = True
        '
        'Lbl_Continue
        '
        Me.Lbl_Continue.AutoSize = True
        Me.Lbl_Continue.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Continue.Location = New System.Drawing.Point(3, 0)
        Me.Lbl_Continue.Name = "Lbl_Continue"
        Me.Lbl_Continue.Size = New System.Drawing.Size(398, 30)
        Me.Lbl_Continue.TabIndex = 0
        Me.Lbl_Continue.Text = "Click Continue to close this dialog."
        Me.Lbl_Continue.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Pnl_Control
        '
        Me.Pnl_Control.BackColor = System.Drawing.SystemColors.Control
        Me.Pnl_Control.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Pnl_Control.FixedPanel = System.Windows.Forms.FixedPanel.Panel2
        Me.Pnl_Control.IsSplitterFixed = True
        Me.Pnl_Control.Location = New System.Drawing.Point(0, 0)
        Me.Pnl_Control.Name = "Pnl_Control"
        Me.Pnl_Control.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'Pnl_Control.Panel1
        '
        Me.Pnl_Control.Panel1.BackColor = System.Drawing.SystemColors.Window
        Me.Pnl_Control.Panel1.Controls.Add(Me.TableLayoutPanel2)
        Me.Pnl_Control.Panel1.Padding = New System.Windows.Forms.Padding(5, 9, 5, 8)
        '
        'Pnl_Control.Panel2
        '
        Me.Pnl_Control.Panel2.BackColor = System.Drawing.SystemColors.Control
        Me.Pnl_Control.Panel2.Controls.Add(Me.TableLayoutPanel1)
        Me.Pnl_Control.Panel2.Padding = New System.Windows.Forms.Padding(5)
        Me.Pnl_Control.Panel2MinSize = 40
        Me.Pnl_Control.Size = New System.Drawing.Size(514, 144)
        Me.Pnl_Control.SplitterDistance = 102
        Me.Pnl_Control.SplitterWidth = 2
        Me.Pnl_Control.TabIndex = 0
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 3
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 170.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.Box_Message, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Opt_Save, 0, 5)
        Me.TableLayoutPanel2.Controls.Add(Me.Box_Choose, 1, 2)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(5, 9)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 6
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 32.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 3.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 23.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 3.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 23.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(504, 85)
        Me.TableLayoutPanel2.TabIndex = 0
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Cmd_Continue, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Lbl_Continue, 0, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(5, 5)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(504, 30)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'ParaMESH_Choose
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(514, 144)
        Me.Controls.Add(Me.Pnl_Control)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "ParaMESH_Choose"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ParaMESH - User Preference"
        Me.Pnl_Control.Panel1.ResumeLayout(False)
        Me.Pnl_Control.Panel2.ResumeLayout(False)
        Me.Pnl_Control.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Cmd_Continue As System.Windows.Forms.Button
    Friend WithEvents Box_Message As System.Windows.Forms.Label
    Friend WithEvents Opt_Save As System.Windows.Forms.CheckBox
    Friend WithEvents Box_Choose As System.Windows.Forms.ComboBox
    Friend WithEvents Lbl_Continue As System.Windows.Forms.Label
    Friend WithEvents Pnl_Control As System.Windows.Forms.SplitContainer
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
End Class
