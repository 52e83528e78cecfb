<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Verify_Range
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
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Cmd_Continue = New System.Windows.Forms.Button()
        Me.Lbl_Continue = New System.Windows.Forms.Label()
        Me.Arr_CheckList = New System.Windows.Forms.DataGridView()
        Me.Grd_Name = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Grd_Error = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Grd_Value = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Grd_NewValue = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Grd_Ignore = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Grd_FieldID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ext_VerifyMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.Ext_Warnings = New System.Windows.Forms.ToolStripMenuItem()
        Me.Ext_Details = New System.Windows.Forms.ToolStripMenuItem()
        Me.Cmd_IgnoreAll = New System.Windows.Forms.Button()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.Box_Message = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Bar_Detail = New System.Windows.Forms.Panel()
        Me.Lbl_Name = New System.Windows.Forms.Label()
        Me.Box_Name = New System.Windows.Forms.Label()
        Me.Lbl_Description = New System.Windows.Forms.Label()
        Me.Box_Description = New System.Windows.Forms.Label()
        Me.Lbl_Units = New System.Windows.Forms.Label()
        Me.Box_Units = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        CType(Me.Arr_CheckList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Ext_VerifyMenu.SuspendLayout()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Cmd_Continue
        '
        Me.Cmd_Continue.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Cmd_Continue.Location = New System.Drawing.Point(547, 3)
        Me.Cmd_Continue.Name = "Cmd_Continue"
        Me.Cmd_Continue.Size = New System.Drawing.Size(94, 24)
        Me.Cmd_Continue.TabIndex = 3
        Me.Cmd_Continue.Text = "Continue"
        Me.Cmd_Continue.UseVisualStyleBackColor = True
        '
        'Lbl_Continue
        '
        Me.Lbl_Continue.AutoSize = True
        Me.Lbl_Continue.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Continue.Location = New System.Drawing.Point(0, 0)
        Me.Lbl_Continue.Margin = New System.Windows.Forms.Padding(0)
        Me.Lbl_Continue.Name = "Lbl_Continue"
        Me.Lbl_Continue.Padding = New System.Windows.Forms.Padding(3)
        Me.Lbl_Continue.Size = New System.Drawing.Size(444, 30)
        Me.Lbl_Continue.TabIndex = 0
        Me.Lbl_Continue.Text = "Click Continue to save changes."
        Me.Lbl_Continue.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Arr_CheckList
        '
        Me.Arr_CheckList.AllowUserToAddRows = False
        Me.Arr_CheckList.AllowUserToDeleteRows = False
        Me.Arr_CheckList.AllowUserToResizeColumns = False
        Me.Arr_CheckList.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Arr_CheckList.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.Arr_CheckList.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCellsExceptHeaders
        Me.Arr_CheckList.BackgroundColor = System.Drawing.SystemColors.Window
        Me.Arr_CheckList.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Arr_CheckList.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.Arr_CheckList.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.Arr_CheckList.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Grd_Name, Me.Grd_Error, Me.Grd_Value, Me.Grd_NewValue, Me.Grd_Ignore, Me.Grd_FieldID})
        Me.TableLayoutPanel2.SetColumnSpan(Me.Arr_CheckList, 2)
        Me.Arr_CheckList.ContextMenuStrip = Me.Ext_VerifyMenu
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Arr_CheckList.DefaultCellStyle = DataGridViewCellStyle3
        Me.Arr_CheckList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Arr_CheckList.Location = New System.Drawing.Point(3, 38)
        Me.Arr_CheckList.MultiSelect = False
        Me.Arr_CheckList.Name = "Arr_CheckList"
        Me.Arr_CheckList.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.Arr_CheckList.RowHeadersVisible = False
        Me.Arr_CheckList.RowHeadersWidth = 23
        Me.Arr_CheckList.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.Arr_CheckList.RowTemplate.Height = 20
        Me.Arr_CheckList.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Arr_CheckList.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.Arr_CheckList.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Arr_CheckList.ShowCellErrors = False
        Me.Arr_CheckList.ShowCellToolTips = False
        Me.Arr_CheckList.ShowEditingIcon = False
        Me.Arr_CheckList.ShowRowErrors = False
        Me.Arr_CheckList.Size = New System.Drawing.Size(638, 145)
        Me.Arr_CheckList.TabIndex = 1
        '
        'Grd_Name
        '
        Me.Grd_Name.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Grd_Name.DefaultCellStyle = DataGridViewCellStyle4
        Me.Grd_Name.HeaderText = "Parameter"
        Me.Grd_Name.Name = "Grd_Name"
        Me.Grd_Name.ReadOnly = True
        Me.Grd_Name.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Grd_Name.Width = 140
        '
        'Grd_Error
        '
        Me.Grd_Error.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Grd_Error.DefaultCellStyle = DataGridViewCellStyle5
        Me.Grd_Error.HeaderText = "Error Description"
        Me.Grd_Error.Name = "Grd_Error"
        Me.Grd_Error.ReadOnly = True
        Me.Grd_Error.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        '
        'Grd_Value
        '
        Me.Grd_Value.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Grd_Value.DefaultCellStyle = DataGridViewCellStyle6
        Me.Grd_Value.HeaderText = "Original Value"
        Me.Grd_Value.Name = "Grd_Value"
        Me.Grd_Value.ReadOnly = True
        Me.Grd_Value.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        '
        'Grd_NewValue
        '
        Me.Grd_NewValue.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Grd_NewValue.DefaultCellStyle = DataGridViewCellStyle7
        Me.Grd_NewValue.HeaderText = "New Value"
        Me.Grd_NewValue.Name = "Grd_NewValue"
        Me.Grd_NewValue.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        '
        'Grd_Ignore
        '
        Me.Grd_Ignore.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.Grd_Ignore.HeaderText = "Ignore"
        Me.Grd_Ignore.Name = "Grd_Ignore"
        Me.Grd_Ignore.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Grd_Ignore.Width = 50
        '
        'Grd_FieldID
        '
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Grd_FieldID.DefaultCellStyle = DataGridViewCellStyle8
        Me.Grd_FieldID.HeaderText = "Field_ID"
        Me.Grd_FieldID.Name = "Grd_FieldID"
        Me.Grd_FieldID.ReadOnly = True
        Me.Grd_FieldID.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Grd_FieldID.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Grd_FieldID.Visible = False
        '
        'Ext_VerifyMenu
        '
        Me.Ext_VerifyMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Ext_Warnings, Me.Ext_Details})
        Me.Ext_VerifyMenu.Name = "Ext_VerifyMenu"
        Me.Ext_VerifyMenu.ShowCheckMargin = True
        Me.Ext_VerifyMenu.ShowImageMargin = False
        Me.Ext_VerifyMenu.Size = New System.Drawing.Size(199, 70)
        '
        'Ext_Warnings
        '
        Me.Ext_Warnings.Checked = True
        Me.Ext_Warnings.CheckOnClick = True
        Me.Ext_Warnings.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Ext_Warnings.Name = "Ext_Warnings"
        Me.Ext_Warnings.Size = New System.Drawing.Size(198, 22)
        Me.Ext_Warnings.Text = "Show Warnings"
        '
        'Ext_Details
        '
        Me.Ext_Details.Checked = True
        Me.Ext_Details.CheckOnClick = True
        Me.Ext_Details.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Ext_Details.Name = "Ext_Details"
        Me.Ext_Details.Size = New System.Drawing.Size(198, 22)
        Me.Ext_Details.Text = "Show Parameter Details"
        '
        'Cmd_IgnoreAll
        '
        Me.Cmd_IgnoreAll.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Cmd_IgnoreAll.Location = New System.Drawing.Point(447, 3)
        Me.Cmd_IgnoreAll.Name = "Cmd_IgnoreAll"
        Me.Cmd_IgnoreAll.Size = New System.Drawing.Size(94, 24)
        Me.Cmd_IgnoreAll.TabIndex = 2
        Me.Cmd_IgnoreAll.Text = "Ignore All"
        Me.Cmd_IgnoreAll.UseVisualStyleBackColor = True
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
        Me.SplitContainer1.Panel1.Controls.Add(Me.TableLayoutPanel2)
        Me.SplitContainer1.Panel1.Padding = New System.Windows.Forms.Padding(5, 9, 5, 8)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.TableLayoutPanel1)
        Me.SplitContainer1.Panel2.Padding = New System.Windows.Forms.Padding(5)
        Me.SplitContainer1.Panel2MinSize = 40
        Me.SplitContainer1.Size = New System.Drawing.Size(654, 324)
        Me.SplitContainer1.SplitterDistance = 282
        Me.SplitContainer1.SplitterWidth = 2
        Me.SplitContainer1.TabIndex = 0
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 2
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.Arr_CheckList, 0, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.Box_Message, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Panel1, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Label1, 0, 8)
        Me.TableLayoutPanel2.Controls.Add(Me.Panel2, 0, 7)
        Me.TableLayoutPanel2.Controls.Add(Me.Bar_Detail, 0, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.Lbl_Name, 0, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.Box_Name, 1, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.Lbl_Description, 0, 5)
        Me.TableLayoutPanel2.Controls.Add(Me.Box_Description, 1, 5)
        Me.TableLayoutPanel2.Controls.Add(Me.Lbl_Units, 0, 6)
        Me.TableLayoutPanel2.Controls.Add(Me.Box_Units, 1, 6)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(5, 9)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 9
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(644, 265)
        Me.TableLayoutPanel2.TabIndex = 0
        '
        'Box_Message
        '
        Me.Box_Message.AutoSize = True
        Me.TableLayoutPanel2.SetColumnSpan(Me.Box_Message, 2)
        Me.Box_Message.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Box_Message.Location = New System.Drawing.Point(0, 0)
        Me.Box_Message.Margin = New System.Windows.Forms.Padding(0)
        Me.Box_Message.Name = "Box_Message"
        Me.Box_Message.Padding = New System.Windows.Forms.Padding(3)
        Me.Box_Message.Size = New System.Drawing.Size(644, 32)
        Me.Box_Message.TabIndex = 0
        Me.Box_Message.Text = "Please verify the following parameter values.  Values in the New Value column wi" & _
            "ll be saved, unless they are marked to be ignored with the Ignore column."
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.ControlDark
        Me.TableLayoutPanel2.SetColumnSpan(Me.Panel1, 2)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(1, 33)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(1)
        Me.Panel1.MaximumSize = New System.Drawing.Size(0, 1)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(642, 1)
        Me.Panel1.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.TableLayoutPanel2.SetColumnSpan(Me.Label1, 2)
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label1.Location = New System.Drawing.Point(0, 246)
        Me.Label1.Margin = New System.Windows.Forms.Padding(0)
        Me.Label1.Name = "Label1"
        Me.Label1.Padding = New System.Windows.Forms.Padding(3)
        Me.Label1.Size = New System.Drawing.Size(644, 19)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Right-click on the error list to customize the list view."
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.SystemColors.ControlDark
        Me.TableLayoutPanel2.SetColumnSpan(Me.Panel2, 2)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(1, 244)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(1)
        Me.Panel2.MaximumSize = New System.Drawing.Size(0, 1)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(642, 1)
        Me.Panel2.TabIndex = 0
        '
        'Bar_Detail
        '
        Me.Bar_Detail.BackColor = System.Drawing.SystemColors.ControlDark
        Me.TableLayoutPanel2.SetColumnSpan(Me.Bar_Detail, 2)
        Me.Bar_Detail.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Bar_Detail.Location = New System.Drawing.Point(1, 187)
        Me.Bar_Detail.Margin = New System.Windows.Forms.Padding(1)
        Me.Bar_Detail.MaximumSize = New System.Drawing.Size(0, 1)
        Me.Bar_Detail.Name = "Bar_Detail"
        Me.Bar_Detail.Size = New System.Drawing.Size(642, 1)
        Me.Bar_Detail.TabIndex = 0
        Me.Bar_Detail.Visible = False
        '
        'Lbl_Name
        '
        Me.Lbl_Name.AutoSize = True
        Me.Lbl_Name.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Name.Location = New System.Drawing.Point(0, 189)
        Me.Lbl_Name.Margin = New System.Windows.Forms.Padding(0)
        Me.Lbl_Name.Name = "Lbl_Name"
        Me.Lbl_Name.Padding = New System.Windows.Forms.Padding(3)
        Me.Lbl_Name.Size = New System.Drawing.Size(69, 19)
        Me.Lbl_Name.TabIndex = 0
        Me.Lbl_Name.Text = "Name:"
        Me.Lbl_Name.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.Lbl_Name.Visible = False
        '
        'Box_Name
        '
        Me.Box_Name.AutoSize = True
        Me.Box_Name.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Box_Name.Location = New System.Drawing.Point(69, 189)
        Me.Box_Name.Margin = New System.Windows.Forms.Padding(0)
        Me.Box_Name.Name = "Box_Name"
        Me.Box_Name.Padding = New System.Windows.Forms.Padding(3)
        Me.Box_Name.Size = New System.Drawing.Size(575, 19)
        Me.Box_Name.TabIndex = 0
        Me.Box_Name.Visible = False
        '
        'Lbl_Description
        '
        Me.Lbl_Description.AutoSize = True
        Me.Lbl_Description.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Description.Location = New System.Drawing.Point(0, 208)
        Me.Lbl_Description.Margin = New System.Windows.Forms.Padding(0)
        Me.Lbl_Description.Name = "Lbl_Description"
        Me.Lbl_Description.Padding = New System.Windows.Forms.Padding(3, 0, 3, 3)
        Me.Lbl_Description.Size = New System.Drawing.Size(69, 16)
        Me.Lbl_Description.TabIndex = 0
        Me.Lbl_Description.Text = "Description:"
        Me.Lbl_Description.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.Lbl_Description.Visible = False
        '
        'Box_Description
        '
        Me.Box_Description.AutoSize = True
        Me.Box_Description.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Box_Description.Location = New System.Drawing.Point(69, 208)
        Me.Box_Description.Margin = New System.Windows.Forms.Padding(0)
        Me.Box_Description.Name = "Box_Description"
        Me.Box_Description.Padding = New System.Windows.Forms.Padding(3, 0, 3, 3)
        Me.Box_Description.Size = New System.Drawing.Size(575, 16)
        Me.Box_Description.TabIndex = 0
        Me.Box_Description.Visible = False
        '
        'Lbl_Units
        '
        Me.Lbl_Units.AutoSize = True
        Me.Lbl_Units.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Units.Location = New System.Drawing.Point(0, 224)
        Me.Lbl_Units.Margin = New System.Windows.Forms.Padding(0)
        Me.Lbl_Units.Name = "Lbl_Units"
        Me.Lbl_Units.Padding = New System.Windows.Forms.Padding(3)
        Me.Lbl_Units.Size = New System.Drawing.Size(69, 19)
        Me.Lbl_Units.TabIndex = 0
        Me.Lbl_Units.Text = "Units:"
        Me.Lbl_Units.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.Lbl_Units.Visible = False
        '
        'Box_Units
        '
        Me.Box_Units.AutoSize = True
        Me.Box_Units.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Box_Units.Location = New System.Drawing.Point(69, 224)
        Me.Box_Units.Margin = New System.Windows.Forms.Padding(0)
        Me.Box_Units.Name = "Box_Units"
        Me.Box_Units.Padding = New System.Windows.Forms.Padding(3)
        Me.Box_Units.Size = New System.Drawing.Size(575, 19)
        Me.Box_Units.TabIndex = 0
        Me.Box_Units.Visible = False
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 100.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 100.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Cmd_Continue, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Lbl_Continue, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Cmd_IgnoreAll, 1, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(5, 5)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(644, 30)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'Verify_Range
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(654, 324)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Name = "Verify_Range"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ParaMESH - Parameter Verification"
        CType(Me.Arr_CheckList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Ext_VerifyMenu.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Cmd_Continue As System.Windows.Forms.Button
    Friend WithEvents Lbl_Continue As System.Windows.Forms.Label
    Friend WithEvents Arr_CheckList As System.Windows.Forms.DataGridView
    Friend WithEvents Cmd_IgnoreAll As System.Windows.Forms.Button
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Box_Message As System.Windows.Forms.Label
    Friend WithEvents Ext_VerifyMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents Ext_Warnings As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Ext_Details As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Grd_Name As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Grd_Error As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Grd_Value As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Grd_NewValue As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Grd_Ignore As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Grd_FieldID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Bar_Detail As System.Windows.Forms.Panel
    Friend WithEvents Lbl_Name As System.Windows.Forms.Label
    Friend WithEvents Box_Name As System.Windows.Forms.Label
    Friend WithEvents Lbl_Description As System.Windows.Forms.Label
    Friend WithEvents Box_Description As System.Windows.Forms.Label
    Friend WithEvents Lbl_Units As System.Windows.Forms.Label
    Friend WithEvents Box_Units As System.Windows.Forms.Label
End Class
