<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ParaMESH_Fields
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
        Me.Frame = New System.Windows.Forms.SplitContainer()
        Me.Panel = New System.Windows.Forms.Panel()
        Me.Command = New System.Windows.Forms.TableLayoutPanel()
        Me.Lbl_Continue = New System.Windows.Forms.Label()
        Me.Cmd_Add = New System.Windows.Forms.Button()
        Me.Cmd_Remove = New System.Windows.Forms.Button()
        Me.Cmd_Continue = New System.Windows.Forms.Button()
        Me.Frame.Panel1.SuspendLayout()
        Me.Frame.Panel2.SuspendLayout()
        Me.Frame.SuspendLayout()
        Me.Command.SuspendLayout()
        Me.SuspendLayout()
        '
        'Frame
        '
        Me.Frame.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Frame.FixedPanel = System.Windows.Forms.FixedPanel.Panel2
        Me.Frame.IsSplitterFixed = True
        Me.Frame.Location = New System.Drawing.Point(0, 0)
        Me.Frame.Name = "Frame"
        Me.Frame.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'Frame.Panel1
        '
        Me.Frame.Panel1.BackColor = System.Drawing.SystemColors.Window
        Me.Frame.Panel1.Controls.Add(Me.Panel)
        Me.Frame.Panel1.Padding = New System.Windows.Forms.Padding(5)
        '
        'Frame.Panel2
        '
        Me.Frame.Panel2.Controls.Add(Me.Command)
        Me.Frame.Panel2.Padding = New System.Windows.Forms.Padding(5)
        Me.Frame.Panel2MinSize = 40
        Me.Frame.Size = New System.Drawing.Size(514, 400)
        Me.Frame.SplitterDistance = 358
        Me.Frame.SplitterWidth = 2
        Me.Frame.TabIndex = 0
        '
        'Panel
        '
        Me.Panel.AutoScroll = True
        Me.Panel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel.Location = New System.Drawing.Point(5, 5)
        Me.Panel.Name = "Panel"
        Me.Panel.Size = New System.Drawing.Size(487, 348)
        Me.Panel.TabIndex = 0
        '
        'Command
        '
        Me.Command.ColumnCount = 4
        Me.Command.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.Command.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 85.0!))
        Me.Command.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 85.0!))
        Me.Command.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 100.0!))
        Me.Command.Controls.Add(Me.Lbl_Continue, 0, 0)
        Me.Command.Controls.Add(Me.Cmd_Add, 1, 0)
        Me.Command.Controls.Add(Me.Cmd_Remove, 2, 0)
        Me.Command.Controls.Add(Me.Cmd_Continue, 3, 0)
        Me.Command.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Command.Location = New System.Drawing.Point(5, 5)
        Me.Command.Name = "Command"
        Me.Command.RowCount = 1
        Me.Command.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.Command.Size = New System.Drawing.Size(504, 30)
        Me.Command.TabIndex = 0
        '
        'Lbl_Continue
        '
        Me.Lbl_Continue.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Continue.Location = New System.Drawing.Point(3, 0)
        Me.Lbl_Continue.Name = "Lbl_Continue"
        Me.Lbl_Continue.Size = New System.Drawing.Size(228, 30)
        Me.Lbl_Continue.TabIndex = 0
        Me.Lbl_Continue.Text = "Click Continue to close this dialog."
        Me.Lbl_Continue.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Cmd_Add
        '
        Me.Cmd_Add.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Cmd_Add.Location = New System.Drawing.Point(237, 3)
        Me.Cmd_Add.Name = "Cmd_Add"
        Me.Cmd_Add.Size = New System.Drawing.Size(79, 24)
        Me.Cmd_Add.TabIndex = 1
        Me.Cmd_Add.Text = "Add"
        Me.Cmd_Add.UseVisualStyleBackColor = True
        '
        'Cmd_Remove
        '
        Me.Cmd_Remove.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Cmd_Remove.Location = New System.Drawing.Point(322, 3)
        Me.Cmd_Remove.Name = "Cmd_Remove"
        Me.Cmd_Remove.Size = New System.Drawing.Size(79, 24)
        Me.Cmd_Remove.TabIndex = 2
        Me.Cmd_Remove.Text = "Remove"
        Me.Cmd_Remove.UseVisualStyleBackColor = True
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
        'ParaMESH_Fields
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(514, 400)
        Me.Controls.Add(Me.Frame)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "ParaMESH_Fields"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ParaMESH - Fields"
        Me.Frame.Panel1.ResumeLayout(False)
        Me.Frame.Panel2.ResumeLayout(False)
        Me.Frame.ResumeLayout(False)
        Me.Command.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Frame As System.Windows.Forms.SplitContainer
    Friend WithEvents Panel As System.Windows.Forms.Panel
    Friend WithEvents Command As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Lbl_Continue As System.Windows.Forms.Label
    Friend WithEvents Cmd_Add As System.Windows.Forms.Button
    Friend WithEvents Cmd_Remove As System.Windows.Forms.Button
    Friend WithEvents Cmd_Continue As System.Windows.Forms.Button
End Class
