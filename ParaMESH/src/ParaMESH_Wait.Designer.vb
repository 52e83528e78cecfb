<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ParaMESH_Wait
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
        Me.Bar_Status = New System.Windows.Forms.ProgressBar
        Me.Ext_Configuration = New System.ComponentModel.BackgroundWorker
        Me.Ext_File = New System.ComponentModel.BackgroundWorker
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.Box_Message = New System.Windows.Forms.Label
        Me.Ext_Verify = New System.ComponentModel.BackgroundWorker
        Me.Ext_Developer = New System.ComponentModel.BackgroundWorker
        Me.Ext_RunMESH = New System.ComponentModel.BackgroundWorker
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Bar_Status
        '
        Me.Bar_Status.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Bar_Status.Location = New System.Drawing.Point(8, 26)
        Me.Bar_Status.Name = "Bar_Status"
        Me.Bar_Status.Size = New System.Drawing.Size(478, 10)
        Me.Bar_Status.Style = System.Windows.Forms.ProgressBarStyle.Marquee
        Me.Bar_Status.TabIndex = 0
        '
        'Ext_Configuration
        '
        Me.Ext_Configuration.WorkerSupportsCancellation = True
        '
        'Ext_File
        '
        Me.Ext_File.WorkerSupportsCancellation = True
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Bar_Status, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Box_Message, 0, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.Padding = New System.Windows.Forms.Padding(5, 8, 5, 5)
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(494, 44)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'Box_Message
        '
        Me.Box_Message.AutoSize = True
        Me.Box_Message.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Box_Message.Location = New System.Drawing.Point(8, 8)
        Me.Box_Message.Name = "Box_Message"
        Me.Box_Message.Size = New System.Drawing.Size(478, 15)
        Me.Box_Message.TabIndex = 0
        '
        'Ext_Verify
        '
        Me.Ext_Verify.WorkerSupportsCancellation = True
        '
        'Ext_Developer
        '
        Me.Ext_Developer.WorkerSupportsCancellation = True
        '
        'Ext_RunMESH
        '
        Me.Ext_RunMESH.WorkerSupportsCancellation = True
        '
        'ParaMESH_Wait
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(494, 44)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "ParaMESH_Wait"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ParaMESH - Please Wait..."
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Bar_Status As System.Windows.Forms.ProgressBar
    Friend WithEvents Ext_Configuration As System.ComponentModel.BackgroundWorker
    Friend WithEvents Ext_File As System.ComponentModel.BackgroundWorker
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Box_Message As System.Windows.Forms.Label
    Friend WithEvents Ext_Verify As System.ComponentModel.BackgroundWorker
    Friend WithEvents Ext_Developer As System.ComponentModel.BackgroundWorker
    Friend WithEvents Ext_RunMESH As System.ComponentModel.BackgroundWorker
End Class
