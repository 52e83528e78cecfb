<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ParaMESH_Tool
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
        Me.Frame = New System.Windows.Forms.TableLayoutPanel
        Me.Lbl_Name = New System.Windows.Forms.Label
        Me.Box_Name = New System.Windows.Forms.Label
        Me.Lbl_Description = New System.Windows.Forms.Label
        Me.Box_Description = New System.Windows.Forms.Label
        Me.Lbl_Units = New System.Windows.Forms.Label
        Me.Box_Units = New System.Windows.Forms.Label
        Me.Bar_Units = New System.Windows.Forms.Panel
        Me.Border = New System.Windows.Forms.Panel
        Me.Frame.SuspendLayout()
        Me.Border.SuspendLayout()
        Me.SuspendLayout()
        '
        'Frame
        '
        Me.Frame.AutoSize = True
        Me.Frame.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Frame.ColumnCount = 2
        Me.Frame.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.Frame.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.Frame.Controls.Add(Me.Lbl_Name, 0, 0)
        Me.Frame.Controls.Add(Me.Box_Name, 1, 0)
        Me.Frame.Controls.Add(Me.Lbl_Description, 0, 1)
        Me.Frame.Controls.Add(Me.Box_Description, 1, 1)
        Me.Frame.Controls.Add(Me.Lbl_Units, 0, 3)
        Me.Frame.Controls.Add(Me.Box_Units, 1, 3)
        Me.Frame.Controls.Add(Me.Bar_Units, 0, 2)
        Me.Frame.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Frame.ForeColor = System.Drawing.SystemColors.InfoText
        Me.Frame.Location = New System.Drawing.Point(0, 0)
        Me.Frame.Margin = New System.Windows.Forms.Padding(0)
        Me.Frame.Name = "Frame"
        Me.Frame.RowCount = 4
        Me.Frame.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.Frame.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.Frame.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.Frame.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.Frame.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.Frame.Size = New System.Drawing.Size(148, 148)
        Me.Frame.TabIndex = 0
        '
        'Lbl_Name
        '
        Me.Lbl_Name.AutoSize = True
        Me.Lbl_Name.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Name.ForeColor = System.Drawing.SystemColors.InfoText
        Me.Lbl_Name.Location = New System.Drawing.Point(0, 0)
        Me.Lbl_Name.Margin = New System.Windows.Forms.Padding(0)
        Me.Lbl_Name.Name = "Lbl_Name"
        Me.Lbl_Name.Padding = New System.Windows.Forms.Padding(3)
        Me.Lbl_Name.Size = New System.Drawing.Size(69, 19)
        Me.Lbl_Name.TabIndex = 0
        Me.Lbl_Name.Text = "Name:"
        Me.Lbl_Name.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Box_Name
        '
        Me.Box_Name.AutoSize = True
        Me.Box_Name.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Box_Name.ForeColor = System.Drawing.SystemColors.InfoText
        Me.Box_Name.Location = New System.Drawing.Point(69, 0)
        Me.Box_Name.Margin = New System.Windows.Forms.Padding(0)
        Me.Box_Name.MaximumSize = New System.Drawing.Size(240, 0)
        Me.Box_Name.Name = "Box_Name"
        Me.Box_Name.Padding = New System.Windows.Forms.Padding(3)
        Me.Box_Name.Size = New System.Drawing.Size(79, 19)
        Me.Box_Name.TabIndex = 0
        '
        'Lbl_Description
        '
        Me.Lbl_Description.AutoSize = True
        Me.Lbl_Description.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Description.ForeColor = System.Drawing.SystemColors.InfoText
        Me.Lbl_Description.Location = New System.Drawing.Point(0, 19)
        Me.Lbl_Description.Margin = New System.Windows.Forms.Padding(0)
        Me.Lbl_Description.Name = "Lbl_Description"
        Me.Lbl_Description.Padding = New System.Windows.Forms.Padding(3, 0, 3, 3)
        Me.Lbl_Description.Size = New System.Drawing.Size(69, 16)
        Me.Lbl_Description.TabIndex = 0
        Me.Lbl_Description.Text = "Description:"
        Me.Lbl_Description.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Box_Description
        '
        Me.Box_Description.AutoSize = True
        Me.Box_Description.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Box_Description.ForeColor = System.Drawing.SystemColors.InfoText
        Me.Box_Description.Location = New System.Drawing.Point(69, 19)
        Me.Box_Description.Margin = New System.Windows.Forms.Padding(0)
        Me.Box_Description.MaximumSize = New System.Drawing.Size(240, 0)
        Me.Box_Description.Name = "Box_Description"
        Me.Box_Description.Padding = New System.Windows.Forms.Padding(3, 0, 3, 3)
        Me.Box_Description.Size = New System.Drawing.Size(79, 16)
        Me.Box_Description.TabIndex = 0
        '
        'Lbl_Units
        '
        Me.Lbl_Units.AutoSize = True
        Me.Lbl_Units.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Units.ForeColor = System.Drawing.SystemColors.InfoText
        Me.Lbl_Units.Location = New System.Drawing.Point(0, 37)
        Me.Lbl_Units.Margin = New System.Windows.Forms.Padding(0)
        Me.Lbl_Units.Name = "Lbl_Units"
        Me.Lbl_Units.Padding = New System.Windows.Forms.Padding(3)
        Me.Lbl_Units.Size = New System.Drawing.Size(69, 111)
        Me.Lbl_Units.TabIndex = 0
        Me.Lbl_Units.Text = "Units:"
        Me.Lbl_Units.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Box_Units
        '
        Me.Box_Units.AutoSize = True
        Me.Box_Units.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Box_Units.ForeColor = System.Drawing.SystemColors.InfoText
        Me.Box_Units.Location = New System.Drawing.Point(69, 37)
        Me.Box_Units.Margin = New System.Windows.Forms.Padding(0)
        Me.Box_Units.MaximumSize = New System.Drawing.Size(240, 0)
        Me.Box_Units.Name = "Box_Units"
        Me.Box_Units.Padding = New System.Windows.Forms.Padding(3)
        Me.Box_Units.Size = New System.Drawing.Size(79, 111)
        Me.Box_Units.TabIndex = 0
        '
        'Bar_Units
        '
        Me.Bar_Units.AutoSize = True
        Me.Bar_Units.BackColor = System.Drawing.SystemColors.ControlDark
        Me.Frame.SetColumnSpan(Me.Bar_Units, 2)
        Me.Bar_Units.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Bar_Units.Location = New System.Drawing.Point(1, 36)
        Me.Bar_Units.Margin = New System.Windows.Forms.Padding(1)
        Me.Bar_Units.MaximumSize = New System.Drawing.Size(0, 1)
        Me.Bar_Units.Name = "Bar_Units"
        Me.Bar_Units.Size = New System.Drawing.Size(146, 1)
        Me.Bar_Units.TabIndex = 0
        '
        'Border
        '
        Me.Border.AutoSize = True
        Me.Border.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Border.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Border.Controls.Add(Me.Frame)
        Me.Border.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Border.Location = New System.Drawing.Point(0, 0)
        Me.Border.Name = "Border"
        Me.Border.Size = New System.Drawing.Size(150, 150)
        Me.Border.TabIndex = 0
        '
        'ParaMESH_Tool
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BackColor = System.Drawing.SystemColors.Info
        Me.ClientSize = New System.Drawing.Size(150, 150)
        Me.ControlBox = False
        Me.Controls.Add(Me.Border)
        Me.ForeColor = System.Drawing.SystemColors.InfoText
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ParaMESH_Tool"
        Me.Opacity = 0.95
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "ParaMESH_Tool"
        Me.TopMost = True
        Me.Frame.ResumeLayout(False)
        Me.Frame.PerformLayout()
        Me.Border.ResumeLayout(False)
        Me.Border.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Frame As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Lbl_Name As System.Windows.Forms.Label
    Friend WithEvents Box_Name As System.Windows.Forms.Label
    Friend WithEvents Lbl_Description As System.Windows.Forms.Label
    Friend WithEvents Box_Description As System.Windows.Forms.Label
    Friend WithEvents Lbl_Units As System.Windows.Forms.Label
    Friend WithEvents Box_Units As System.Windows.Forms.Label
    Friend WithEvents Border As System.Windows.Forms.Panel
    Friend WithEvents Bar_Units As System.Windows.Forms.Panel
End Class
