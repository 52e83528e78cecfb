Partial Class ParaMESH_Classic
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Lbl_TITLE = New System.Windows.Forms.Label()
        Me.Box_TITLE = New System.Windows.Forms.TextBox()
        Me.Lbl_NAME = New System.Windows.Forms.Label()
        Me.Box_NAME = New System.Windows.Forms.TextBox()
        Me.Lbl_PLACE = New System.Windows.Forms.Label()
        Me.Box_PLACE = New System.Windows.Forms.TextBox()
        Me.Cmd_SaveFiles = New System.Windows.Forms.Button()
        Me.Cmd_Continue = New System.Windows.Forms.Button()
        Me.Cmd_Preference = New System.Windows.Forms.Button()
        Me.Cmd_LoadFiles = New System.Windows.Forms.Button()
        Me.Pnl_TITLE = New System.Windows.Forms.TableLayoutPanel()
        Me.Grd_GRUSummary = New System.Windows.Forms.DataGridView()
        Me.Grd_GRU = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Grd_GRUDescription = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Cmd_AddGRU = New System.Windows.Forms.Button()
        Me.Cmd_EditGRU = New System.Windows.Forms.Button()
        Me.Cmd_DeleteGRU = New System.Windows.Forms.Button()
        Me.Box_ILW = New System.Windows.Forms.TextBox()
        Me.Lbl_GC = New System.Windows.Forms.Label()
        Me.Box_GC = New System.Windows.Forms.TextBox()
        Me.Lbl_ILW = New System.Windows.Forms.Label()
        Me.Pnl_ZRFM = New System.Windows.Forms.TableLayoutPanel()
        Me.Box_ZRFM = New System.Windows.Forms.TextBox()
        Me.Box_ZRFH = New System.Windows.Forms.TextBox()
        Me.Box_ZBLD = New System.Windows.Forms.TextBox()
        Me.Lbl_ZRFM = New System.Windows.Forms.Label()
        Me.Lbl_ZRFH = New System.Windows.Forms.Label()
        Me.Lbl_ZBLD = New System.Windows.Forms.Label()
        Me.Pnl_DEGLAT = New System.Windows.Forms.TableLayoutPanel()
        Me.Box_DEGLAT = New System.Windows.Forms.TextBox()
        Me.Lbl_DEGLAT = New System.Windows.Forms.Label()
        Me.Lbl_DEGLON = New System.Windows.Forms.Label()
        Me.Box_DEGLON = New System.Windows.Forms.TextBox()
        Me.Pnl_MetStartTimes = New System.Windows.Forms.TableLayoutPanel()
        Me.Lbl_MetStart = New System.Windows.Forms.Label()
        Me.Box_MetStartDay = New System.Windows.Forms.TextBox()
        Me.Box_MetStartYear = New System.Windows.Forms.TextBox()
        Me.Box_MetStartMin = New System.Windows.Forms.TextBox()
        Me.Box_MetStartHour = New System.Windows.Forms.TextBox()
        Me.Lbl_SimStart = New System.Windows.Forms.Label()
        Me.Box_SIM_STARTMIN = New System.Windows.Forms.TextBox()
        Me.Box_SIM_STARTHOUR = New System.Windows.Forms.TextBox()
        Me.Box_SIM_STARTDAY = New System.Windows.Forms.TextBox()
        Me.Box_SIM_STARTYEAR = New System.Windows.Forms.TextBox()
        Me.Box_SIM_STOPYEAR = New System.Windows.Forms.TextBox()
        Me.Box_SIM_STOPHOUR = New System.Windows.Forms.TextBox()
        Me.Box_SIM_STOPMIN = New System.Windows.Forms.TextBox()
        Me.Box_SIM_STOPDAY = New System.Windows.Forms.TextBox()
        Me.Lbl_SimStop = New System.Windows.Forms.Label()
        Me.Box_GRID = New System.Windows.Forms.TextBox()
        Me.Lbl_GRID = New System.Windows.Forms.Label()
        Me.Cmd_Help = New System.Windows.Forms.Button()
        Me.Cmd_RunMESH = New System.Windows.Forms.Button()
        Me.Pnl_WF_R2 = New System.Windows.Forms.TableLayoutPanel()
        Me.Lbl_WF_R2 = New System.Windows.Forms.Label()
        Me.Box_WF_R21 = New System.Windows.Forms.TextBox()
        Me.Box_WF_R22 = New System.Windows.Forms.TextBox()
        Me.Box_WF_R23 = New System.Windows.Forms.TextBox()
        Me.Box_WF_R24 = New System.Windows.Forms.TextBox()
        Me.Box_WF_R25 = New System.Windows.Forms.TextBox()
        Me.Tab_MainControl = New System.Windows.Forms.TabControl()
        Me.Tab_Information = New System.Windows.Forms.TabPage()
        Me.Pnl_DIRECTORY = New System.Windows.Forms.TableLayoutPanel()
        Me.Lbl_DIRECTORY = New System.Windows.Forms.Label()
        Me.Box_DIRECTORY = New System.Windows.Forms.TextBox()
        Me.Brd_DIRECTORY = New System.Windows.Forms.GroupBox()
        Me.Gen_DIRECTORY = New System.Windows.Forms.Label()
        Me.Brd_MetStart = New System.Windows.Forms.GroupBox()
        Me.Gen_MetStart = New System.Windows.Forms.Label()
        Me.Brd_SiteInformation = New System.Windows.Forms.GroupBox()
        Me.Gen_SiteInformation = New System.Windows.Forms.Label()
        Me.Pnl_GRID = New System.Windows.Forms.TableLayoutPanel()
        Me.Tab_Parameters = New System.Windows.Forms.TabPage()
        Me.Pnl_SOIL_DEPTH = New System.Windows.Forms.TableLayoutPanel()
        Me.Lbl_SOIL_DEPTH3 = New System.Windows.Forms.Label()
        Me.Lbl_SOIL_DEPTH1 = New System.Windows.Forms.Label()
        Me.Box_SOIL_DEPTH1 = New System.Windows.Forms.TextBox()
        Me.Lbl_SOIL_DEPTH2 = New System.Windows.Forms.Label()
        Me.Box_SOIL_DEPTH2 = New System.Windows.Forms.TextBox()
        Me.Box_SOIL_DEPTH3 = New System.Windows.Forms.TextBox()
        Me.Lbl_SOIL_DEPTH4 = New System.Windows.Forms.Label()
        Me.Box_SOIL_DEPTH4 = New System.Windows.Forms.TextBox()
        Me.Lbl_SOIL_DEPTH5 = New System.Windows.Forms.Label()
        Me.Box_SOIL_DEPTH5 = New System.Windows.Forms.TextBox()
        Me.Lbl_SOIL_DEPTH6 = New System.Windows.Forms.Label()
        Me.Box_SOIL_DEPTH6 = New System.Windows.Forms.TextBox()
        Me.Brd_SOIL_DEPTH = New System.Windows.Forms.GroupBox()
        Me.Gen_SOIL_DEPTH = New System.Windows.Forms.Label()
        Me.Pnl_RunOptions = New System.Windows.Forms.TableLayoutPanel()
        Me.Cmd_CONTROL = New System.Windows.Forms.Button()
        Me.Cmd_GRID = New System.Windows.Forms.Button()
        Me.Pnl_HydroParameters = New System.Windows.Forms.TableLayoutPanel()
        Me.Cmd_OPTION = New System.Windows.Forms.Button()
        Me.Cmd_INDEP = New System.Windows.Forms.Button()
        Me.Cmd_DEPEN = New System.Windows.Forms.Button()
        Me.Brd_RunOptions = New System.Windows.Forms.GroupBox()
        Me.Brd_HydroParameters = New System.Windows.Forms.GroupBox()
        Me.Gen_RunOptions = New System.Windows.Forms.Label()
        Me.Gen_HydroParameters = New System.Windows.Forms.Label()
        Me.Pnl_GRU = New System.Windows.Forms.TableLayoutPanel()
        Me.Pnl_ShowMore = New System.Windows.Forms.TableLayoutPanel()
        Me.Cmd_Form = New System.Windows.Forms.Button()
        Me.Cmd_ShowMore = New System.Windows.Forms.Button()
        Me.Pnl_TITLE.SuspendLayout()
        CType(Me.Grd_GRUSummary, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Pnl_ZRFM.SuspendLayout()
        Me.Pnl_DEGLAT.SuspendLayout()
        Me.Pnl_MetStartTimes.SuspendLayout()
        Me.Pnl_WF_R2.SuspendLayout()
        Me.Tab_MainControl.SuspendLayout()
        Me.Tab_Information.SuspendLayout()
        Me.Pnl_DIRECTORY.SuspendLayout()
        Me.Pnl_GRID.SuspendLayout()
        Me.Tab_Parameters.SuspendLayout()
        Me.Pnl_SOIL_DEPTH.SuspendLayout()
        Me.Pnl_RunOptions.SuspendLayout()
        Me.Pnl_HydroParameters.SuspendLayout()
        Me.Pnl_GRU.SuspendLayout()
        Me.Pnl_ShowMore.SuspendLayout()
        Me.SuspendLayout()
        '
        'Lbl_TITLE
        '
        Me.Lbl_TITLE.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Lbl_TITLE.AutoSize = True
        Me.Lbl_TITLE.Enabled = False
        Me.Lbl_TITLE.Location = New System.Drawing.Point(72, 6)
        Me.Lbl_TITLE.Name = "Lbl_TITLE"
        Me.Lbl_TITLE.Size = New System.Drawing.Size(37, 13)
        Me.Lbl_TITLE.TabIndex = 0
        Me.Lbl_TITLE.Text = "TITLE"
        Me.Lbl_TITLE.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Box_TITLE
        '
        Me.Box_TITLE.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Box_TITLE.Enabled = False
        Me.Box_TITLE.Location = New System.Drawing.Point(115, 3)
        Me.Box_TITLE.MaxLength = 0
        Me.Box_TITLE.Name = "Box_TITLE"
        Me.Box_TITLE.Size = New System.Drawing.Size(237, 20)
        Me.Box_TITLE.TabIndex = 1
        Me.Box_TITLE.WordWrap = False
        '
        'Lbl_NAME
        '
        Me.Lbl_NAME.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Lbl_NAME.AutoSize = True
        Me.Lbl_NAME.Enabled = False
        Me.Lbl_NAME.Location = New System.Drawing.Point(71, 32)
        Me.Lbl_NAME.Name = "Lbl_NAME"
        Me.Lbl_NAME.Size = New System.Drawing.Size(38, 13)
        Me.Lbl_NAME.TabIndex = 0
        Me.Lbl_NAME.Text = "NAME"
        Me.Lbl_NAME.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Box_NAME
        '
        Me.Box_NAME.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Box_NAME.Enabled = False
        Me.Box_NAME.Location = New System.Drawing.Point(115, 29)
        Me.Box_NAME.MaxLength = 0
        Me.Box_NAME.Name = "Box_NAME"
        Me.Box_NAME.Size = New System.Drawing.Size(237, 20)
        Me.Box_NAME.TabIndex = 2
        Me.Box_NAME.WordWrap = False
        '
        'Lbl_PLACE
        '
        Me.Lbl_PLACE.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Lbl_PLACE.AutoSize = True
        Me.Lbl_PLACE.Enabled = False
        Me.Lbl_PLACE.Location = New System.Drawing.Point(68, 58)
        Me.Lbl_PLACE.Name = "Lbl_PLACE"
        Me.Lbl_PLACE.Size = New System.Drawing.Size(41, 13)
        Me.Lbl_PLACE.TabIndex = 0
        Me.Lbl_PLACE.Text = "PLACE"
        Me.Lbl_PLACE.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Box_PLACE
        '
        Me.Box_PLACE.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Box_PLACE.Enabled = False
        Me.Box_PLACE.Location = New System.Drawing.Point(115, 55)
        Me.Box_PLACE.MaxLength = 0
        Me.Box_PLACE.Name = "Box_PLACE"
        Me.Box_PLACE.Size = New System.Drawing.Size(237, 20)
        Me.Box_PLACE.TabIndex = 3
        Me.Box_PLACE.WordWrap = False
        '
        'Cmd_SaveFiles
        '
        Me.Cmd_SaveFiles.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Cmd_SaveFiles.Location = New System.Drawing.Point(412, 378)
        Me.Cmd_SaveFiles.Name = "Cmd_SaveFiles"
        Me.Cmd_SaveFiles.Size = New System.Drawing.Size(100, 23)
        Me.Cmd_SaveFiles.TabIndex = 45
        Me.Cmd_SaveFiles.Text = "Save Files"
        Me.Cmd_SaveFiles.UseVisualStyleBackColor = True
        '
        'Cmd_Continue
        '
        Me.Cmd_Continue.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Cmd_Continue.Location = New System.Drawing.Point(412, 422)
        Me.Cmd_Continue.Name = "Cmd_Continue"
        Me.Cmd_Continue.Size = New System.Drawing.Size(100, 23)
        Me.Cmd_Continue.TabIndex = 46
        Me.Cmd_Continue.Text = "Close"
        Me.Cmd_Continue.UseVisualStyleBackColor = True
        '
        'Cmd_Preference
        '
        Me.Cmd_Preference.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Cmd_Preference.Location = New System.Drawing.Point(3, 3)
        Me.Cmd_Preference.Name = "Cmd_Preference"
        Me.Cmd_Preference.Size = New System.Drawing.Size(94, 20)
        Me.Cmd_Preference.TabIndex = 42
        Me.Cmd_Preference.Text = "Preferences"
        Me.Cmd_Preference.UseVisualStyleBackColor = True
        '
        'Cmd_LoadFiles
        '
        Me.Cmd_LoadFiles.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Cmd_LoadFiles.Location = New System.Drawing.Point(412, 12)
        Me.Cmd_LoadFiles.Name = "Cmd_LoadFiles"
        Me.Cmd_LoadFiles.Size = New System.Drawing.Size(100, 23)
        Me.Cmd_LoadFiles.TabIndex = 39
        Me.Cmd_LoadFiles.Text = "Load Files"
        Me.Cmd_LoadFiles.UseVisualStyleBackColor = True
        '
        'Pnl_TITLE
        '
        Me.Pnl_TITLE.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Pnl_TITLE.ColumnCount = 3
        Me.Pnl_TITLE.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 30.0!))
        Me.Pnl_TITLE.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 65.0!))
        Me.Pnl_TITLE.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 5.0!))
        Me.Pnl_TITLE.Controls.Add(Me.Lbl_TITLE, 0, 0)
        Me.Pnl_TITLE.Controls.Add(Me.Lbl_NAME, 0, 1)
        Me.Pnl_TITLE.Controls.Add(Me.Box_TITLE, 1, 0)
        Me.Pnl_TITLE.Controls.Add(Me.Lbl_PLACE, 0, 2)
        Me.Pnl_TITLE.Controls.Add(Me.Box_NAME, 1, 1)
        Me.Pnl_TITLE.Controls.Add(Me.Box_PLACE, 1, 2)
        Me.Pnl_TITLE.Location = New System.Drawing.Point(6, 11)
        Me.Pnl_TITLE.Name = "Pnl_TITLE"
        Me.Pnl_TITLE.RowCount = 3
        Me.Pnl_TITLE.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.Pnl_TITLE.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.Pnl_TITLE.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.Pnl_TITLE.Size = New System.Drawing.Size(374, 78)
        Me.Pnl_TITLE.TabIndex = 1
        '
        'Grd_GRUSummary
        '
        Me.Grd_GRUSummary.AllowUserToAddRows = False
        Me.Grd_GRUSummary.AllowUserToDeleteRows = False
        Me.Grd_GRUSummary.AllowUserToResizeColumns = False
        Me.Grd_GRUSummary.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Grd_GRUSummary.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.Grd_GRUSummary.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Grd_GRUSummary.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.Grd_GRUSummary.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCellsExceptHeaders
        Me.Grd_GRUSummary.BackgroundColor = System.Drawing.SystemColors.Window
        Me.Grd_GRUSummary.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Grd_GRUSummary.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Grd_GRUSummary.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Grd_GRU, Me.Grd_GRUDescription})
        Me.Pnl_GRU.SetColumnSpan(Me.Grd_GRUSummary, 4)
        Me.Grd_GRUSummary.Location = New System.Drawing.Point(3, 3)
        Me.Grd_GRUSummary.MultiSelect = False
        Me.Grd_GRUSummary.Name = "Grd_GRUSummary"
        Me.Grd_GRUSummary.ReadOnly = True
        Me.Grd_GRUSummary.RowHeadersVisible = False
        Me.Grd_GRUSummary.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.Grd_GRUSummary.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Grd_GRUSummary.Size = New System.Drawing.Size(368, 88)
        Me.Grd_GRUSummary.TabIndex = 25
        '
        'Grd_GRU
        '
        Me.Grd_GRU.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Grd_GRU.DefaultCellStyle = DataGridViewCellStyle2
        Me.Grd_GRU.HeaderText = "GRU"
        Me.Grd_GRU.Name = "Grd_GRU"
        Me.Grd_GRU.ReadOnly = True
        Me.Grd_GRU.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Grd_GRU.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Grd_GRU.Width = 40
        '
        'Grd_GRUDescription
        '
        Me.Grd_GRUDescription.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        Me.Grd_GRUDescription.DefaultCellStyle = DataGridViewCellStyle3
        Me.Grd_GRUDescription.HeaderText = "Description"
        Me.Grd_GRUDescription.Name = "Grd_GRUDescription"
        Me.Grd_GRUDescription.ReadOnly = True
        Me.Grd_GRUDescription.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Grd_GRUDescription.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Cmd_AddGRU
        '
        Me.Cmd_AddGRU.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Cmd_AddGRU.Location = New System.Drawing.Point(3, 97)
        Me.Cmd_AddGRU.Name = "Cmd_AddGRU"
        Me.Cmd_AddGRU.Size = New System.Drawing.Size(87, 20)
        Me.Cmd_AddGRU.TabIndex = 26
        Me.Cmd_AddGRU.Text = "Add GRU"
        Me.Cmd_AddGRU.UseVisualStyleBackColor = True
        '
        'Cmd_EditGRU
        '
        Me.Cmd_EditGRU.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Cmd_EditGRU.Location = New System.Drawing.Point(96, 97)
        Me.Cmd_EditGRU.Name = "Cmd_EditGRU"
        Me.Cmd_EditGRU.Size = New System.Drawing.Size(87, 20)
        Me.Cmd_EditGRU.TabIndex = 27
        Me.Cmd_EditGRU.Text = "Edit GRU"
        Me.Cmd_EditGRU.UseVisualStyleBackColor = True
        '
        'Cmd_DeleteGRU
        '
        Me.Cmd_DeleteGRU.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Cmd_DeleteGRU.Location = New System.Drawing.Point(263, 97)
        Me.Cmd_DeleteGRU.Name = "Cmd_DeleteGRU"
        Me.Cmd_DeleteGRU.Size = New System.Drawing.Size(108, 20)
        Me.Cmd_DeleteGRU.TabIndex = 28
        Me.Cmd_DeleteGRU.Text = "Delete GRU..."
        Me.Cmd_DeleteGRU.UseVisualStyleBackColor = True
        '
        'Box_ILW
        '
        Me.Box_ILW.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Box_ILW.Enabled = False
        Me.Box_ILW.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Box_ILW.Location = New System.Drawing.Point(133, 107)
        Me.Box_ILW.MaxLength = 0
        Me.Box_ILW.Name = "Box_ILW"
        Me.Box_ILW.Size = New System.Drawing.Size(68, 20)
        Me.Box_ILW.TabIndex = 10
        Me.Box_ILW.WordWrap = False
        '
        'Lbl_GC
        '
        Me.Lbl_GC.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Lbl_GC.AutoSize = True
        Me.Lbl_GC.Enabled = False
        Me.Lbl_GC.Location = New System.Drawing.Point(105, 84)
        Me.Lbl_GC.Name = "Lbl_GC"
        Me.Lbl_GC.Size = New System.Drawing.Size(22, 13)
        Me.Lbl_GC.TabIndex = 0
        Me.Lbl_GC.Text = "GC"
        Me.Lbl_GC.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Box_GC
        '
        Me.Box_GC.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Box_GC.Enabled = False
        Me.Box_GC.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Box_GC.Location = New System.Drawing.Point(133, 81)
        Me.Box_GC.MaxLength = 0
        Me.Box_GC.Name = "Box_GC"
        Me.Box_GC.Size = New System.Drawing.Size(68, 20)
        Me.Box_GC.TabIndex = 9
        Me.Box_GC.WordWrap = False
        '
        'Lbl_ILW
        '
        Me.Lbl_ILW.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Lbl_ILW.AutoSize = True
        Me.Lbl_ILW.Enabled = False
        Me.Lbl_ILW.Location = New System.Drawing.Point(100, 110)
        Me.Lbl_ILW.Name = "Lbl_ILW"
        Me.Lbl_ILW.Size = New System.Drawing.Size(27, 13)
        Me.Lbl_ILW.TabIndex = 0
        Me.Lbl_ILW.Text = "ILW"
        Me.Lbl_ILW.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Pnl_ZRFM
        '
        Me.Pnl_ZRFM.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Pnl_ZRFM.ColumnCount = 3
        Me.Pnl_ZRFM.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 35.0!))
        Me.Pnl_ZRFM.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.Pnl_ZRFM.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 45.0!))
        Me.Pnl_ZRFM.Controls.Add(Me.Box_ZRFM, 1, 0)
        Me.Pnl_ZRFM.Controls.Add(Me.Box_ZRFH, 1, 1)
        Me.Pnl_ZRFM.Controls.Add(Me.Box_ZBLD, 1, 2)
        Me.Pnl_ZRFM.Controls.Add(Me.Lbl_ZRFM, 0, 0)
        Me.Pnl_ZRFM.Controls.Add(Me.Lbl_ZRFH, 0, 1)
        Me.Pnl_ZRFM.Controls.Add(Me.Lbl_ZBLD, 0, 2)
        Me.Pnl_ZRFM.Controls.Add(Me.Box_GC, 1, 3)
        Me.Pnl_ZRFM.Controls.Add(Me.Box_ILW, 1, 4)
        Me.Pnl_ZRFM.Controls.Add(Me.Lbl_GC, 0, 3)
        Me.Pnl_ZRFM.Controls.Add(Me.Lbl_ILW, 0, 4)
        Me.Pnl_ZRFM.Location = New System.Drawing.Point(6, 156)
        Me.Pnl_ZRFM.Name = "Pnl_ZRFM"
        Me.Pnl_ZRFM.RowCount = 5
        Me.Pnl_ZRFM.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.Pnl_ZRFM.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.Pnl_ZRFM.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.Pnl_ZRFM.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.Pnl_ZRFM.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.Pnl_ZRFM.Size = New System.Drawing.Size(374, 130)
        Me.Pnl_ZRFM.TabIndex = 3
        '
        'Box_ZRFM
        '
        Me.Box_ZRFM.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Box_ZRFM.Enabled = False
        Me.Box_ZRFM.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Box_ZRFM.Location = New System.Drawing.Point(133, 3)
        Me.Box_ZRFM.MaxLength = 0
        Me.Box_ZRFM.Name = "Box_ZRFM"
        Me.Box_ZRFM.Size = New System.Drawing.Size(68, 20)
        Me.Box_ZRFM.TabIndex = 6
        Me.Box_ZRFM.WordWrap = False
        '
        'Box_ZRFH
        '
        Me.Box_ZRFH.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Box_ZRFH.Enabled = False
        Me.Box_ZRFH.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Box_ZRFH.Location = New System.Drawing.Point(133, 29)
        Me.Box_ZRFH.MaxLength = 0
        Me.Box_ZRFH.Name = "Box_ZRFH"
        Me.Box_ZRFH.Size = New System.Drawing.Size(68, 20)
        Me.Box_ZRFH.TabIndex = 7
        Me.Box_ZRFH.WordWrap = False
        '
        'Box_ZBLD
        '
        Me.Box_ZBLD.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Box_ZBLD.Enabled = False
        Me.Box_ZBLD.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Box_ZBLD.Location = New System.Drawing.Point(133, 55)
        Me.Box_ZBLD.MaxLength = 0
        Me.Box_ZBLD.Name = "Box_ZBLD"
        Me.Box_ZBLD.Size = New System.Drawing.Size(68, 20)
        Me.Box_ZBLD.TabIndex = 8
        Me.Box_ZBLD.WordWrap = False
        '
        'Lbl_ZRFM
        '
        Me.Lbl_ZRFM.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Lbl_ZRFM.AutoSize = True
        Me.Lbl_ZRFM.Enabled = False
        Me.Lbl_ZRFM.Location = New System.Drawing.Point(90, 6)
        Me.Lbl_ZRFM.Name = "Lbl_ZRFM"
        Me.Lbl_ZRFM.Size = New System.Drawing.Size(37, 13)
        Me.Lbl_ZRFM.TabIndex = 0
        Me.Lbl_ZRFM.Text = "ZRFM"
        Me.Lbl_ZRFM.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Lbl_ZRFH
        '
        Me.Lbl_ZRFH.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Lbl_ZRFH.AutoSize = True
        Me.Lbl_ZRFH.Enabled = False
        Me.Lbl_ZRFH.Location = New System.Drawing.Point(91, 32)
        Me.Lbl_ZRFH.Name = "Lbl_ZRFH"
        Me.Lbl_ZRFH.Size = New System.Drawing.Size(36, 13)
        Me.Lbl_ZRFH.TabIndex = 0
        Me.Lbl_ZRFH.Text = "ZRFH"
        Me.Lbl_ZRFH.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Lbl_ZBLD
        '
        Me.Lbl_ZBLD.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Lbl_ZBLD.AutoSize = True
        Me.Lbl_ZBLD.Enabled = False
        Me.Lbl_ZBLD.Location = New System.Drawing.Point(92, 58)
        Me.Lbl_ZBLD.Name = "Lbl_ZBLD"
        Me.Lbl_ZBLD.Size = New System.Drawing.Size(35, 13)
        Me.Lbl_ZBLD.TabIndex = 0
        Me.Lbl_ZBLD.Text = "ZBLD"
        Me.Lbl_ZBLD.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Pnl_DEGLAT
        '
        Me.Pnl_DEGLAT.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Pnl_DEGLAT.ColumnCount = 5
        Me.Pnl_DEGLAT.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 30.0!))
        Me.Pnl_DEGLAT.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.Pnl_DEGLAT.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.Pnl_DEGLAT.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.Pnl_DEGLAT.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 5.0!))
        Me.Pnl_DEGLAT.Controls.Add(Me.Box_DEGLAT, 1, 0)
        Me.Pnl_DEGLAT.Controls.Add(Me.Lbl_DEGLAT, 0, 0)
        Me.Pnl_DEGLAT.Controls.Add(Me.Lbl_DEGLON, 2, 0)
        Me.Pnl_DEGLAT.Controls.Add(Me.Box_DEGLON, 3, 0)
        Me.Pnl_DEGLAT.Location = New System.Drawing.Point(6, 119)
        Me.Pnl_DEGLAT.Name = "Pnl_DEGLAT"
        Me.Pnl_DEGLAT.RowCount = 1
        Me.Pnl_DEGLAT.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.Pnl_DEGLAT.Size = New System.Drawing.Size(374, 26)
        Me.Pnl_DEGLAT.TabIndex = 2
        '
        'Box_DEGLAT
        '
        Me.Box_DEGLAT.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Box_DEGLAT.Enabled = False
        Me.Box_DEGLAT.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Box_DEGLAT.Location = New System.Drawing.Point(115, 3)
        Me.Box_DEGLAT.MaxLength = 0
        Me.Box_DEGLAT.Name = "Box_DEGLAT"
        Me.Box_DEGLAT.Size = New System.Drawing.Size(68, 20)
        Me.Box_DEGLAT.TabIndex = 4
        Me.Box_DEGLAT.WordWrap = False
        '
        'Lbl_DEGLAT
        '
        Me.Lbl_DEGLAT.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Lbl_DEGLAT.AutoSize = True
        Me.Lbl_DEGLAT.Enabled = False
        Me.Lbl_DEGLAT.Location = New System.Drawing.Point(59, 6)
        Me.Lbl_DEGLAT.Name = "Lbl_DEGLAT"
        Me.Lbl_DEGLAT.Size = New System.Drawing.Size(50, 13)
        Me.Lbl_DEGLAT.TabIndex = 0
        Me.Lbl_DEGLAT.Text = "DEGLAT"
        Me.Lbl_DEGLAT.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Lbl_DEGLON
        '
        Me.Lbl_DEGLON.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Lbl_DEGLON.AutoSize = True
        Me.Lbl_DEGLON.Enabled = False
        Me.Lbl_DEGLON.Location = New System.Drawing.Point(224, 6)
        Me.Lbl_DEGLON.Name = "Lbl_DEGLON"
        Me.Lbl_DEGLON.Size = New System.Drawing.Size(52, 13)
        Me.Lbl_DEGLON.TabIndex = 0
        Me.Lbl_DEGLON.Text = "DEGLON"
        Me.Lbl_DEGLON.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Box_DEGLON
        '
        Me.Box_DEGLON.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Box_DEGLON.Enabled = False
        Me.Box_DEGLON.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Box_DEGLON.Location = New System.Drawing.Point(282, 3)
        Me.Box_DEGLON.MaxLength = 0
        Me.Box_DEGLON.Name = "Box_DEGLON"
        Me.Box_DEGLON.Size = New System.Drawing.Size(68, 20)
        Me.Box_DEGLON.TabIndex = 5
        Me.Box_DEGLON.WordWrap = False
        '
        'Pnl_MetStartTimes
        '
        Me.Pnl_MetStartTimes.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Pnl_MetStartTimes.ColumnCount = 6
        Me.Pnl_MetStartTimes.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 30.0!))
        Me.Pnl_MetStartTimes.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.Pnl_MetStartTimes.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.Pnl_MetStartTimes.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.Pnl_MetStartTimes.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 15.0!))
        Me.Pnl_MetStartTimes.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.Pnl_MetStartTimes.Controls.Add(Me.Lbl_MetStart, 0, 0)
        Me.Pnl_MetStartTimes.Controls.Add(Me.Box_MetStartDay, 3, 0)
        Me.Pnl_MetStartTimes.Controls.Add(Me.Box_MetStartYear, 4, 0)
        Me.Pnl_MetStartTimes.Controls.Add(Me.Box_MetStartMin, 2, 0)
        Me.Pnl_MetStartTimes.Controls.Add(Me.Box_MetStartHour, 1, 0)
        Me.Pnl_MetStartTimes.Controls.Add(Me.Lbl_SimStart, 0, 1)
        Me.Pnl_MetStartTimes.Controls.Add(Me.Box_SIM_STARTMIN, 2, 1)
        Me.Pnl_MetStartTimes.Controls.Add(Me.Box_SIM_STARTHOUR, 1, 1)
        Me.Pnl_MetStartTimes.Controls.Add(Me.Box_SIM_STARTDAY, 3, 1)
        Me.Pnl_MetStartTimes.Controls.Add(Me.Box_SIM_STARTYEAR, 4, 1)
        Me.Pnl_MetStartTimes.Controls.Add(Me.Box_SIM_STOPYEAR, 4, 2)
        Me.Pnl_MetStartTimes.Controls.Add(Me.Box_SIM_STOPHOUR, 1, 2)
        Me.Pnl_MetStartTimes.Controls.Add(Me.Box_SIM_STOPMIN, 2, 2)
        Me.Pnl_MetStartTimes.Controls.Add(Me.Box_SIM_STOPDAY, 3, 2)
        Me.Pnl_MetStartTimes.Controls.Add(Me.Lbl_SimStop, 0, 2)
        Me.Pnl_MetStartTimes.Location = New System.Drawing.Point(6, 353)
        Me.Pnl_MetStartTimes.Name = "Pnl_MetStartTimes"
        Me.Pnl_MetStartTimes.RowCount = 3
        Me.Pnl_MetStartTimes.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.Pnl_MetStartTimes.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.Pnl_MetStartTimes.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.Pnl_MetStartTimes.Size = New System.Drawing.Size(374, 78)
        Me.Pnl_MetStartTimes.TabIndex = 5
        '
        'Lbl_MetStart
        '
        Me.Lbl_MetStart.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Lbl_MetStart.AutoSize = True
        Me.Lbl_MetStart.Location = New System.Drawing.Point(30, 6)
        Me.Lbl_MetStart.Name = "Lbl_MetStart"
        Me.Lbl_MetStart.Size = New System.Drawing.Size(79, 13)
        Me.Lbl_MetStart.TabIndex = 0
        Me.Lbl_MetStart.Text = "Met. Start Time"
        Me.Lbl_MetStart.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Box_MetStartDay
        '
        Me.Box_MetStartDay.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Box_MetStartDay.Enabled = False
        Me.Box_MetStartDay.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Box_MetStartDay.Location = New System.Drawing.Point(189, 3)
        Me.Box_MetStartDay.MaxLength = 0
        Me.Box_MetStartDay.Name = "Box_MetStartDay"
        Me.Box_MetStartDay.Size = New System.Drawing.Size(31, 20)
        Me.Box_MetStartDay.TabIndex = 14
        Me.Box_MetStartDay.WordWrap = False
        '
        'Box_MetStartYear
        '
        Me.Box_MetStartYear.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Box_MetStartYear.Enabled = False
        Me.Box_MetStartYear.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Box_MetStartYear.Location = New System.Drawing.Point(226, 3)
        Me.Box_MetStartYear.MaxLength = 0
        Me.Box_MetStartYear.Name = "Box_MetStartYear"
        Me.Box_MetStartYear.Size = New System.Drawing.Size(50, 20)
        Me.Box_MetStartYear.TabIndex = 15
        Me.Box_MetStartYear.WordWrap = False
        '
        'Box_MetStartMin
        '
        Me.Box_MetStartMin.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Box_MetStartMin.Enabled = False
        Me.Box_MetStartMin.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Box_MetStartMin.Location = New System.Drawing.Point(152, 3)
        Me.Box_MetStartMin.MaxLength = 0
        Me.Box_MetStartMin.Name = "Box_MetStartMin"
        Me.Box_MetStartMin.Size = New System.Drawing.Size(31, 20)
        Me.Box_MetStartMin.TabIndex = 13
        Me.Box_MetStartMin.WordWrap = False
        '
        'Box_MetStartHour
        '
        Me.Box_MetStartHour.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Box_MetStartHour.Enabled = False
        Me.Box_MetStartHour.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Box_MetStartHour.Location = New System.Drawing.Point(115, 3)
        Me.Box_MetStartHour.MaxLength = 0
        Me.Box_MetStartHour.Name = "Box_MetStartHour"
        Me.Box_MetStartHour.Size = New System.Drawing.Size(31, 20)
        Me.Box_MetStartHour.TabIndex = 12
        Me.Box_MetStartHour.WordWrap = False
        '
        'Lbl_SimStart
        '
        Me.Lbl_SimStart.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Lbl_SimStart.AutoSize = True
        Me.Lbl_SimStart.Location = New System.Drawing.Point(3, 32)
        Me.Lbl_SimStart.Name = "Lbl_SimStart"
        Me.Lbl_SimStart.Size = New System.Drawing.Size(106, 13)
        Me.Lbl_SimStart.TabIndex = 0
        Me.Lbl_SimStart.Text = "Simulation Start Time"
        Me.Lbl_SimStart.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Box_SIM_STARTMIN
        '
        Me.Box_SIM_STARTMIN.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Box_SIM_STARTMIN.Enabled = False
        Me.Box_SIM_STARTMIN.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Box_SIM_STARTMIN.Location = New System.Drawing.Point(152, 29)
        Me.Box_SIM_STARTMIN.MaxLength = 0
        Me.Box_SIM_STARTMIN.Name = "Box_SIM_STARTMIN"
        Me.Box_SIM_STARTMIN.Size = New System.Drawing.Size(31, 20)
        Me.Box_SIM_STARTMIN.TabIndex = 17
        Me.Box_SIM_STARTMIN.WordWrap = False
        '
        'Box_SIM_STARTHOUR
        '
        Me.Box_SIM_STARTHOUR.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Box_SIM_STARTHOUR.Enabled = False
        Me.Box_SIM_STARTHOUR.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Box_SIM_STARTHOUR.Location = New System.Drawing.Point(115, 29)
        Me.Box_SIM_STARTHOUR.MaxLength = 0
        Me.Box_SIM_STARTHOUR.Name = "Box_SIM_STARTHOUR"
        Me.Box_SIM_STARTHOUR.Size = New System.Drawing.Size(31, 20)
        Me.Box_SIM_STARTHOUR.TabIndex = 16
        Me.Box_SIM_STARTHOUR.WordWrap = False
        '
        'Box_SIM_STARTDAY
        '
        Me.Box_SIM_STARTDAY.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Box_SIM_STARTDAY.Enabled = False
        Me.Box_SIM_STARTDAY.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Box_SIM_STARTDAY.Location = New System.Drawing.Point(189, 29)
        Me.Box_SIM_STARTDAY.MaxLength = 0
        Me.Box_SIM_STARTDAY.Name = "Box_SIM_STARTDAY"
        Me.Box_SIM_STARTDAY.Size = New System.Drawing.Size(31, 20)
        Me.Box_SIM_STARTDAY.TabIndex = 18
        Me.Box_SIM_STARTDAY.WordWrap = False
        '
        'Box_SIM_STARTYEAR
        '
        Me.Box_SIM_STARTYEAR.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Box_SIM_STARTYEAR.Enabled = False
        Me.Box_SIM_STARTYEAR.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Box_SIM_STARTYEAR.Location = New System.Drawing.Point(226, 29)
        Me.Box_SIM_STARTYEAR.MaxLength = 0
        Me.Box_SIM_STARTYEAR.Name = "Box_SIM_STARTYEAR"
        Me.Box_SIM_STARTYEAR.Size = New System.Drawing.Size(50, 20)
        Me.Box_SIM_STARTYEAR.TabIndex = 19
        Me.Box_SIM_STARTYEAR.WordWrap = False
        '
        'Box_SIM_STOPYEAR
        '
        Me.Box_SIM_STOPYEAR.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Box_SIM_STOPYEAR.Enabled = False
        Me.Box_SIM_STOPYEAR.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Box_SIM_STOPYEAR.Location = New System.Drawing.Point(226, 55)
        Me.Box_SIM_STOPYEAR.MaxLength = 0
        Me.Box_SIM_STOPYEAR.Name = "Box_SIM_STOPYEAR"
        Me.Box_SIM_STOPYEAR.Size = New System.Drawing.Size(50, 20)
        Me.Box_SIM_STOPYEAR.TabIndex = 23
        Me.Box_SIM_STOPYEAR.WordWrap = False
        '
        'Box_SIM_STOPHOUR
        '
        Me.Box_SIM_STOPHOUR.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Box_SIM_STOPHOUR.Enabled = False
        Me.Box_SIM_STOPHOUR.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Box_SIM_STOPHOUR.Location = New System.Drawing.Point(115, 55)
        Me.Box_SIM_STOPHOUR.MaxLength = 0
        Me.Box_SIM_STOPHOUR.Name = "Box_SIM_STOPHOUR"
        Me.Box_SIM_STOPHOUR.Size = New System.Drawing.Size(31, 20)
        Me.Box_SIM_STOPHOUR.TabIndex = 20
        Me.Box_SIM_STOPHOUR.WordWrap = False
        '
        'Box_SIM_STOPMIN
        '
        Me.Box_SIM_STOPMIN.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Box_SIM_STOPMIN.Enabled = False
        Me.Box_SIM_STOPMIN.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Box_SIM_STOPMIN.Location = New System.Drawing.Point(152, 55)
        Me.Box_SIM_STOPMIN.MaxLength = 0
        Me.Box_SIM_STOPMIN.Name = "Box_SIM_STOPMIN"
        Me.Box_SIM_STOPMIN.Size = New System.Drawing.Size(31, 20)
        Me.Box_SIM_STOPMIN.TabIndex = 21
        Me.Box_SIM_STOPMIN.WordWrap = False
        '
        'Box_SIM_STOPDAY
        '
        Me.Box_SIM_STOPDAY.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Box_SIM_STOPDAY.Enabled = False
        Me.Box_SIM_STOPDAY.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Box_SIM_STOPDAY.Location = New System.Drawing.Point(189, 55)
        Me.Box_SIM_STOPDAY.MaxLength = 0
        Me.Box_SIM_STOPDAY.Name = "Box_SIM_STOPDAY"
        Me.Box_SIM_STOPDAY.Size = New System.Drawing.Size(31, 20)
        Me.Box_SIM_STOPDAY.TabIndex = 22
        Me.Box_SIM_STOPDAY.WordWrap = False
        '
        'Lbl_SimStop
        '
        Me.Lbl_SimStop.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Lbl_SimStop.AutoSize = True
        Me.Lbl_SimStop.Location = New System.Drawing.Point(3, 58)
        Me.Lbl_SimStop.Name = "Lbl_SimStop"
        Me.Lbl_SimStop.Size = New System.Drawing.Size(106, 13)
        Me.Lbl_SimStop.TabIndex = 0
        Me.Lbl_SimStop.Text = "Simulation Stop Time"
        Me.Lbl_SimStop.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Box_GRID
        '
        Me.Box_GRID.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Box_GRID.Enabled = False
        Me.Box_GRID.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Box_GRID.Location = New System.Drawing.Point(115, 3)
        Me.Box_GRID.MaxLength = 5
        Me.Box_GRID.Name = "Box_GRID"
        Me.Box_GRID.Size = New System.Drawing.Size(68, 20)
        Me.Box_GRID.TabIndex = 11
        Me.Box_GRID.WordWrap = False
        '
        'Lbl_GRID
        '
        Me.Lbl_GRID.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Lbl_GRID.AutoSize = True
        Me.Lbl_GRID.Enabled = False
        Me.Lbl_GRID.Location = New System.Drawing.Point(75, 6)
        Me.Lbl_GRID.Name = "Lbl_GRID"
        Me.Lbl_GRID.Size = New System.Drawing.Size(34, 13)
        Me.Lbl_GRID.TabIndex = 0
        Me.Lbl_GRID.Text = "GRID"
        Me.Lbl_GRID.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Cmd_Help
        '
        Me.Cmd_Help.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Cmd_Help.Location = New System.Drawing.Point(412, 139)
        Me.Cmd_Help.Name = "Cmd_Help"
        Me.Cmd_Help.Size = New System.Drawing.Size(100, 23)
        Me.Cmd_Help.TabIndex = 40
        Me.Cmd_Help.Text = "Help File"
        Me.Cmd_Help.UseVisualStyleBackColor = True
        '
        'Cmd_RunMESH
        '
        Me.Cmd_RunMESH.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Cmd_RunMESH.Location = New System.Drawing.Point(3, 29)
        Me.Cmd_RunMESH.Name = "Cmd_RunMESH"
        Me.Cmd_RunMESH.Size = New System.Drawing.Size(94, 20)
        Me.Cmd_RunMESH.TabIndex = 43
        Me.Cmd_RunMESH.Text = "Run MESH"
        Me.Cmd_RunMESH.UseVisualStyleBackColor = True
        '
        'Pnl_WF_R2
        '
        Me.Pnl_WF_R2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Pnl_WF_R2.ColumnCount = 6
        Me.Pnl_WF_R2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.Pnl_WF_R2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 15.0!))
        Me.Pnl_WF_R2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 15.0!))
        Me.Pnl_WF_R2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 15.0!))
        Me.Pnl_WF_R2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 15.0!))
        Me.Pnl_WF_R2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 15.0!))
        Me.Pnl_WF_R2.Controls.Add(Me.Lbl_WF_R2, 0, 0)
        Me.Pnl_WF_R2.Controls.Add(Me.Box_WF_R21, 1, 0)
        Me.Pnl_WF_R2.Controls.Add(Me.Box_WF_R22, 2, 0)
        Me.Pnl_WF_R2.Controls.Add(Me.Box_WF_R23, 3, 0)
        Me.Pnl_WF_R2.Controls.Add(Me.Box_WF_R24, 4, 0)
        Me.Pnl_WF_R2.Controls.Add(Me.Box_WF_R25, 5, 0)
        Me.Pnl_WF_R2.Location = New System.Drawing.Point(6, 161)
        Me.Pnl_WF_R2.Name = "Pnl_WF_R2"
        Me.Pnl_WF_R2.RowCount = 1
        Me.Pnl_WF_R2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.Pnl_WF_R2.Size = New System.Drawing.Size(374, 26)
        Me.Pnl_WF_R2.TabIndex = 26
        '
        'Lbl_WF_R2
        '
        Me.Lbl_WF_R2.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Lbl_WF_R2.AutoSize = True
        Me.Lbl_WF_R2.Enabled = False
        Me.Lbl_WF_R2.Location = New System.Drawing.Point(46, 6)
        Me.Lbl_WF_R2.Name = "Lbl_WF_R2"
        Me.Lbl_WF_R2.Size = New System.Drawing.Size(44, 13)
        Me.Lbl_WF_R2.TabIndex = 0
        Me.Lbl_WF_R2.Text = "WF_R2"
        Me.Lbl_WF_R2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Box_WF_R21
        '
        Me.Box_WF_R21.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Box_WF_R21.Enabled = False
        Me.Box_WF_R21.Location = New System.Drawing.Point(96, 3)
        Me.Box_WF_R21.Name = "Box_WF_R21"
        Me.Box_WF_R21.Size = New System.Drawing.Size(50, 20)
        Me.Box_WF_R21.TabIndex = 29
        Me.Box_WF_R21.WordWrap = False
        '
        'Box_WF_R22
        '
        Me.Box_WF_R22.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Box_WF_R22.Enabled = False
        Me.Box_WF_R22.Location = New System.Drawing.Point(152, 3)
        Me.Box_WF_R22.Name = "Box_WF_R22"
        Me.Box_WF_R22.Size = New System.Drawing.Size(50, 20)
        Me.Box_WF_R22.TabIndex = 30
        Me.Box_WF_R22.WordWrap = False
        '
        'Box_WF_R23
        '
        Me.Box_WF_R23.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Box_WF_R23.Enabled = False
        Me.Box_WF_R23.Location = New System.Drawing.Point(208, 3)
        Me.Box_WF_R23.Name = "Box_WF_R23"
        Me.Box_WF_R23.Size = New System.Drawing.Size(50, 20)
        Me.Box_WF_R23.TabIndex = 31
        Me.Box_WF_R23.WordWrap = False
        '
        'Box_WF_R24
        '
        Me.Box_WF_R24.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Box_WF_R24.Enabled = False
        Me.Box_WF_R24.Location = New System.Drawing.Point(264, 3)
        Me.Box_WF_R24.Name = "Box_WF_R24"
        Me.Box_WF_R24.Size = New System.Drawing.Size(50, 20)
        Me.Box_WF_R24.TabIndex = 32
        Me.Box_WF_R24.WordWrap = False
        '
        'Box_WF_R25
        '
        Me.Box_WF_R25.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Box_WF_R25.Enabled = False
        Me.Box_WF_R25.Location = New System.Drawing.Point(320, 3)
        Me.Box_WF_R25.Name = "Box_WF_R25"
        Me.Box_WF_R25.Size = New System.Drawing.Size(51, 20)
        Me.Box_WF_R25.TabIndex = 33
        Me.Box_WF_R25.WordWrap = False
        '
        'Tab_MainControl
        '
        Me.Tab_MainControl.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Tab_MainControl.Controls.Add(Me.Tab_Information)
        Me.Tab_MainControl.Controls.Add(Me.Tab_Parameters)
        Me.Tab_MainControl.Location = New System.Drawing.Point(12, 12)
        Me.Tab_MainControl.Name = "Tab_MainControl"
        Me.Tab_MainControl.SelectedIndex = 0
        Me.Tab_MainControl.Size = New System.Drawing.Size(394, 541)
        Me.Tab_MainControl.TabIndex = 0
        '
        'Tab_Information
        '
        Me.Tab_Information.Controls.Add(Me.Pnl_DIRECTORY)
        Me.Tab_Information.Controls.Add(Me.Brd_DIRECTORY)
        Me.Tab_Information.Controls.Add(Me.Gen_DIRECTORY)
        Me.Tab_Information.Controls.Add(Me.Brd_MetStart)
        Me.Tab_Information.Controls.Add(Me.Gen_MetStart)
        Me.Tab_Information.Controls.Add(Me.Brd_SiteInformation)
        Me.Tab_Information.Controls.Add(Me.Gen_SiteInformation)
        Me.Tab_Information.Controls.Add(Me.Pnl_GRID)
        Me.Tab_Information.Controls.Add(Me.Pnl_TITLE)
        Me.Tab_Information.Controls.Add(Me.Pnl_DEGLAT)
        Me.Tab_Information.Controls.Add(Me.Pnl_ZRFM)
        Me.Tab_Information.Controls.Add(Me.Pnl_MetStartTimes)
        Me.Tab_Information.Location = New System.Drawing.Point(4, 22)
        Me.Tab_Information.Name = "Tab_Information"
        Me.Tab_Information.Padding = New System.Windows.Forms.Padding(3)
        Me.Tab_Information.Size = New System.Drawing.Size(386, 515)
        Me.Tab_Information.TabIndex = 0
        Me.Tab_Information.Text = "Project Information"
        Me.Tab_Information.UseVisualStyleBackColor = True
        '
        'Pnl_DIRECTORY
        '
        Me.Pnl_DIRECTORY.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Pnl_DIRECTORY.ColumnCount = 3
        Me.Pnl_DIRECTORY.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 30.0!))
        Me.Pnl_DIRECTORY.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 45.0!))
        Me.Pnl_DIRECTORY.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.Pnl_DIRECTORY.Controls.Add(Me.Lbl_DIRECTORY, 0, 0)
        Me.Pnl_DIRECTORY.Controls.Add(Me.Box_DIRECTORY, 1, 0)
        Me.Pnl_DIRECTORY.Location = New System.Drawing.Point(6, 461)
        Me.Pnl_DIRECTORY.Name = "Pnl_DIRECTORY"
        Me.Pnl_DIRECTORY.RowCount = 1
        Me.Pnl_DIRECTORY.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.Pnl_DIRECTORY.Size = New System.Drawing.Size(374, 26)
        Me.Pnl_DIRECTORY.TabIndex = 6
        '
        'Lbl_DIRECTORY
        '
        Me.Lbl_DIRECTORY.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Lbl_DIRECTORY.AutoSize = True
        Me.Lbl_DIRECTORY.Enabled = False
        Me.Lbl_DIRECTORY.Location = New System.Drawing.Point(39, 6)
        Me.Lbl_DIRECTORY.Name = "Lbl_DIRECTORY"
        Me.Lbl_DIRECTORY.Size = New System.Drawing.Size(70, 13)
        Me.Lbl_DIRECTORY.TabIndex = 0
        Me.Lbl_DIRECTORY.Text = "DIRECTORY"
        Me.Lbl_DIRECTORY.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Box_DIRECTORY
        '
        Me.Box_DIRECTORY.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Box_DIRECTORY.Enabled = False
        Me.Box_DIRECTORY.Location = New System.Drawing.Point(115, 3)
        Me.Box_DIRECTORY.Name = "Box_DIRECTORY"
        Me.Box_DIRECTORY.Size = New System.Drawing.Size(162, 20)
        Me.Box_DIRECTORY.TabIndex = 24
        Me.Box_DIRECTORY.WordWrap = False
        '
        'Brd_DIRECTORY
        '
        Me.Brd_DIRECTORY.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Brd_DIRECTORY.Location = New System.Drawing.Point(99, 442)
        Me.Brd_DIRECTORY.Name = "Brd_DIRECTORY"
        Me.Brd_DIRECTORY.Size = New System.Drawing.Size(281, 5)
        Me.Brd_DIRECTORY.TabIndex = 0
        Me.Brd_DIRECTORY.TabStop = False
        '
        'Gen_DIRECTORY
        '
        Me.Gen_DIRECTORY.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Gen_DIRECTORY.AutoSize = True
        Me.Gen_DIRECTORY.ForeColor = System.Drawing.SystemColors.InactiveCaption
        Me.Gen_DIRECTORY.Location = New System.Drawing.Point(3, 439)
        Me.Gen_DIRECTORY.Name = "Gen_DIRECTORY"
        Me.Gen_DIRECTORY.Size = New System.Drawing.Size(90, 13)
        Me.Gen_DIRECTORY.TabIndex = 0
        Me.Gen_DIRECTORY.Text = "Simulation Output"
        '
        'Brd_MetStart
        '
        Me.Brd_MetStart.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Brd_MetStart.Location = New System.Drawing.Point(285, 334)
        Me.Brd_MetStart.Name = "Brd_MetStart"
        Me.Brd_MetStart.Size = New System.Drawing.Size(95, 5)
        Me.Brd_MetStart.TabIndex = 0
        Me.Brd_MetStart.TabStop = False
        '
        'Gen_MetStart
        '
        Me.Gen_MetStart.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Gen_MetStart.AutoSize = True
        Me.Gen_MetStart.ForeColor = System.Drawing.SystemColors.InactiveCaption
        Me.Gen_MetStart.Location = New System.Drawing.Point(3, 331)
        Me.Gen_MetStart.Name = "Gen_MetStart"
        Me.Gen_MetStart.Size = New System.Drawing.Size(268, 13)
        Me.Gen_MetStart.TabIndex = 0
        Me.Gen_MetStart.Text = "Simulation Run Times ( Hour, Minute, Julian Day, Year )"
        '
        'Brd_SiteInformation
        '
        Me.Brd_SiteInformation.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Brd_SiteInformation.Location = New System.Drawing.Point(89, 100)
        Me.Brd_SiteInformation.Name = "Brd_SiteInformation"
        Me.Brd_SiteInformation.Size = New System.Drawing.Size(291, 5)
        Me.Brd_SiteInformation.TabIndex = 0
        Me.Brd_SiteInformation.TabStop = False
        '
        'Gen_SiteInformation
        '
        Me.Gen_SiteInformation.AutoSize = True
        Me.Gen_SiteInformation.ForeColor = System.Drawing.SystemColors.InactiveCaption
        Me.Gen_SiteInformation.Location = New System.Drawing.Point(3, 96)
        Me.Gen_SiteInformation.Name = "Gen_SiteInformation"
        Me.Gen_SiteInformation.Size = New System.Drawing.Size(80, 13)
        Me.Gen_SiteInformation.TabIndex = 0
        Me.Gen_SiteInformation.Text = "Site Information"
        '
        'Pnl_GRID
        '
        Me.Pnl_GRID.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Pnl_GRID.ColumnCount = 3
        Me.Pnl_GRID.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 30.0!))
        Me.Pnl_GRID.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.Pnl_GRID.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.Pnl_GRID.Controls.Add(Me.Lbl_GRID, 0, 0)
        Me.Pnl_GRID.Controls.Add(Me.Box_GRID, 1, 0)
        Me.Pnl_GRID.Location = New System.Drawing.Point(6, 297)
        Me.Pnl_GRID.Name = "Pnl_GRID"
        Me.Pnl_GRID.RowCount = 1
        Me.Pnl_GRID.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.Pnl_GRID.Size = New System.Drawing.Size(374, 26)
        Me.Pnl_GRID.TabIndex = 4
        '
        'Tab_Parameters
        '
        Me.Tab_Parameters.Controls.Add(Me.Pnl_SOIL_DEPTH)
        Me.Tab_Parameters.Controls.Add(Me.Brd_SOIL_DEPTH)
        Me.Tab_Parameters.Controls.Add(Me.Gen_SOIL_DEPTH)
        Me.Tab_Parameters.Controls.Add(Me.Pnl_RunOptions)
        Me.Tab_Parameters.Controls.Add(Me.Pnl_HydroParameters)
        Me.Tab_Parameters.Controls.Add(Me.Brd_RunOptions)
        Me.Tab_Parameters.Controls.Add(Me.Brd_HydroParameters)
        Me.Tab_Parameters.Controls.Add(Me.Gen_RunOptions)
        Me.Tab_Parameters.Controls.Add(Me.Gen_HydroParameters)
        Me.Tab_Parameters.Controls.Add(Me.Pnl_GRU)
        Me.Tab_Parameters.Controls.Add(Me.Pnl_WF_R2)
        Me.Tab_Parameters.Location = New System.Drawing.Point(4, 22)
        Me.Tab_Parameters.Name = "Tab_Parameters"
        Me.Tab_Parameters.Padding = New System.Windows.Forms.Padding(3)
        Me.Tab_Parameters.Size = New System.Drawing.Size(386, 515)
        Me.Tab_Parameters.TabIndex = 0
        Me.Tab_Parameters.Text = "Parameterization & Run Options"
        Me.Tab_Parameters.UseVisualStyleBackColor = True
        '
        'Pnl_SOIL_DEPTH
        '
        Me.Pnl_SOIL_DEPTH.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Pnl_SOIL_DEPTH.ColumnCount = 5
        Me.Pnl_SOIL_DEPTH.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.Pnl_SOIL_DEPTH.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.Pnl_SOIL_DEPTH.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 30.0!))
        Me.Pnl_SOIL_DEPTH.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.Pnl_SOIL_DEPTH.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 5.0!))
        Me.Pnl_SOIL_DEPTH.Controls.Add(Me.Lbl_SOIL_DEPTH3, 0, 2)
        Me.Pnl_SOIL_DEPTH.Controls.Add(Me.Lbl_SOIL_DEPTH1, 0, 0)
        Me.Pnl_SOIL_DEPTH.Controls.Add(Me.Box_SOIL_DEPTH1, 1, 0)
        Me.Pnl_SOIL_DEPTH.Controls.Add(Me.Lbl_SOIL_DEPTH2, 0, 1)
        Me.Pnl_SOIL_DEPTH.Controls.Add(Me.Box_SOIL_DEPTH2, 1, 1)
        Me.Pnl_SOIL_DEPTH.Controls.Add(Me.Box_SOIL_DEPTH3, 1, 2)
        Me.Pnl_SOIL_DEPTH.Controls.Add(Me.Lbl_SOIL_DEPTH4, 2, 0)
        Me.Pnl_SOIL_DEPTH.Controls.Add(Me.Box_SOIL_DEPTH4, 3, 0)
        Me.Pnl_SOIL_DEPTH.Controls.Add(Me.Lbl_SOIL_DEPTH5, 2, 1)
        Me.Pnl_SOIL_DEPTH.Controls.Add(Me.Box_SOIL_DEPTH5, 3, 1)
        Me.Pnl_SOIL_DEPTH.Controls.Add(Me.Lbl_SOIL_DEPTH6, 2, 2)
        Me.Pnl_SOIL_DEPTH.Controls.Add(Me.Box_SOIL_DEPTH6, 3, 2)
        Me.Pnl_SOIL_DEPTH.Location = New System.Drawing.Point(6, 318)
        Me.Pnl_SOIL_DEPTH.Name = "Pnl_SOIL_DEPTH"
        Me.Pnl_SOIL_DEPTH.RowCount = 3
        Me.Pnl_SOIL_DEPTH.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.Pnl_SOIL_DEPTH.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.Pnl_SOIL_DEPTH.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.Pnl_SOIL_DEPTH.Size = New System.Drawing.Size(374, 78)
        Me.Pnl_SOIL_DEPTH.TabIndex = 28
        '
        'Lbl_SOIL_DEPTH3
        '
        Me.Lbl_SOIL_DEPTH3.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Lbl_SOIL_DEPTH3.AutoSize = True
        Me.Lbl_SOIL_DEPTH3.Enabled = False
        Me.Lbl_SOIL_DEPTH3.Location = New System.Drawing.Point(10, 58)
        Me.Lbl_SOIL_DEPTH3.Name = "Lbl_SOIL_DEPTH3"
        Me.Lbl_SOIL_DEPTH3.Size = New System.Drawing.Size(80, 13)
        Me.Lbl_SOIL_DEPTH3.TabIndex = 0
        Me.Lbl_SOIL_DEPTH3.Text = "SOIL_DEPTH3"
        Me.Lbl_SOIL_DEPTH3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Lbl_SOIL_DEPTH1
        '
        Me.Lbl_SOIL_DEPTH1.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Lbl_SOIL_DEPTH1.AutoSize = True
        Me.Lbl_SOIL_DEPTH1.Enabled = False
        Me.Lbl_SOIL_DEPTH1.Location = New System.Drawing.Point(10, 6)
        Me.Lbl_SOIL_DEPTH1.Name = "Lbl_SOIL_DEPTH1"
        Me.Lbl_SOIL_DEPTH1.Size = New System.Drawing.Size(80, 13)
        Me.Lbl_SOIL_DEPTH1.TabIndex = 0
        Me.Lbl_SOIL_DEPTH1.Text = "SOIL_DEPTH1"
        Me.Lbl_SOIL_DEPTH1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Box_SOIL_DEPTH1
        '
        Me.Box_SOIL_DEPTH1.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Box_SOIL_DEPTH1.Enabled = False
        Me.Box_SOIL_DEPTH1.Location = New System.Drawing.Point(96, 3)
        Me.Box_SOIL_DEPTH1.Name = "Box_SOIL_DEPTH1"
        Me.Box_SOIL_DEPTH1.Size = New System.Drawing.Size(68, 20)
        Me.Box_SOIL_DEPTH1.TabIndex = 1
        Me.Box_SOIL_DEPTH1.WordWrap = False
        '
        'Lbl_SOIL_DEPTH2
        '
        Me.Lbl_SOIL_DEPTH2.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Lbl_SOIL_DEPTH2.AutoSize = True
        Me.Lbl_SOIL_DEPTH2.Enabled = False
        Me.Lbl_SOIL_DEPTH2.Location = New System.Drawing.Point(10, 32)
        Me.Lbl_SOIL_DEPTH2.Name = "Lbl_SOIL_DEPTH2"
        Me.Lbl_SOIL_DEPTH2.Size = New System.Drawing.Size(80, 13)
        Me.Lbl_SOIL_DEPTH2.TabIndex = 0
        Me.Lbl_SOIL_DEPTH2.Text = "SOIL_DEPTH2"
        Me.Lbl_SOIL_DEPTH2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Box_SOIL_DEPTH2
        '
        Me.Box_SOIL_DEPTH2.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Box_SOIL_DEPTH2.Enabled = False
        Me.Box_SOIL_DEPTH2.Location = New System.Drawing.Point(96, 29)
        Me.Box_SOIL_DEPTH2.Name = "Box_SOIL_DEPTH2"
        Me.Box_SOIL_DEPTH2.Size = New System.Drawing.Size(68, 20)
        Me.Box_SOIL_DEPTH2.TabIndex = 2
        Me.Box_SOIL_DEPTH2.WordWrap = False
        '
        'Box_SOIL_DEPTH3
        '
        Me.Box_SOIL_DEPTH3.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Box_SOIL_DEPTH3.Enabled = False
        Me.Box_SOIL_DEPTH3.Location = New System.Drawing.Point(96, 55)
        Me.Box_SOIL_DEPTH3.Name = "Box_SOIL_DEPTH3"
        Me.Box_SOIL_DEPTH3.Size = New System.Drawing.Size(68, 20)
        Me.Box_SOIL_DEPTH3.TabIndex = 3
        Me.Box_SOIL_DEPTH3.WordWrap = False
        '
        'Lbl_SOIL_DEPTH4
        '
        Me.Lbl_SOIL_DEPTH4.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Lbl_SOIL_DEPTH4.AutoSize = True
        Me.Lbl_SOIL_DEPTH4.Enabled = False
        Me.Lbl_SOIL_DEPTH4.Location = New System.Drawing.Point(196, 6)
        Me.Lbl_SOIL_DEPTH4.Name = "Lbl_SOIL_DEPTH4"
        Me.Lbl_SOIL_DEPTH4.Size = New System.Drawing.Size(80, 13)
        Me.Lbl_SOIL_DEPTH4.TabIndex = 4
        Me.Lbl_SOIL_DEPTH4.Text = "SOIL_DEPTH4"
        Me.Lbl_SOIL_DEPTH4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Box_SOIL_DEPTH4
        '
        Me.Box_SOIL_DEPTH4.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Box_SOIL_DEPTH4.Enabled = False
        Me.Box_SOIL_DEPTH4.Location = New System.Drawing.Point(282, 3)
        Me.Box_SOIL_DEPTH4.Name = "Box_SOIL_DEPTH4"
        Me.Box_SOIL_DEPTH4.Size = New System.Drawing.Size(68, 20)
        Me.Box_SOIL_DEPTH4.TabIndex = 5
        '
        'Lbl_SOIL_DEPTH5
        '
        Me.Lbl_SOIL_DEPTH5.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Lbl_SOIL_DEPTH5.AutoSize = True
        Me.Lbl_SOIL_DEPTH5.Enabled = False
        Me.Lbl_SOIL_DEPTH5.Location = New System.Drawing.Point(196, 32)
        Me.Lbl_SOIL_DEPTH5.Name = "Lbl_SOIL_DEPTH5"
        Me.Lbl_SOIL_DEPTH5.Size = New System.Drawing.Size(80, 13)
        Me.Lbl_SOIL_DEPTH5.TabIndex = 6
        Me.Lbl_SOIL_DEPTH5.Text = "SOIL_DEPTH5"
        Me.Lbl_SOIL_DEPTH5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Box_SOIL_DEPTH5
        '
        Me.Box_SOIL_DEPTH5.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Box_SOIL_DEPTH5.Enabled = False
        Me.Box_SOIL_DEPTH5.Location = New System.Drawing.Point(282, 29)
        Me.Box_SOIL_DEPTH5.Name = "Box_SOIL_DEPTH5"
        Me.Box_SOIL_DEPTH5.Size = New System.Drawing.Size(68, 20)
        Me.Box_SOIL_DEPTH5.TabIndex = 7
        '
        'Lbl_SOIL_DEPTH6
        '
        Me.Lbl_SOIL_DEPTH6.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Lbl_SOIL_DEPTH6.AutoSize = True
        Me.Lbl_SOIL_DEPTH6.Enabled = False
        Me.Lbl_SOIL_DEPTH6.Location = New System.Drawing.Point(196, 58)
        Me.Lbl_SOIL_DEPTH6.Name = "Lbl_SOIL_DEPTH6"
        Me.Lbl_SOIL_DEPTH6.Size = New System.Drawing.Size(80, 13)
        Me.Lbl_SOIL_DEPTH6.TabIndex = 8
        Me.Lbl_SOIL_DEPTH6.Text = "SOIL_DEPTH6"
        Me.Lbl_SOIL_DEPTH6.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Box_SOIL_DEPTH6
        '
        Me.Box_SOIL_DEPTH6.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Box_SOIL_DEPTH6.Enabled = False
        Me.Box_SOIL_DEPTH6.Location = New System.Drawing.Point(282, 55)
        Me.Box_SOIL_DEPTH6.Name = "Box_SOIL_DEPTH6"
        Me.Box_SOIL_DEPTH6.Size = New System.Drawing.Size(68, 20)
        Me.Box_SOIL_DEPTH6.TabIndex = 9
        '
        'Brd_SOIL_DEPTH
        '
        Me.Brd_SOIL_DEPTH.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Brd_SOIL_DEPTH.Location = New System.Drawing.Point(114, 299)
        Me.Brd_SOIL_DEPTH.Name = "Brd_SOIL_DEPTH"
        Me.Brd_SOIL_DEPTH.Size = New System.Drawing.Size(266, 5)
        Me.Brd_SOIL_DEPTH.TabIndex = 0
        Me.Brd_SOIL_DEPTH.TabStop = False
        '
        'Gen_SOIL_DEPTH
        '
        Me.Gen_SOIL_DEPTH.AutoSize = True
        Me.Gen_SOIL_DEPTH.ForeColor = System.Drawing.SystemColors.InactiveCaption
        Me.Gen_SOIL_DEPTH.Location = New System.Drawing.Point(3, 296)
        Me.Gen_SOIL_DEPTH.Name = "Gen_SOIL_DEPTH"
        Me.Gen_SOIL_DEPTH.Size = New System.Drawing.Size(105, 13)
        Me.Gen_SOIL_DEPTH.TabIndex = 0
        Me.Gen_SOIL_DEPTH.Text = "Soil Layer Thickness"
        '
        'Pnl_RunOptions
        '
        Me.Pnl_RunOptions.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Pnl_RunOptions.ColumnCount = 1
        Me.Pnl_RunOptions.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.Pnl_RunOptions.Controls.Add(Me.Cmd_CONTROL, 0, 0)
        Me.Pnl_RunOptions.Controls.Add(Me.Cmd_GRID, 0, 1)
        Me.Pnl_RunOptions.Location = New System.Drawing.Point(6, 425)
        Me.Pnl_RunOptions.Name = "Pnl_RunOptions"
        Me.Pnl_RunOptions.RowCount = 2
        Me.Pnl_RunOptions.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.Pnl_RunOptions.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.Pnl_RunOptions.Size = New System.Drawing.Size(374, 60)
        Me.Pnl_RunOptions.TabIndex = 29
        '
        'Cmd_CONTROL
        '
        Me.Cmd_CONTROL.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Cmd_CONTROL.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Cmd_CONTROL.Location = New System.Drawing.Point(3, 3)
        Me.Cmd_CONTROL.Name = "Cmd_CONTROL"
        Me.Cmd_CONTROL.Size = New System.Drawing.Size(368, 23)
        Me.Cmd_CONTROL.TabIndex = 37
        Me.Cmd_CONTROL.Text = "Control Flags"
        Me.Cmd_CONTROL.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Cmd_CONTROL.UseVisualStyleBackColor = True
        '
        'Cmd_GRID
        '
        Me.Cmd_GRID.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Cmd_GRID.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Cmd_GRID.Location = New System.Drawing.Point(3, 33)
        Me.Cmd_GRID.Name = "Cmd_GRID"
        Me.Cmd_GRID.Size = New System.Drawing.Size(368, 23)
        Me.Cmd_GRID.TabIndex = 38
        Me.Cmd_GRID.Text = "Output Grid Points"
        Me.Cmd_GRID.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Cmd_GRID.UseVisualStyleBackColor = True
        '
        'Pnl_HydroParameters
        '
        Me.Pnl_HydroParameters.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Pnl_HydroParameters.ColumnCount = 1
        Me.Pnl_HydroParameters.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.Pnl_HydroParameters.Controls.Add(Me.Cmd_OPTION, 0, 0)
        Me.Pnl_HydroParameters.Controls.Add(Me.Cmd_INDEP, 0, 1)
        Me.Pnl_HydroParameters.Controls.Add(Me.Cmd_DEPEN, 0, 2)
        Me.Pnl_HydroParameters.Location = New System.Drawing.Point(6, 198)
        Me.Pnl_HydroParameters.Name = "Pnl_HydroParameters"
        Me.Pnl_HydroParameters.RowCount = 4
        Me.Pnl_HydroParameters.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.Pnl_HydroParameters.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.Pnl_HydroParameters.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.Pnl_HydroParameters.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.Pnl_HydroParameters.Size = New System.Drawing.Size(374, 90)
        Me.Pnl_HydroParameters.TabIndex = 27
        '
        'Cmd_OPTION
        '
        Me.Cmd_OPTION.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Cmd_OPTION.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Cmd_OPTION.Location = New System.Drawing.Point(3, 3)
        Me.Cmd_OPTION.Name = "Cmd_OPTION"
        Me.Cmd_OPTION.Size = New System.Drawing.Size(368, 23)
        Me.Cmd_OPTION.TabIndex = 34
        Me.Cmd_OPTION.Text = "Option Flags"
        Me.Cmd_OPTION.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Cmd_OPTION.UseVisualStyleBackColor = True
        '
        'Cmd_INDEP
        '
        Me.Cmd_INDEP.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Cmd_INDEP.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Cmd_INDEP.Location = New System.Drawing.Point(3, 33)
        Me.Cmd_INDEP.Name = "Cmd_INDEP"
        Me.Cmd_INDEP.Size = New System.Drawing.Size(368, 23)
        Me.Cmd_INDEP.TabIndex = 35
        Me.Cmd_INDEP.Text = "GRU-Independent Hydrologic Parameters"
        Me.Cmd_INDEP.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Cmd_INDEP.UseVisualStyleBackColor = True
        '
        'Cmd_DEPEN
        '
        Me.Cmd_DEPEN.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Cmd_DEPEN.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Cmd_DEPEN.Location = New System.Drawing.Point(3, 63)
        Me.Cmd_DEPEN.Name = "Cmd_DEPEN"
        Me.Cmd_DEPEN.Size = New System.Drawing.Size(368, 23)
        Me.Cmd_DEPEN.TabIndex = 36
        Me.Cmd_DEPEN.Text = "GRU-Dependent Hydrologic Parameters"
        Me.Cmd_DEPEN.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Cmd_DEPEN.UseVisualStyleBackColor = True
        '
        'Brd_RunOptions
        '
        Me.Brd_RunOptions.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Brd_RunOptions.Location = New System.Drawing.Point(75, 406)
        Me.Brd_RunOptions.Name = "Brd_RunOptions"
        Me.Brd_RunOptions.Size = New System.Drawing.Size(305, 5)
        Me.Brd_RunOptions.TabIndex = 0
        Me.Brd_RunOptions.TabStop = False
        '
        'Brd_HydroParameters
        '
        Me.Brd_HydroParameters.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Brd_HydroParameters.Location = New System.Drawing.Point(122, 142)
        Me.Brd_HydroParameters.Name = "Brd_HydroParameters"
        Me.Brd_HydroParameters.Size = New System.Drawing.Size(258, 5)
        Me.Brd_HydroParameters.TabIndex = 0
        Me.Brd_HydroParameters.TabStop = False
        '
        'Gen_RunOptions
        '
        Me.Gen_RunOptions.AutoSize = True
        Me.Gen_RunOptions.ForeColor = System.Drawing.SystemColors.InactiveCaption
        Me.Gen_RunOptions.Location = New System.Drawing.Point(3, 403)
        Me.Gen_RunOptions.Name = "Gen_RunOptions"
        Me.Gen_RunOptions.Size = New System.Drawing.Size(66, 13)
        Me.Gen_RunOptions.TabIndex = 0
        Me.Gen_RunOptions.Text = "Run Options"
        '
        'Gen_HydroParameters
        '
        Me.Gen_HydroParameters.AutoSize = True
        Me.Gen_HydroParameters.ForeColor = System.Drawing.SystemColors.InactiveCaption
        Me.Gen_HydroParameters.Location = New System.Drawing.Point(3, 139)
        Me.Gen_HydroParameters.Name = "Gen_HydroParameters"
        Me.Gen_HydroParameters.Size = New System.Drawing.Size(113, 13)
        Me.Gen_HydroParameters.TabIndex = 0
        Me.Gen_HydroParameters.Text = "Hydrologic Parameters"
        '
        'Pnl_GRU
        '
        Me.Pnl_GRU.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Pnl_GRU.ColumnCount = 4
        Me.Pnl_GRU.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.Pnl_GRU.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.Pnl_GRU.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.Pnl_GRU.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 30.0!))
        Me.Pnl_GRU.Controls.Add(Me.Grd_GRUSummary, 0, 0)
        Me.Pnl_GRU.Controls.Add(Me.Cmd_AddGRU, 0, 1)
        Me.Pnl_GRU.Controls.Add(Me.Cmd_EditGRU, 1, 1)
        Me.Pnl_GRU.Controls.Add(Me.Cmd_DeleteGRU, 3, 1)
        Me.Pnl_GRU.Location = New System.Drawing.Point(6, 6)
        Me.Pnl_GRU.Name = "Pnl_GRU"
        Me.Pnl_GRU.RowCount = 2
        Me.Pnl_GRU.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.Pnl_GRU.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.Pnl_GRU.Size = New System.Drawing.Size(374, 120)
        Me.Pnl_GRU.TabIndex = 0
        '
        'Pnl_ShowMore
        '
        Me.Pnl_ShowMore.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Pnl_ShowMore.ColumnCount = 1
        Me.Pnl_ShowMore.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.Pnl_ShowMore.Controls.Add(Me.Cmd_Preference, 0, 0)
        Me.Pnl_ShowMore.Controls.Add(Me.Cmd_RunMESH, 0, 1)
        Me.Pnl_ShowMore.Controls.Add(Me.Cmd_Form, 0, 2)
        Me.Pnl_ShowMore.Location = New System.Drawing.Point(412, 212)
        Me.Pnl_ShowMore.Name = "Pnl_ShowMore"
        Me.Pnl_ShowMore.RowCount = 5
        Me.Pnl_ShowMore.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.Pnl_ShowMore.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.Pnl_ShowMore.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.Pnl_ShowMore.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.Pnl_ShowMore.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.Pnl_ShowMore.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.Pnl_ShowMore.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.Pnl_ShowMore.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.Pnl_ShowMore.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.Pnl_ShowMore.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.Pnl_ShowMore.Size = New System.Drawing.Size(100, 130)
        Me.Pnl_ShowMore.TabIndex = 0
        Me.Pnl_ShowMore.Visible = False
        '
        'Cmd_Form
        '
        Me.Cmd_Form.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Cmd_Form.Location = New System.Drawing.Point(3, 55)
        Me.Cmd_Form.Name = "Cmd_Form"
        Me.Cmd_Form.Size = New System.Drawing.Size(94, 20)
        Me.Cmd_Form.TabIndex = 44
        Me.Cmd_Form.Text = "Switch View"
        Me.Cmd_Form.UseVisualStyleBackColor = True
        '
        'Cmd_ShowMore
        '
        Me.Cmd_ShowMore.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Cmd_ShowMore.Location = New System.Drawing.Point(412, 183)
        Me.Cmd_ShowMore.Name = "Cmd_ShowMore"
        Me.Cmd_ShowMore.Size = New System.Drawing.Size(100, 23)
        Me.Cmd_ShowMore.TabIndex = 41
        Me.Cmd_ShowMore.Text = "» More Options"
        Me.Cmd_ShowMore.UseVisualStyleBackColor = True
        '
        'ParaMESH_Classic
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(524, 565)
        Me.Controls.Add(Me.Cmd_ShowMore)
        Me.Controls.Add(Me.Pnl_ShowMore)
        Me.Controls.Add(Me.Tab_MainControl)
        Me.Controls.Add(Me.Cmd_Help)
        Me.Controls.Add(Me.Cmd_LoadFiles)
        Me.Controls.Add(Me.Cmd_Continue)
        Me.Controls.Add(Me.Cmd_SaveFiles)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "ParaMESH_Classic"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ParaMESH"
        Me.Pnl_TITLE.ResumeLayout(False)
        Me.Pnl_TITLE.PerformLayout()
        CType(Me.Grd_GRUSummary, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Pnl_ZRFM.ResumeLayout(False)
        Me.Pnl_ZRFM.PerformLayout()
        Me.Pnl_DEGLAT.ResumeLayout(False)
        Me.Pnl_DEGLAT.PerformLayout()
        Me.Pnl_MetStartTimes.ResumeLayout(False)
        Me.Pnl_MetStartTimes.PerformLayout()
        Me.Pnl_WF_R2.ResumeLayout(False)
        Me.Pnl_WF_R2.PerformLayout()
        Me.Tab_MainControl.ResumeLayout(False)
        Me.Tab_Information.ResumeLayout(False)
        Me.Tab_Information.PerformLayout()
        Me.Pnl_DIRECTORY.ResumeLayout(False)
        Me.Pnl_DIRECTORY.PerformLayout()
        Me.Pnl_GRID.ResumeLayout(False)
        Me.Pnl_GRID.PerformLayout()
        Me.Tab_Parameters.ResumeLayout(False)
        Me.Tab_Parameters.PerformLayout()
        Me.Pnl_SOIL_DEPTH.ResumeLayout(False)
        Me.Pnl_SOIL_DEPTH.PerformLayout()
        Me.Pnl_RunOptions.ResumeLayout(False)
        Me.Pnl_HydroParameters.ResumeLayout(False)
        Me.Pnl_GRU.ResumeLayout(False)
        Me.Pnl_ShowMore.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
