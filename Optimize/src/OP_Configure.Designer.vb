<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class OP_Configure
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
        Me.components = New System.ComponentModel.Container()
        Me.Box_Parameter = New System.Windows.Forms.ComboBox()
        Me.Lbl_Value = New System.Windows.Forms.Label()
        Me.Box_Value = New System.Windows.Forms.TextBox()
        Me.Opt_Linear = New System.Windows.Forms.RadioButton()
        Me.Opt_Logarithmic = New System.Windows.Forms.RadioButton()
        Me.Opt_Manual = New System.Windows.Forms.RadioButton()
        Me.Box_Lower = New System.Windows.Forms.NumericUpDown()
        Me.Box_Upper = New System.Windows.Forms.NumericUpDown()
        Me.Lbl_Lower = New System.Windows.Forms.Label()
        Me.Lbl_Upper = New System.Windows.Forms.Label()
        Me.Opt_Sensitivity = New System.Windows.Forms.CheckBox()
        Me.Opt_Verify = New System.Windows.Forms.CheckBox()
        Me.Lbl_Increment = New System.Windows.Forms.Label()
        Me.Grd_Manual = New System.Windows.Forms.DataGridView()
        Me.Grd_Value = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Lbl_Parameter = New System.Windows.Forms.Label()
        Me.Cmd_Continue = New System.Windows.Forms.Button()
        Me.Obj_Error = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.Opt_Optimize = New System.Windows.Forms.CheckBox()
        Me.Box_Increment = New System.Windows.Forms.NumericUpDown()
        Me.Box_Error = New System.Windows.Forms.NumericUpDown()
        CType(Me.Box_Lower, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Box_Upper, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Grd_Manual, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Obj_Error, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Box_Increment, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Box_Error, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Box_Parameter
        '
        Me.Box_Parameter.FormattingEnabled = True
        Me.Box_Parameter.Location = New System.Drawing.Point(96, 12)
        Me.Box_Parameter.Name = "Box_Parameter"
        Me.Box_Parameter.Size = New System.Drawing.Size(184, 21)
        Me.Box_Parameter.TabIndex = 0
        '
        'Lbl_Value
        '
        Me.Lbl_Value.AutoSize = True
        Me.Lbl_Value.Location = New System.Drawing.Point(28, 42)
        Me.Lbl_Value.Name = "Lbl_Value"
        Me.Lbl_Value.Size = New System.Drawing.Size(62, 13)
        Me.Lbl_Value.TabIndex = 1
        Me.Lbl_Value.Text = "Start. Value"
        Me.Lbl_Value.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Box_Value
        '
        Me.Box_Value.Location = New System.Drawing.Point(96, 39)
        Me.Box_Value.Name = "Box_Value"
        Me.Box_Value.Size = New System.Drawing.Size(100, 20)
        Me.Box_Value.TabIndex = 2
        '
        'Opt_Linear
        '
        Me.Opt_Linear.AutoSize = True
        Me.Opt_Linear.Checked = True
        Me.Opt_Linear.Location = New System.Drawing.Point(36, 163)
        Me.Opt_Linear.Name = "Opt_Linear"
        Me.Opt_Linear.Size = New System.Drawing.Size(104, 17)
        Me.Opt_Linear.TabIndex = 3
        Me.Opt_Linear.TabStop = True
        Me.Opt_Linear.Text = "Linear Increment"
        Me.Opt_Linear.UseVisualStyleBackColor = True
        '
        'Opt_Logarithmic
        '
        Me.Opt_Logarithmic.AutoSize = True
        Me.Opt_Logarithmic.Location = New System.Drawing.Point(36, 186)
        Me.Opt_Logarithmic.Name = "Opt_Logarithmic"
        Me.Opt_Logarithmic.Size = New System.Drawing.Size(129, 17)
        Me.Opt_Logarithmic.TabIndex = 4
        Me.Opt_Logarithmic.Text = "Logarithmic Increment"
        Me.Opt_Logarithmic.UseVisualStyleBackColor = True
        '
        'Opt_Manual
        '
        Me.Opt_Manual.AutoSize = True
        Me.Opt_Manual.Location = New System.Drawing.Point(12, 250)
        Me.Opt_Manual.Name = "Opt_Manual"
        Me.Opt_Manual.Size = New System.Drawing.Size(110, 17)
        Me.Opt_Manual.TabIndex = 5
        Me.Opt_Manual.Text = "Manual Increment"
        Me.Opt_Manual.UseVisualStyleBackColor = True
        '
        'Box_Lower
        '
        Me.Box_Lower.Location = New System.Drawing.Point(96, 65)
        Me.Box_Lower.Name = "Box_Lower"
        Me.Box_Lower.Size = New System.Drawing.Size(120, 20)
        Me.Box_Lower.TabIndex = 6
        '
        'Box_Upper
        '
        Me.Box_Upper.Location = New System.Drawing.Point(96, 91)
        Me.Box_Upper.Name = "Box_Upper"
        Me.Box_Upper.Size = New System.Drawing.Size(120, 20)
        Me.Box_Upper.TabIndex = 7
        '
        'Lbl_Lower
        '
        Me.Lbl_Lower.AutoSize = True
        Me.Lbl_Lower.Location = New System.Drawing.Point(20, 67)
        Me.Lbl_Lower.Name = "Lbl_Lower"
        Me.Lbl_Lower.Size = New System.Drawing.Size(70, 13)
        Me.Lbl_Lower.TabIndex = 8
        Me.Lbl_Lower.Text = "Lower Bound"
        Me.Lbl_Lower.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Lbl_Upper
        '
        Me.Lbl_Upper.AutoSize = True
        Me.Lbl_Upper.Location = New System.Drawing.Point(20, 93)
        Me.Lbl_Upper.Name = "Lbl_Upper"
        Me.Lbl_Upper.Size = New System.Drawing.Size(70, 13)
        Me.Lbl_Upper.TabIndex = 9
        Me.Lbl_Upper.Text = "Upper Bound"
        Me.Lbl_Upper.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Opt_Sensitivity
        '
        Me.Opt_Sensitivity.AutoSize = True
        Me.Opt_Sensitivity.Checked = True
        Me.Opt_Sensitivity.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Opt_Sensitivity.Location = New System.Drawing.Point(12, 140)
        Me.Opt_Sensitivity.Name = "Opt_Sensitivity"
        Me.Opt_Sensitivity.Size = New System.Drawing.Size(114, 17)
        Me.Opt_Sensitivity.TabIndex = 10
        Me.Opt_Sensitivity.Text = "Sensitivity Analysis"
        Me.Opt_Sensitivity.UseVisualStyleBackColor = True
        '
        'Opt_Verify
        '
        Me.Opt_Verify.AutoSize = True
        Me.Opt_Verify.Checked = True
        Me.Opt_Verify.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Opt_Verify.Location = New System.Drawing.Point(12, 117)
        Me.Opt_Verify.Name = "Opt_Verify"
        Me.Opt_Verify.Size = New System.Drawing.Size(248, 17)
        Me.Opt_Verify.TabIndex = 11
        Me.Opt_Verify.Text = "Maintain values between pre-configured range."
        Me.Opt_Verify.UseVisualStyleBackColor = True
        '
        'Lbl_Increment
        '
        Me.Lbl_Increment.AutoSize = True
        Me.Lbl_Increment.Location = New System.Drawing.Point(-4, 212)
        Me.Lbl_Increment.Name = "Lbl_Increment"
        Me.Lbl_Increment.Size = New System.Drawing.Size(158, 13)
        Me.Lbl_Increment.TabIndex = 13
        Me.Lbl_Increment.Text = "Split into Number of Test Values"
        '
        'Grd_Manual
        '
        Me.Grd_Manual.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Grd_Manual.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Grd_Value})
        Me.Grd_Manual.Location = New System.Drawing.Point(19, 274)
        Me.Grd_Manual.Name = "Grd_Manual"
        Me.Grd_Manual.Size = New System.Drawing.Size(261, 120)
        Me.Grd_Manual.TabIndex = 14
        '
        'Grd_Value
        '
        Me.Grd_Value.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Grd_Value.HeaderText = "Value"
        Me.Grd_Value.Name = "Grd_Value"
        Me.Grd_Value.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        '
        'Lbl_Parameter
        '
        Me.Lbl_Parameter.AutoSize = True
        Me.Lbl_Parameter.Location = New System.Drawing.Point(35, 15)
        Me.Lbl_Parameter.Name = "Lbl_Parameter"
        Me.Lbl_Parameter.Size = New System.Drawing.Size(55, 13)
        Me.Lbl_Parameter.TabIndex = 15
        Me.Lbl_Parameter.Text = "Parameter"
        Me.Lbl_Parameter.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Cmd_Continue
        '
        Me.Cmd_Continue.Location = New System.Drawing.Point(180, 407)
        Me.Cmd_Continue.Name = "Cmd_Continue"
        Me.Cmd_Continue.Size = New System.Drawing.Size(100, 23)
        Me.Cmd_Continue.TabIndex = 16
        Me.Cmd_Continue.Text = "Continue"
        Me.Cmd_Continue.UseVisualStyleBackColor = True
        '
        'Obj_Error
        '
        Me.Obj_Error.ContainerControl = Me
        '
        'Opt_Optimize
        '
        Me.Opt_Optimize.AutoSize = True
        Me.Opt_Optimize.Checked = True
        Me.Opt_Optimize.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Opt_Optimize.Location = New System.Drawing.Point(12, 411)
        Me.Opt_Optimize.Name = "Opt_Optimize"
        Me.Opt_Optimize.Size = New System.Drawing.Size(66, 17)
        Me.Opt_Optimize.TabIndex = 17
        Me.Opt_Optimize.Text = "Optimize"
        Me.Opt_Optimize.UseVisualStyleBackColor = True
        '
        'Box_Increment
        '
        Me.Box_Increment.Location = New System.Drawing.Point(160, 210)
        Me.Box_Increment.Name = "Box_Increment"
        Me.Box_Increment.Size = New System.Drawing.Size(120, 20)
        Me.Box_Increment.TabIndex = 18
        Me.Box_Increment.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Box_Error
        '
        Me.Box_Error.Location = New System.Drawing.Point(160, 139)
        Me.Box_Error.Maximum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.Box_Error.Minimum = New Decimal(New Integer() {1, 0, 0, 196608})
        Me.Box_Error.Name = "Box_Error"
        Me.Box_Error.Size = New System.Drawing.Size(120, 20)
        Me.Box_Error.TabIndex = 19
        Me.Box_Error.Value = New Decimal(New Integer() {1, 0, 0, 65536})
        '
        'OP_Configure
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(292, 442)
        Me.Controls.Add(Me.Box_Error)
        Me.Controls.Add(Me.Box_Increment)
        Me.Controls.Add(Me.Opt_Optimize)
        Me.Controls.Add(Me.Cmd_Continue)
        Me.Controls.Add(Me.Lbl_Parameter)
        Me.Controls.Add(Me.Grd_Manual)
        Me.Controls.Add(Me.Lbl_Increment)
        Me.Controls.Add(Me.Opt_Verify)
        Me.Controls.Add(Me.Opt_Sensitivity)
        Me.Controls.Add(Me.Lbl_Upper)
        Me.Controls.Add(Me.Lbl_Lower)
        Me.Controls.Add(Me.Box_Upper)
        Me.Controls.Add(Me.Box_Lower)
        Me.Controls.Add(Me.Opt_Manual)
        Me.Controls.Add(Me.Opt_Logarithmic)
        Me.Controls.Add(Me.Opt_Linear)
        Me.Controls.Add(Me.Box_Value)
        Me.Controls.Add(Me.Lbl_Value)
        Me.Controls.Add(Me.Box_Parameter)
        Me.Name = "OP_Configure"
        Me.Text = "OP_Configure"
        CType(Me.Box_Lower, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Box_Upper, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Grd_Manual, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Obj_Error, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Box_Increment, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Box_Error, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Box_Parameter As System.Windows.Forms.ComboBox
    Friend WithEvents Lbl_Value As System.Windows.Forms.Label
    Friend WithEvents Box_Value As System.Windows.Forms.TextBox
    Friend WithEvents Opt_Linear As System.Windows.Forms.RadioButton
    Friend WithEvents Opt_Logarithmic As System.Windows.Forms.RadioButton
    Friend WithEvents Opt_Manual As System.Windows.Forms.RadioButton
    Friend WithEvents Box_Lower As System.Windows.Forms.NumericUpDown
    Friend WithEvents Box_Upper As System.Windows.Forms.NumericUpDown
    Friend WithEvents Lbl_Lower As System.Windows.Forms.Label
    Friend WithEvents Lbl_Upper As System.Windows.Forms.Label
    Friend WithEvents Opt_Sensitivity As System.Windows.Forms.CheckBox
    Friend WithEvents Opt_Verify As System.Windows.Forms.CheckBox
    Friend WithEvents Lbl_Increment As System.Windows.Forms.Label
    Friend WithEvents Grd_Manual As System.Windows.Forms.DataGridView
    Friend WithEvents Grd_Value As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Lbl_Parameter As System.Windows.Forms.Label
    Friend WithEvents Cmd_Continue As System.Windows.Forms.Button
    Friend WithEvents Obj_Error As System.Windows.Forms.ErrorProvider
    Friend WithEvents Opt_Optimize As System.Windows.Forms.CheckBox
    Friend WithEvents Box_Increment As System.Windows.Forms.NumericUpDown
    Friend WithEvents Box_Error As System.Windows.Forms.NumericUpDown
End Class
