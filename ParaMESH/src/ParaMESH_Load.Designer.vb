<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ParaMESH_Load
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
        Me.Cmd_BrowseDirectory = New System.Windows.Forms.Button
        Me.Cmd_Continue = New System.Windows.Forms.Button
        Me.Gen_Instructions = New System.Windows.Forms.Label
        Me.Box_DirectoryList = New System.Windows.Forms.ComboBox
        Me.Opt_LoadSample = New System.Windows.Forms.CheckBox
        Me.Ext_BrowseDirectory = New System.Windows.Forms.FolderBrowserDialog
        Me.Ext_RunMESH = New System.Diagnostics.Process
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel
        Me.Box_Environment = New System.Windows.Forms.ComboBox
        Me.Lbl_Environment = New System.Windows.Forms.Label
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel
        Me.Opt_Details = New System.Windows.Forms.CheckBox
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Cmd_BrowseDirectory
        '
        Me.Cmd_BrowseDirectory.BackColor = System.Drawing.SystemColors.Control
        Me.Cmd_BrowseDirectory.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Cmd_BrowseDirectory.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cmd_BrowseDirectory.Location = New System.Drawing.Point(467, 38)
        Me.Cmd_BrowseDirectory.Name = "Cmd_BrowseDirectory"
        Me.Cmd_BrowseDirectory.Size = New System.Drawing.Size(34, 22)
        Me.Cmd_BrowseDirectory.TabIndex = 2
        Me.Cmd_BrowseDirectory.Text = ". . ."
        Me.Cmd_BrowseDirectory.UseVisualStyleBackColor = False
        '
        'Cmd_Continue
        '
        Me.Cmd_Continue.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Cmd_Continue.Location = New System.Drawing.Point(407, 3)
        Me.Cmd_Continue.Name = "Cmd_Continue"
        Me.Cmd_Continue.Size = New System.Drawing.Size(94, 24)
        Me.Cmd_Continue.TabIndex = 4
        Me.Cmd_Continue.Text = "Continue"
        Me.Cmd_Continue.UseVisualStyleBackColor = True
        '
        'Gen_Instructions
        '
        Me.TableLayoutPanel3.SetColumnSpan(Me.Gen_Instructions, 4)
        Me.Gen_Instructions.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Gen_Instructions.Location = New System.Drawing.Point(3, 0)
        Me.Gen_Instructions.Name = "Gen_Instructions"
        Me.Gen_Instructions.Size = New System.Drawing.Size(498, 32)
        Me.Gen_Instructions.TabIndex = 0
        Me.Gen_Instructions.Text = "Browse to the directory where the files exist, or select a directory from the dro" & _
            "p-down list."
        '
        'Box_DirectoryList
        '
        Me.TableLayoutPanel3.SetColumnSpan(Me.Box_DirectoryList, 2)
        Me.Box_DirectoryList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Box_DirectoryList.FormattingEnabled = True
        Me.Box_DirectoryList.Location = New System.Drawing.Point(73, 38)
        Me.Box_DirectoryList.Name = "Box_DirectoryList"
        Me.Box_DirectoryList.Size = New System.Drawing.Size(388, 21)
        Me.Box_DirectoryList.TabIndex = 1
        '
        'Opt_LoadSample
        '
        Me.Opt_LoadSample.AutoSize = True
        Me.TableLayoutPanel3.SetColumnSpan(Me.Opt_LoadSample, 4)
        Me.Opt_LoadSample.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Opt_LoadSample.Location = New System.Drawing.Point(3, 68)
        Me.Opt_LoadSample.Name = "Opt_LoadSample"
        Me.Opt_LoadSample.Size = New System.Drawing.Size(498, 17)
        Me.Opt_LoadSample.TabIndex = 3
        Me.Opt_LoadSample.Text = "Load ParaMESH Sample Files"
        Me.Opt_LoadSample.UseVisualStyleBackColor = True
        '
        'Ext_BrowseDirectory
        '
        Me.Ext_BrowseDirectory.Description = "Browse to the directory where the configuration files exist or where they will be" & _
            " written."
        '
        'Ext_RunMESH
        '
        Me.Ext_RunMESH.StartInfo.Domain = ""
        Me.Ext_RunMESH.StartInfo.LoadUserProfile = False
        Me.Ext_RunMESH.StartInfo.Password = Nothing
        Me.Ext_RunMESH.StartInfo.StandardErrorEncoding = Nothing
        Me.Ext_RunMESH.StartInfo.StandardOutputEncoding = Nothing
        Me.Ext_RunMESH.StartInfo.UserName = ""
        Me.Ext_RunMESH.StartInfo.WindowStyle = System.Diagnostics.ProcessWindowStyle.Maximized
        Me.Ext_RunMESH.SynchronizingObject = Me
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.FixedPanel = System.Windows.Forms.FixedPanel.Panel2
        Me.SplitContainer1.IsSplitterFixed = True
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.BackColor = System.Drawing.SystemColors.Window
        Me.SplitContainer1.Panel1.Controls.Add(Me.TableLayoutPanel3)
        Me.SplitContainer1.Panel1.Padding = New System.Windows.Forms.Padding(5, 9, 5, 8)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.TableLayoutPanel2)
        Me.SplitContainer1.Panel2.Padding = New System.Windows.Forms.Padding(5)
        Me.SplitContainer1.Panel2MinSize = 40
        Me.SplitContainer1.Size = New System.Drawing.Size(514, 147)
        Me.SplitContainer1.SplitterDistance = 105
        Me.SplitContainer1.SplitterWidth = 2
        Me.SplitContainer1.TabIndex = 0
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 4
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 70.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 150.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.Cmd_BrowseDirectory, 3, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.Box_DirectoryList, 1, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.Opt_LoadSample, 0, 5)
        Me.TableLayoutPanel3.Controls.Add(Me.Gen_Instructions, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.Box_Environment, 2, 3)
        Me.TableLayoutPanel3.Controls.Add(Me.Lbl_Environment, 1, 3)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(5, 9)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 6
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 32.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 3.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 3.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 23.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(504, 88)
        Me.TableLayoutPanel3.TabIndex = 0
        '
        'Box_Environment
        '
        Me.Box_Environment.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Box_Environment.FormattingEnabled = True
        Me.Box_Environment.Location = New System.Drawing.Point(317, 69)
        Me.Box_Environment.Margin = New System.Windows.Forms.Padding(3, 6, 3, 3)
        Me.Box_Environment.Name = "Box_Environment"
        Me.Box_Environment.Size = New System.Drawing.Size(144, 21)
        Me.Box_Environment.TabIndex = 5
        Me.Box_Environment.Visible = False
        '
        'Lbl_Environment
        '
        Me.Lbl_Environment.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Lbl_Environment.AutoSize = True
        Me.Lbl_Environment.Location = New System.Drawing.Point(73, 63)
        Me.Lbl_Environment.Name = "Lbl_Environment"
        Me.Lbl_Environment.Padding = New System.Windows.Forms.Padding(0, 3, 0, 0)
        Me.Lbl_Environment.Size = New System.Drawing.Size(238, 1)
        Me.Lbl_Environment.TabIndex = 4
        Me.Lbl_Environment.Text = "Environment:"
        Me.Lbl_Environment.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.Lbl_Environment.Visible = False
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 2
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 100.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.Cmd_Continue, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Opt_Details, 0, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(5, 5)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(504, 30)
        Me.TableLayoutPanel2.TabIndex = 0
        '
        'Opt_Details
        '
        Me.Opt_Details.AutoSize = True
        Me.Opt_Details.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Opt_Details.Location = New System.Drawing.Point(3, 3)
        Me.Opt_Details.Name = "Opt_Details"
        Me.Opt_Details.Size = New System.Drawing.Size(398, 24)
        Me.Opt_Details.TabIndex = 5
        Me.Opt_Details.Text = "Show details..."
        Me.Opt_Details.UseVisualStyleBackColor = True
        '
        'ParaMESH_Load
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(514, 147)
        Me.Controls.Add(Me.SplitContainer1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ParaMESH_Load"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Load Files"
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Cmd_BrowseDirectory As System.Windows.Forms.Button
    Friend WithEvents Cmd_Continue As System.Windows.Forms.Button
    Friend WithEvents Gen_Instructions As System.Windows.Forms.Label
    Friend WithEvents Box_DirectoryList As System.Windows.Forms.ComboBox
    Friend WithEvents Opt_LoadSample As System.Windows.Forms.CheckBox
    Friend WithEvents Ext_BrowseDirectory As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents Ext_RunMESH As System.Diagnostics.Process
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Opt_Details As System.Windows.Forms.CheckBox
    Friend WithEvents Lbl_Environment As System.Windows.Forms.Label
    Friend WithEvents Box_Environment As System.Windows.Forms.ComboBox

End Class
