<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ParaMESH_Developer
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
        Me.Cmd_Continue = New System.Windows.Forms.Button()
        Me.Box_Message = New System.Windows.Forms.Label()
        Me.Lbl_Continue = New System.Windows.Forms.Label()
        Me.Spl_Control = New System.Windows.Forms.SplitContainer()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Box_Choose = New System.Windows.Forms.CheckedListBox()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.Opt_CheckAll = New System.Windows.Forms.CheckBox()
        Me.Spl_Control.Panel1.SuspendLayout()
        Me.Spl_Control.Panel2.SuspendLayout()
        Me.Spl_Control.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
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
        Me.TableLayoutPanel1.SetColumnSpan(Me.Box_Message, 3)
        Me.Box_Message.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Box_Message.Location = New System.Drawing.Point(3, 0)
        Me.Box_Message.Name = "Box_Message"
        Me.Box_Message.Size = New System.Drawing.Size(498, 32)
        Me.Box_Message.TabIndex = 0
        '
        'Lbl_Continue
        '
        Me.Lbl_Continue.AutoSize = True
        Me.Lbl_Continue.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Continue.Location = New System.Drawing.Point(3, 0)
        Me.Lbl_Continue.Name = "Lbl_Continue"
        Me.Lbl_Continue.Size = New System.Drawing.Size(298, 30)
        Me.Lbl_Continue.TabIndex = 0
        Me.Lbl_Continue.Text = "Click Continue to close this window."
        Me.Lbl_Continue.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Spl_Control
        '
        Me.Spl_Control.BackColor = System.Drawing.SystemColors.Control
        Me.Spl_Control.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Spl_Control.FixedPanel = System.Windows.Forms.FixedPanel.Panel2
        Me.Spl_Control.IsSplitterFixed = True
        Me.Spl_Control.Location = New System.Drawing.Point(0, 0)
        Me.Spl_Control.Name = "Spl_Control"
        Me.Spl_Control.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'Spl_Control.Panel1
        '
        Me.Spl_Control.Panel1.BackColor = System.Drawing.SystemColors.Window
        Me.Spl_Control.Panel1.Controls.Add(Me.TableLayoutPanel1)
        Me.Spl_Control.Panel1.Padding = New System.Windows.Forms.Padding(5, 9, 5, 8)
        '
        'Spl_Control.Panel2
        '
        Me.Spl_Control.Panel2.BackColor = System.Drawing.SystemColors.Control
        Me.Spl_Control.Panel2.Controls.Add(Me.TableLayoutPanel2)
        Me.Spl_Control.Panel2.Padding = New System.Windows.Forms.Padding(5)
        Me.Spl_Control.Panel2MinSize = 40
        Me.Spl_Control.Size = New System.Drawing.Size(514, 164)
        Me.Spl_Control.SplitterDistance = 122
        Me.Spl_Control.SplitterWidth = 2
        Me.Spl_Control.TabIndex = 0
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 170.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Box_Choose, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Box_Message, 0, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(5, 9)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 3
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 32.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 3.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(504, 105)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'Box_Choose
        '
        Me.Box_Choose.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Box_Choose.CheckOnClick = True
        Me.Box_Choose.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Box_Choose.FormattingEnabled = True
        Me.Box_Choose.Location = New System.Drawing.Point(173, 38)
        Me.Box_Choose.Name = "Box_Choose"
        Me.Box_Choose.Size = New System.Drawing.Size(308, 60)
        Me.Box_Choose.TabIndex = 1
        Me.Box_Choose.ThreeDCheckBoxes = True
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 3
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 100.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 100.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.Lbl_Continue, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Opt_CheckAll, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Cmd_Continue, 2, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(5, 5)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(504, 30)
        Me.TableLayoutPanel2.TabIndex = 0
        '
        'Opt_CheckAll
        '
        Me.Opt_CheckAll.Appearance = System.Windows.Forms.Appearance.Button
        Me.Opt_CheckAll.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Opt_CheckAll.Location = New System.Drawing.Point(307, 3)
        Me.Opt_CheckAll.Name = "Opt_CheckAll"
        Me.Opt_CheckAll.Size = New System.Drawing.Size(94, 24)
        Me.Opt_CheckAll.TabIndex = 2
        Me.Opt_CheckAll.Text = "Select All"
        Me.Opt_CheckAll.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Opt_CheckAll.UseVisualStyleBackColor = True
        '
        'ParaMESH_Developer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(514, 164)
        Me.Controls.Add(Me.Spl_Control)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ParaMESH_Developer"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ParaMESH - User Preference"
        Me.Spl_Control.Panel1.ResumeLayout(False)
        Me.Spl_Control.Panel2.ResumeLayout(False)
        Me.Spl_Control.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Cmd_Continue As System.Windows.Forms.Button
    Friend WithEvents Box_Message As System.Windows.Forms.Label
    Friend WithEvents Lbl_Continue As System.Windows.Forms.Label
    Friend WithEvents Spl_Control As System.Windows.Forms.SplitContainer
    Friend WithEvents Box_Choose As System.Windows.Forms.CheckedListBox
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Opt_CheckAll As System.Windows.Forms.CheckBox
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
End Class
