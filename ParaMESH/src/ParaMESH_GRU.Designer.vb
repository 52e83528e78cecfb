<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ParaMESH_GRU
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
        Me.Lbl_GRU = New System.Windows.Forms.Label()
        Me.Box_GRU = New System.Windows.Forms.TextBox()
        Me.Lbl_TCAN = New System.Windows.Forms.Label()
        Me.Box_TCAN = New System.Windows.Forms.TextBox()
        Me.Lbl_TSNO = New System.Windows.Forms.Label()
        Me.Box_TSNO = New System.Windows.Forms.TextBox()
        Me.Lbl_TPND = New System.Windows.Forms.Label()
        Me.Box_TPND = New System.Windows.Forms.TextBox()
        Me.Lbl_ZPND = New System.Windows.Forms.Label()
        Me.Box_ZPND = New System.Windows.Forms.TextBox()
        Me.Lbl_RCAN = New System.Windows.Forms.Label()
        Me.Box_RCAN = New System.Windows.Forms.TextBox()
        Me.Lbl_SCAN = New System.Windows.Forms.Label()
        Me.Box_SCAN = New System.Windows.Forms.TextBox()
        Me.Lbl_SNO = New System.Windows.Forms.Label()
        Me.Box_SNO = New System.Windows.Forms.TextBox()
        Me.Lbl_ALBS = New System.Windows.Forms.Label()
        Me.Box_ALBS = New System.Windows.Forms.TextBox()
        Me.Lbl_RHOS = New System.Windows.Forms.Label()
        Me.Box_RHOS = New System.Windows.Forms.TextBox()
        Me.Lbl_GRO = New System.Windows.Forms.Label()
        Me.Box_GRO = New System.Windows.Forms.TextBox()
        Me.Lbl_DDEN = New System.Windows.Forms.Label()
        Me.Box_DDEN = New System.Windows.Forms.TextBox()
        Me.Lbl_XSLP = New System.Windows.Forms.Label()
        Me.Box_XSLP = New System.Windows.Forms.TextBox()
        Me.Lbl_SDEP = New System.Windows.Forms.Label()
        Me.Box_SDEP = New System.Windows.Forms.TextBox()
        Me.Lbl_FARE = New System.Windows.Forms.Label()
        Me.Box_FARE = New System.Windows.Forms.TextBox()
        Me.Lbl_WFSF = New System.Windows.Forms.Label()
        Me.Box_WFSF = New System.Windows.Forms.TextBox()
        Me.Lbl_DRN = New System.Windows.Forms.Label()
        Me.Box_DRN = New System.Windows.Forms.TextBox()
        Me.Lbl_GRKF = New System.Windows.Forms.Label()
        Me.Box_GRKF = New System.Windows.Forms.TextBox()
        Me.Lbl_WFCI = New System.Windows.Forms.Label()
        Me.Box_WFCI = New System.Windows.Forms.TextBox()
        Me.Gen_HourlyStart = New System.Windows.Forms.Label()
        Me.Box_HourlyStartDay = New System.Windows.Forms.TextBox()
        Me.Box_HourlyStartYear = New System.Windows.Forms.TextBox()
        Me.Gen_HourlyStop = New System.Windows.Forms.Label()
        Me.Box_HourlyStopDay = New System.Windows.Forms.TextBox()
        Me.Box_HourlyStopYear = New System.Windows.Forms.TextBox()
        Me.Gen_DailyStart = New System.Windows.Forms.Label()
        Me.Box_DailyStartDay = New System.Windows.Forms.TextBox()
        Me.Box_DailyStartYear = New System.Windows.Forms.TextBox()
        Me.Gen_DailyStop = New System.Windows.Forms.Label()
        Me.Box_DailyStopDay = New System.Windows.Forms.TextBox()
        Me.Box_DailyStopYear = New System.Windows.Forms.TextBox()
        Me.Gen_SimStart = New System.Windows.Forms.Label()
        Me.Box_SimStartDay = New System.Windows.Forms.TextBox()
        Me.Box_SimStartYear = New System.Windows.Forms.TextBox()
        Me.Gen_SimStop = New System.Windows.Forms.Label()
        Me.Box_SimStopDay = New System.Windows.Forms.TextBox()
        Me.Box_SimStopYear = New System.Windows.Forms.TextBox()
        Me.Cmd_FCAN = New System.Windows.Forms.Button()
        Me.Cmd_LNZ0 = New System.Windows.Forms.Button()
        Me.Cmd_ALVC = New System.Windows.Forms.Button()
        Me.Cmd_ALIC = New System.Windows.Forms.Button()
        Me.Cmd_LAMX = New System.Windows.Forms.Button()
        Me.Cmd_LAMN = New System.Windows.Forms.Button()
        Me.Cmd_CMAS = New System.Windows.Forms.Button()
        Me.Cmd_ROOT = New System.Windows.Forms.Button()
        Me.Cmd_RSMN = New System.Windows.Forms.Button()
        Me.Cmd_QA50 = New System.Windows.Forms.Button()
        Me.Cmd_VPDA = New System.Windows.Forms.Button()
        Me.Cmd_VPDB = New System.Windows.Forms.Button()
        Me.Cmd_PSGA = New System.Windows.Forms.Button()
        Me.Cmd_PSGB = New System.Windows.Forms.Button()
        Me.Cmd_SAND = New System.Windows.Forms.Button()
        Me.Cmd_CLAY = New System.Windows.Forms.Button()
        Me.Cmd_ORGM = New System.Windows.Forms.Button()
        Me.Cmd_TBAR = New System.Windows.Forms.Button()
        Me.Cmd_THLQ = New System.Windows.Forms.Button()
        Me.Cmd_THIC = New System.Windows.Forms.Button()
        Me.Cmd_Continue = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Lbl_GRU
        '
        Me.Lbl_GRU.Location = New System.Drawing.Point(12, 12)
        Me.Lbl_GRU.Name = "Lbl_GRU"
        Me.Lbl_GRU.Size = New System.Drawing.Size(170, 20)
        Me.Lbl_GRU.TabIndex = 0
        Me.Lbl_GRU.Text = "GRU"
        Me.Lbl_GRU.Enabled = False
        Me.Lbl_GRU.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Box_GRU
        '
        Me.Box_GRU.Location = New System.Drawing.Point(188, 12)
        Me.Box_GRU.Name = "Box_GRU"
        Me.Box_GRU.Size = New System.Drawing.Size(200, 20)
        Me.Box_GRU.TabIndex = 1
        Me.Box_GRU.Enabled = False
        '
        'Lbl_TCAN
        '
        Me.Lbl_TCAN.Location = New System.Drawing.Point(12, 36)
        Me.Lbl_TCAN.Name = "Lbl_TCAN"
        Me.Lbl_TCAN.Size = New System.Drawing.Size(170, 20)
        Me.Lbl_TCAN.TabIndex = 2
        Me.Lbl_TCAN.Text = "TCAN"
        Me.Lbl_TCAN.Enabled = False
        Me.Lbl_TCAN.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Box_TCAN
        '
        Me.Box_TCAN.Location = New System.Drawing.Point(188, 36)
        Me.Box_TCAN.Name = "Box_TCAN"
        Me.Box_TCAN.Size = New System.Drawing.Size(120, 20)
        Me.Box_TCAN.TabIndex = 3
        Me.Box_TCAN.Enabled = False
        '
        'Lbl_TSNO
        '
        Me.Lbl_TSNO.Location = New System.Drawing.Point(12, 60)
        Me.Lbl_TSNO.Name = "Lbl_TSNO"
        Me.Lbl_TSNO.Size = New System.Drawing.Size(170, 20)
        Me.Lbl_TSNO.TabIndex = 4
        Me.Lbl_TSNO.Text = "TSNO"
        Me.Lbl_TSNO.Enabled = False
        Me.Lbl_TSNO.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Box_TSNO
        '
        Me.Box_TSNO.Location = New System.Drawing.Point(188, 60)
        Me.Box_TSNO.Name = "Box_TSNO"
        Me.Box_TSNO.Size = New System.Drawing.Size(120, 20)
        Me.Box_TSNO.TabIndex = 5
        Me.Box_TSNO.Enabled = False
        '
        'Lbl_TPND
        '
        Me.Lbl_TPND.Location = New System.Drawing.Point(12, 84)
        Me.Lbl_TPND.Name = "Lbl_TPND"
        Me.Lbl_TPND.Size = New System.Drawing.Size(170, 20)
        Me.Lbl_TPND.TabIndex = 6
        Me.Lbl_TPND.Text = "TPND"
        Me.Lbl_TPND.Enabled = False
        Me.Lbl_TPND.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Box_TPND
        '
        Me.Box_TPND.Location = New System.Drawing.Point(188, 84)
        Me.Box_TPND.Name = "Box_TPND"
        Me.Box_TPND.Size = New System.Drawing.Size(120, 20)
        Me.Box_TPND.TabIndex = 7
        Me.Box_TPND.Enabled = False
        '
        'Lbl_ZPND
        '
        Me.Lbl_ZPND.Location = New System.Drawing.Point(12, 108)
        Me.Lbl_ZPND.Name = "Lbl_ZPND"
        Me.Lbl_ZPND.Size = New System.Drawing.Size(170, 20)
        Me.Lbl_ZPND.TabIndex = 8
        Me.Lbl_ZPND.Text = "ZPND"
        Me.Lbl_ZPND.Enabled = False
        Me.Lbl_ZPND.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Box_ZPND
        '
        Me.Box_ZPND.Location = New System.Drawing.Point(188, 108)
        Me.Box_ZPND.Name = "Box_ZPND"
        Me.Box_ZPND.Size = New System.Drawing.Size(120, 20)
        Me.Box_ZPND.TabIndex = 9
        Me.Box_ZPND.Enabled = False
        '
        'Lbl_RCAN
        '
        Me.Lbl_RCAN.Location = New System.Drawing.Point(12, 132)
        Me.Lbl_RCAN.Name = "Lbl_RCAN"
        Me.Lbl_RCAN.Size = New System.Drawing.Size(170, 20)
        Me.Lbl_RCAN.TabIndex = 10
        Me.Lbl_RCAN.Text = "RCAN"
        Me.Lbl_RCAN.Enabled = False
        Me.Lbl_RCAN.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Box_RCAN
        '
        Me.Box_RCAN.Location = New System.Drawing.Point(188, 132)
        Me.Box_RCAN.Name = "Box_RCAN"
        Me.Box_RCAN.Size = New System.Drawing.Size(120, 20)
        Me.Box_RCAN.TabIndex = 11
        Me.Box_RCAN.Enabled = False
        '
        'Lbl_SCAN
        '
        Me.Lbl_SCAN.Location = New System.Drawing.Point(12, 156)
        Me.Lbl_SCAN.Name = "Lbl_SCAN"
        Me.Lbl_SCAN.Size = New System.Drawing.Size(170, 20)
        Me.Lbl_SCAN.TabIndex = 12
        Me.Lbl_SCAN.Text = "SCAN"
        Me.Lbl_SCAN.Enabled = False
        Me.Lbl_SCAN.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Box_SCAN
        '
        Me.Box_SCAN.Location = New System.Drawing.Point(188, 156)
        Me.Box_SCAN.Name = "Box_SCAN"
        Me.Box_SCAN.Size = New System.Drawing.Size(120, 20)
        Me.Box_SCAN.TabIndex = 13
        Me.Box_SCAN.Enabled = False
        '
        'Lbl_SNO
        '
        Me.Lbl_SNO.Location = New System.Drawing.Point(12, 180)
        Me.Lbl_SNO.Name = "Lbl_SNO"
        Me.Lbl_SNO.Size = New System.Drawing.Size(170, 20)
        Me.Lbl_SNO.TabIndex = 14
        Me.Lbl_SNO.Text = "SNO"
        Me.Lbl_SNO.Enabled = False
        Me.Lbl_SNO.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Box_SNO
        '
        Me.Box_SNO.Location = New System.Drawing.Point(188, 180)
        Me.Box_SNO.Name = "Box_SNO"
        Me.Box_SNO.Size = New System.Drawing.Size(120, 20)
        Me.Box_SNO.TabIndex = 15
        Me.Box_SNO.Enabled = False
        '
        'Lbl_ALBS
        '
        Me.Lbl_ALBS.Location = New System.Drawing.Point(12, 204)
        Me.Lbl_ALBS.Name = "Lbl_ALBS"
        Me.Lbl_ALBS.Size = New System.Drawing.Size(170, 20)
        Me.Lbl_ALBS.TabIndex = 16
        Me.Lbl_ALBS.Text = "ALBS"
        Me.Lbl_ALBS.Enabled = False
        Me.Lbl_ALBS.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Box_ALBS
        '
        Me.Box_ALBS.Location = New System.Drawing.Point(188, 204)
        Me.Box_ALBS.Name = "Box_ALBS"
        Me.Box_ALBS.Size = New System.Drawing.Size(120, 20)
        Me.Box_ALBS.TabIndex = 17
        Me.Box_ALBS.Enabled = False
        '
        'Lbl_RHOS
        '
        Me.Lbl_RHOS.Location = New System.Drawing.Point(12, 228)
        Me.Lbl_RHOS.Name = "Lbl_RHOS"
        Me.Lbl_RHOS.Size = New System.Drawing.Size(170, 20)
        Me.Lbl_RHOS.TabIndex = 18
        Me.Lbl_RHOS.Text = "RHOS"
        Me.Lbl_RHOS.Enabled = False
        Me.Lbl_RHOS.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Box_RHOS
        '
        Me.Box_RHOS.Location = New System.Drawing.Point(188, 228)
        Me.Box_RHOS.Name = "Box_RHOS"
        Me.Box_RHOS.Size = New System.Drawing.Size(120, 20)
        Me.Box_RHOS.TabIndex = 19
        Me.Box_RHOS.Enabled = False
        '
        'Lbl_GRO
        '
        Me.Lbl_GRO.Location = New System.Drawing.Point(12, 252)
        Me.Lbl_GRO.Name = "Lbl_GRO"
        Me.Lbl_GRO.Size = New System.Drawing.Size(170, 20)
        Me.Lbl_GRO.TabIndex = 20
        Me.Lbl_GRO.Text = "GRO"
        Me.Lbl_GRO.Enabled = False
        Me.Lbl_GRO.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Box_GRO
        '
        Me.Box_GRO.Location = New System.Drawing.Point(188, 252)
        Me.Box_GRO.Name = "Box_GRO"
        Me.Box_GRO.Size = New System.Drawing.Size(120, 20)
        Me.Box_GRO.TabIndex = 21
        Me.Box_GRO.Enabled = False
        '
        'Lbl_DDEN
        '
        Me.Lbl_DDEN.Location = New System.Drawing.Point(12, 276)
        Me.Lbl_DDEN.Name = "Lbl_DDEN"
        Me.Lbl_DDEN.Size = New System.Drawing.Size(170, 20)
        Me.Lbl_DDEN.TabIndex = 22
        Me.Lbl_DDEN.Text = "DDEN"
        Me.Lbl_DDEN.Enabled = False
        Me.Lbl_DDEN.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Box_DDEN
        '
        Me.Box_DDEN.Location = New System.Drawing.Point(188, 276)
        Me.Box_DDEN.Name = "Box_DDEN"
        Me.Box_DDEN.Size = New System.Drawing.Size(120, 20)
        Me.Box_DDEN.TabIndex = 23
        Me.Box_DDEN.Enabled = False
        '
        'Lbl_XSLP
        '
        Me.Lbl_XSLP.Location = New System.Drawing.Point(12, 300)
        Me.Lbl_XSLP.Name = "Lbl_XSLP"
        Me.Lbl_XSLP.Size = New System.Drawing.Size(170, 20)
        Me.Lbl_XSLP.TabIndex = 24
        Me.Lbl_XSLP.Text = "XSLP"
        Me.Lbl_XSLP.Enabled = False
        Me.Lbl_XSLP.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Box_XSLP
        '
        Me.Box_XSLP.Location = New System.Drawing.Point(188, 300)
        Me.Box_XSLP.Name = "Box_XSLP"
        Me.Box_XSLP.Size = New System.Drawing.Size(120, 20)
        Me.Box_XSLP.TabIndex = 25
        Me.Box_XSLP.Enabled = False
        '
        'Lbl_SDEP
        '
        Me.Lbl_SDEP.Location = New System.Drawing.Point(12, 324)
        Me.Lbl_SDEP.Name = "Lbl_SDEP"
        Me.Lbl_SDEP.Size = New System.Drawing.Size(170, 20)
        Me.Lbl_SDEP.TabIndex = 26
        Me.Lbl_SDEP.Text = "SDEP"
        Me.Lbl_SDEP.Enabled = False
        Me.Lbl_SDEP.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Box_SDEP
        '
        Me.Box_SDEP.Location = New System.Drawing.Point(188, 324)
        Me.Box_SDEP.Name = "Box_SDEP"
        Me.Box_SDEP.Size = New System.Drawing.Size(120, 20)
        Me.Box_SDEP.TabIndex = 27
        Me.Box_SDEP.Enabled = False
        '
        'Lbl_FARE
        '
        Me.Lbl_FARE.Location = New System.Drawing.Point(12, 348)
        Me.Lbl_FARE.Name = "Lbl_FARE"
        Me.Lbl_FARE.Size = New System.Drawing.Size(170, 20)
        Me.Lbl_FARE.TabIndex = 28
        Me.Lbl_FARE.Text = "FARE"
        Me.Lbl_FARE.Enabled = False
        Me.Lbl_FARE.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Box_FARE
        '
        Me.Box_FARE.Location = New System.Drawing.Point(188, 348)
        Me.Box_FARE.Name = "Box_FARE"
        Me.Box_FARE.Size = New System.Drawing.Size(120, 20)
        Me.Box_FARE.TabIndex = 29
        Me.Box_FARE.Enabled = False
        '
        'Lbl_WFSF
        '
        Me.Lbl_WFSF.Location = New System.Drawing.Point(12, 372)
        Me.Lbl_WFSF.Name = "Lbl_WFSF"
        Me.Lbl_WFSF.Size = New System.Drawing.Size(170, 20)
        Me.Lbl_WFSF.TabIndex = 30
        Me.Lbl_WFSF.Text = "WFSF"
        Me.Lbl_WFSF.Enabled = False
        Me.Lbl_WFSF.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Box_WFSF
        '
        Me.Box_WFSF.Location = New System.Drawing.Point(188, 372)
        Me.Box_WFSF.Name = "Box_WFSF"
        Me.Box_WFSF.Size = New System.Drawing.Size(120, 20)
        Me.Box_WFSF.TabIndex = 31
        Me.Box_WFSF.Enabled = False
        '
        'Lbl_DRN
        '
        Me.Lbl_DRN.Location = New System.Drawing.Point(12, 396)
        Me.Lbl_DRN.Name = "Lbl_DRN"
        Me.Lbl_DRN.Size = New System.Drawing.Size(170, 20)
        Me.Lbl_DRN.TabIndex = 32
        Me.Lbl_DRN.Text = "DRN"
        Me.Lbl_DRN.Enabled = False
        Me.Lbl_DRN.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Box_DRN
        '
        Me.Box_DRN.Location = New System.Drawing.Point(188, 396)
        Me.Box_DRN.Name = "Box_DRN"
        Me.Box_DRN.Size = New System.Drawing.Size(120, 20)
        Me.Box_DRN.TabIndex = 33
        Me.Box_DRN.Enabled = False
        '
        'Lbl_GRKF
        '
        Me.Lbl_GRKF.Location = New System.Drawing.Point(12, 420)
        Me.Lbl_GRKF.Name = "Lbl_GRKF"
        Me.Lbl_GRKF.Size = New System.Drawing.Size(170, 20)
        Me.Lbl_GRKF.TabIndex = 34
        Me.Lbl_GRKF.Text = "GRKF"
        Me.Lbl_GRKF.Enabled = False
        Me.Lbl_GRKF.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Box_GRKF
        '
        Me.Box_GRKF.Location = New System.Drawing.Point(188, 420)
        Me.Box_GRKF.Name = "Box_GRKF"
        Me.Box_GRKF.Size = New System.Drawing.Size(120, 20)
        Me.Box_GRKF.TabIndex = 35
        Me.Box_GRKF.Enabled = False
        '
        'Lbl_WFCI
        '
        Me.Lbl_WFCI.Location = New System.Drawing.Point(12, 444)
        Me.Lbl_WFCI.Name = "Lbl_WFCI"
        Me.Lbl_WFCI.Size = New System.Drawing.Size(170, 20)
        Me.Lbl_WFCI.TabIndex = 36
        Me.Lbl_WFCI.Text = "WFCI"
        Me.Lbl_WFCI.Enabled = False
        Me.Lbl_WFCI.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Box_WFCI
        '
        Me.Box_WFCI.Location = New System.Drawing.Point(188, 444)
        Me.Box_WFCI.Name = "Box_WFCI"
        Me.Box_WFCI.Size = New System.Drawing.Size(120, 20)
        Me.Box_WFCI.TabIndex = 37
        Me.Box_WFCI.Enabled = False
        '
        'Gen_HourlyStart
        '
        Me.Gen_HourlyStart.Location = New System.Drawing.Point(400, 12)
        Me.Gen_HourlyStart.Name = "Gen_HourlyStart"
        Me.Gen_HourlyStart.Size = New System.Drawing.Size(170, 20)
        Me.Gen_HourlyStart.TabIndex = 38
        Me.Gen_HourlyStart.Text = "Hourly Start (Day, Year)"
        Me.Gen_HourlyStart.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Box_HourlyStartDay
        '
        Me.Box_HourlyStartDay.Location = New System.Drawing.Point(576, 12)
        Me.Box_HourlyStartDay.Name = "Box_HourlyStartDay"
        Me.Box_HourlyStartDay.Size = New System.Drawing.Size(50, 20)
        Me.Box_HourlyStartDay.TabIndex = 39
        Me.Box_HourlyStartDay.Enabled = False
        '
        'Box_HourlyStartYear
        '
        Me.Box_HourlyStartYear.Location = New System.Drawing.Point(632, 12)
        Me.Box_HourlyStartYear.Name = "Box_HourlyStartYear"
        Me.Box_HourlyStartYear.Size = New System.Drawing.Size(60, 20)
        Me.Box_HourlyStartYear.TabIndex = 40
        Me.Box_HourlyStartYear.Enabled = False
        '
        'Gen_HourlyStop
        '
        Me.Gen_HourlyStop.Location = New System.Drawing.Point(400, 36)
        Me.Gen_HourlyStop.Name = "Gen_HourlyStop"
        Me.Gen_HourlyStop.Size = New System.Drawing.Size(170, 20)
        Me.Gen_HourlyStop.TabIndex = 41
        Me.Gen_HourlyStop.Text = "Hourly Stop (Day, Year)"
        Me.Gen_HourlyStop.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Box_HourlyStopDay
        '
        Me.Box_HourlyStopDay.Location = New System.Drawing.Point(576, 36)
        Me.Box_HourlyStopDay.Name = "Box_HourlyStopDay"
        Me.Box_HourlyStopDay.Size = New System.Drawing.Size(50, 20)
        Me.Box_HourlyStopDay.TabIndex = 42
        Me.Box_HourlyStopDay.Enabled = False
        '
        'Box_HourlyStopYear
        '
        Me.Box_HourlyStopYear.Location = New System.Drawing.Point(632, 36)
        Me.Box_HourlyStopYear.Name = "Box_HourlyStopYear"
        Me.Box_HourlyStopYear.Size = New System.Drawing.Size(60, 20)
        Me.Box_HourlyStopYear.TabIndex = 43
        Me.Box_HourlyStopYear.Enabled = False
        '
        'Gen_DailyStart
        '
        Me.Gen_DailyStart.Location = New System.Drawing.Point(400, 60)
        Me.Gen_DailyStart.Name = "Gen_DailyStart"
        Me.Gen_DailyStart.Size = New System.Drawing.Size(170, 20)
        Me.Gen_DailyStart.TabIndex = 44
        Me.Gen_DailyStart.Text = "Daily Start (Day, Year)"
        Me.Gen_DailyStart.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Box_DailyStartDay
        '
        Me.Box_DailyStartDay.Location = New System.Drawing.Point(576, 60)
        Me.Box_DailyStartDay.Name = "Box_DailyStartDay"
        Me.Box_DailyStartDay.Size = New System.Drawing.Size(50, 20)
        Me.Box_DailyStartDay.TabIndex = 45
        Me.Box_DailyStartDay.Enabled = False
        '
        'Box_DailyStartYear
        '
        Me.Box_DailyStartYear.Location = New System.Drawing.Point(632, 60)
        Me.Box_DailyStartYear.Name = "Box_DailyStartYear"
        Me.Box_DailyStartYear.Size = New System.Drawing.Size(60, 20)
        Me.Box_DailyStartYear.TabIndex = 46
        Me.Box_DailyStartYear.Enabled = False
        '
        'Gen_DailyStop
        '
        Me.Gen_DailyStop.Location = New System.Drawing.Point(400, 84)
        Me.Gen_DailyStop.Name = "Gen_DailyStop"
        Me.Gen_DailyStop.Size = New System.Drawing.Size(170, 20)
        Me.Gen_DailyStop.TabIndex = 47
        Me.Gen_DailyStop.Text = "Daily Stop (Day, Year)"
        Me.Gen_DailyStop.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Box_DailyStopDay
        '
        Me.Box_DailyStopDay.Location = New System.Drawing.Point(576, 84)
        Me.Box_DailyStopDay.Name = "Box_DailyStopDay"
        Me.Box_DailyStopDay.Size = New System.Drawing.Size(50, 20)
        Me.Box_DailyStopDay.TabIndex = 48
        Me.Box_DailyStopDay.Enabled = False
        '
        'Box_DailyStopYear
        '
        Me.Box_DailyStopYear.Location = New System.Drawing.Point(632, 84)
        Me.Box_DailyStopYear.Name = "Box_DailyStopYear"
        Me.Box_DailyStopYear.Size = New System.Drawing.Size(60, 20)
        Me.Box_DailyStopYear.TabIndex = 49
        Me.Box_DailyStopYear.Enabled = False
        '
        'Gen_SimStart
        '
        Me.Gen_SimStart.Location = New System.Drawing.Point(400, 108)
        Me.Gen_SimStart.Name = "Gen_SimStart"
        Me.Gen_SimStart.Size = New System.Drawing.Size(170, 20)
        Me.Gen_SimStart.TabIndex = 50
        Me.Gen_SimStart.Text = "Simulation Start (Day, Year)"
        Me.Gen_SimStart.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Box_SimStartDay
        '
        Me.Box_SimStartDay.Location = New System.Drawing.Point(576, 108)
        Me.Box_SimStartDay.Name = "Box_SimStartDay"
        Me.Box_SimStartDay.Size = New System.Drawing.Size(50, 20)
        Me.Box_SimStartDay.TabIndex = 51
        Me.Box_SimStartDay.Enabled = False
        '
        'Box_SimStartYear
        '
        Me.Box_SimStartYear.Location = New System.Drawing.Point(632, 108)
        Me.Box_SimStartYear.Name = "Box_SimStartYear"
        Me.Box_SimStartYear.Size = New System.Drawing.Size(60, 20)
        Me.Box_SimStartYear.TabIndex = 52
        Me.Box_SimStartYear.Enabled = False
        '
        'Gen_SimStop
        '
        Me.Gen_SimStop.Location = New System.Drawing.Point(400, 132)
        Me.Gen_SimStop.Name = "Gen_SimStop"
        Me.Gen_SimStop.Size = New System.Drawing.Size(170, 20)
        Me.Gen_SimStop.TabIndex = 53
        Me.Gen_SimStop.Text = "Simulation Stop (Day, Year)"
        Me.Gen_SimStop.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Box_SimStopDay
        '
        Me.Box_SimStopDay.Location = New System.Drawing.Point(576, 132)
        Me.Box_SimStopDay.Name = "Box_SimStopDay"
        Me.Box_SimStopDay.Size = New System.Drawing.Size(50, 20)
        Me.Box_SimStopDay.TabIndex = 54
        Me.Box_SimStopDay.Enabled = False
        '
        'Box_SimStopYear
        '
        Me.Box_SimStopYear.Location = New System.Drawing.Point(632, 132)
        Me.Box_SimStopYear.Name = "Box_SimStopYear"
        Me.Box_SimStopYear.Size = New System.Drawing.Size(60, 20)
        Me.Box_SimStopYear.TabIndex = 55
        Me.Box_SimStopYear.Enabled = False
        '
        'Cmd_FCAN
        '
        Me.Cmd_FCAN.Location = New System.Drawing.Point(400, 168)
        Me.Cmd_FCAN.Name = "Cmd_FCAN"
        Me.Cmd_FCAN.Size = New System.Drawing.Size(70, 24)
        Me.Cmd_FCAN.TabIndex = 56
        Me.Cmd_FCAN.Text = "FCAN"
        Me.Cmd_FCAN.Enabled = False
        Me.Cmd_FCAN.UseVisualStyleBackColor = True
        '
        'Cmd_LNZ0
        '
        Me.Cmd_LNZ0.Location = New System.Drawing.Point(474, 168)
        Me.Cmd_LNZ0.Name = "Cmd_LNZ0"
        Me.Cmd_LNZ0.Size = New System.Drawing.Size(70, 24)
        Me.Cmd_LNZ0.TabIndex = 57
        Me.Cmd_LNZ0.Text = "LNZ0"
        Me.Cmd_LNZ0.Enabled = False
        Me.Cmd_LNZ0.UseVisualStyleBackColor = True
        '
        'Cmd_ALVC
        '
        Me.Cmd_ALVC.Location = New System.Drawing.Point(548, 168)
        Me.Cmd_ALVC.Name = "Cmd_ALVC"
        Me.Cmd_ALVC.Size = New System.Drawing.Size(70, 24)
        Me.Cmd_ALVC.TabIndex = 58
        Me.Cmd_ALVC.Text = "ALVC"
        Me.Cmd_ALVC.Enabled = False
        Me.Cmd_ALVC.UseVisualStyleBackColor = True
        '
        'Cmd_ALIC
        '
        Me.Cmd_ALIC.Location = New System.Drawing.Point(622, 168)
        Me.Cmd_ALIC.Name = "Cmd_ALIC"
        Me.Cmd_ALIC.Size = New System.Drawing.Size(70, 24)
        Me.Cmd_ALIC.TabIndex = 59
        Me.Cmd_ALIC.Text = "ALIC"
        Me.Cmd_ALIC.Enabled = False
        Me.Cmd_ALIC.UseVisualStyleBackColor = True
        '
        'Cmd_LAMX
        '
        Me.Cmd_LAMX.Location = New System.Drawing.Point(400, 196)
        Me.Cmd_LAMX.Name = "Cmd_LAMX"
        Me.Cmd_LAMX.Size = New System.Drawing.Size(70, 24)
        Me.Cmd_LAMX.TabIndex = 60
        Me.Cmd_LAMX.Text = "LAMX"
        Me.Cmd_LAMX.Enabled = False
        Me.Cmd_LAMX.UseVisualStyleBackColor = True
        '
        'Cmd_LAMN
        '
        Me.Cmd_LAMN.Location = New System.Drawing.Point(474, 196)
        Me.Cmd_LAMN.Name = "Cmd_LAMN"
        Me.Cmd_LAMN.Size = New System.Drawing.Size(70, 24)
        Me.Cmd_LAMN.TabIndex = 61
        Me.Cmd_LAMN.Text = "LAMN"
        Me.Cmd_LAMN.Enabled = False
        Me.Cmd_LAMN.UseVisualStyleBackColor = True
        '
        'Cmd_CMAS
        '
        Me.Cmd_CMAS.Location = New System.Drawing.Point(548, 196)
        Me.Cmd_CMAS.Name = "Cmd_CMAS"
        Me.Cmd_CMAS.Size = New System.Drawing.Size(70, 24)
        Me.Cmd_CMAS.TabIndex = 62
        Me.Cmd_CMAS.Text = "CMAS"
        Me.Cmd_CMAS.Enabled = False
        Me.Cmd_CMAS.UseVisualStyleBackColor = True
        '
        'Cmd_ROOT
        '
        Me.Cmd_ROOT.Location = New System.Drawing.Point(622, 196)
        Me.Cmd_ROOT.Name = "Cmd_ROOT"
        Me.Cmd_ROOT.Size = New System.Drawing.Size(70, 24)
        Me.Cmd_ROOT.TabIndex = 63
        Me.Cmd_ROOT.Text = "ROOT"
        Me.Cmd_ROOT.Enabled = False
        Me.Cmd_ROOT.UseVisualStyleBackColor = True
        '
        'Cmd_RSMN
        '
        Me.Cmd_RSMN.Location = New System.Drawing.Point(400, 224)
        Me.Cmd_RSMN.Name = "Cmd_RSMN"
        Me.Cmd_RSMN.Size = New System.Drawing.Size(70, 24)
        Me.Cmd_RSMN.TabIndex = 64
        Me.Cmd_RSMN.Text = "RSMN"
        Me.Cmd_RSMN.Enabled = False
        Me.Cmd_RSMN.UseVisualStyleBackColor = True
        '
        'Cmd_QA50
        '
        Me.Cmd_QA50.Location = New System.Drawing.Point(474, 224)
        Me.Cmd_QA50.Name = "Cmd_QA50"
        Me.Cmd_QA50.Size = New System.Drawing.Size(70, 24)
        Me.Cmd_QA50.TabIndex = 65
        Me.Cmd_QA50.Text = "QA50"
        Me.Cmd_QA50.Enabled = False
        Me.Cmd_QA50.UseVisualStyleBackColor = True
        '
        'Cmd_VPDA
        '
        Me.Cmd_VPDA.Location = New System.Drawing.Point(548, 224)
        Me.Cmd_VPDA.Name = "Cmd_VPDA"
        Me.Cmd_VPDA.Size = New System.Drawing.Size(70, 24)
        Me.Cmd_VPDA.TabIndex = 66
        Me.Cmd_VPDA.Text = "VPDA"
        Me.Cmd_VPDA.Enabled = False
        Me.Cmd_VPDA.UseVisualStyleBackColor = True
        '
        'Cmd_VPDB
        '
        Me.Cmd_VPDB.Location = New System.Drawing.Point(622, 224)
        Me.Cmd_VPDB.Name = "Cmd_VPDB"
        Me.Cmd_VPDB.Size = New System.Drawing.Size(70, 24)
        Me.Cmd_VPDB.TabIndex = 67
        Me.Cmd_VPDB.Text = "VPDB"
        Me.Cmd_VPDB.Enabled = False
        Me.Cmd_VPDB.UseVisualStyleBackColor = True
        '
        'Cmd_PSGA
        '
        Me.Cmd_PSGA.Location = New System.Drawing.Point(400, 252)
        Me.Cmd_PSGA.Name = "Cmd_PSGA"
        Me.Cmd_PSGA.Size = New System.Drawing.Size(70, 24)
        Me.Cmd_PSGA.TabIndex = 68
        Me.Cmd_PSGA.Text = "PSGA"
        Me.Cmd_PSGA.Enabled = False
        Me.Cmd_PSGA.UseVisualStyleBackColor = True
        '
        'Cmd_PSGB
        '
        Me.Cmd_PSGB.Location = New System.Drawing.Point(474, 252)
        Me.Cmd_PSGB.Name = "Cmd_PSGB"
        Me.Cmd_PSGB.Size = New System.Drawing.Size(70, 24)
        Me.Cmd_PSGB.TabIndex = 69
        Me.Cmd_PSGB.Text = "PSGB"
        Me.Cmd_PSGB.Enabled = False
        Me.Cmd_PSGB.UseVisualStyleBackColor = True
        '
        'Cmd_SAND
        '
        Me.Cmd_SAND.Location = New System.Drawing.Point(548, 252)
        Me.Cmd_SAND.Name = "Cmd_SAND"
        Me.Cmd_SAND.Size = New System.Drawing.Size(70, 24)
        Me.Cmd_SAND.TabIndex = 70
        Me.Cmd_SAND.Text = "SAND"
        Me.Cmd_SAND.Enabled = False
        Me.Cmd_SAND.UseVisualStyleBackColor = True
        '
        'Cmd_CLAY
        '
        Me.Cmd_CLAY.Location = New System.Drawing.Point(622, 252)
        Me.Cmd_CLAY.Name = "Cmd_CLAY"
        Me.Cmd_CLAY.Size = New System.Drawing.Size(70, 24)
        Me.Cmd_CLAY.TabIndex = 71
        Me.Cmd_CLAY.Text = "CLAY"
        Me.Cmd_CLAY.Enabled = False
        Me.Cmd_CLAY.UseVisualStyleBackColor = True
        '
        'Cmd_ORGM
        '
        Me.Cmd_ORGM.Location = New System.Drawing.Point(400, 280)
        Me.Cmd_ORGM.Name = "Cmd_ORGM"
        Me.Cmd_ORGM.Size = New System.Drawing.Size(70, 24)
        Me.Cmd_ORGM.TabIndex = 72
        Me.Cmd_ORGM.Text = "ORGM"
        Me.Cmd_ORGM.Enabled = False
        Me.Cmd_ORGM.UseVisualStyleBackColor = True
        '
        'Cmd_TBAR
        '
        Me.Cmd_TBAR.Location = New System.Drawing.Point(474, 280)
        Me.Cmd_TBAR.Name = "Cmd_TBAR"
        Me.Cmd_TBAR.Size = New System.Drawing.Size(70, 24)
        Me.Cmd_TBAR.TabIndex = 73
        Me.Cmd_TBAR.Text = "TBAR"
        Me.Cmd_TBAR.Enabled = False
        Me.Cmd_TBAR.UseVisualStyleBackColor = True
        '
        'Cmd_THLQ
        '
        Me.Cmd_THLQ.Location = New System.Drawing.Point(548, 280)
        Me.Cmd_THLQ.Name = "Cmd_THLQ"
        Me.Cmd_THLQ.Size = New System.Drawing.Size(70, 24)
        Me.Cmd_THLQ.TabIndex = 74
        Me.Cmd_THLQ.Text = "THLQ"
        Me.Cmd_THLQ.Enabled = False
        Me.Cmd_THLQ.UseVisualStyleBackColor = True
        '
        'Cmd_THIC
        '
        Me.Cmd_THIC.Location = New System.Drawing.Point(622, 280)
        Me.Cmd_THIC.Name = "Cmd_THIC"
        Me.Cmd_THIC.Size = New System.Drawing.Size(70, 24)
        Me.Cmd_THIC.TabIndex = 75
        Me.Cmd_THIC.Text = "THIC"
        Me.Cmd_THIC.Enabled = False
        Me.Cmd_THIC.UseVisualStyleBackColor = True
        '
        'Cmd_Continue
        '
        Me.Cmd_Continue.Location = New System.Drawing.Point(598, 476)
        Me.Cmd_Continue.Name = "Cmd_Continue"
        Me.Cmd_Continue.Size = New System.Drawing.Size(94, 24)
        Me.Cmd_Continue.TabIndex = 76
        Me.Cmd_Continue.Text = "Continue"
        Me.Cmd_Continue.UseVisualStyleBackColor = True
        '
        'ParaMESH_GRU
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(704, 512)
        Me.Controls.Add(Me.Lbl_GRU)
        Me.Controls.Add(Me.Box_GRU)
        Me.Controls.Add(Me.Lbl_TCAN)
        Me.Controls.Add(Me.Box_TCAN)
        Me.Controls.Add(Me.Lbl_TSNO)
        Me.Controls.Add(Me.Box_TSNO)
        Me.Controls.Add(Me.Lbl_TPND)
        Me.Controls.Add(Me.Box_TPND)
        Me.Controls.Add(Me.Lbl_ZPND)
        Me.Controls.Add(Me.Box_ZPND)
        Me.Controls.Add(Me.Lbl_RCAN)
        Me.Controls.Add(Me.Box_RCAN)
        Me.Controls.Add(Me.Lbl_SCAN)
        Me.Controls.Add(Me.Box_SCAN)
        Me.Controls.Add(Me.Lbl_SNO)
        Me.Controls.Add(Me.Box_SNO)
        Me.Controls.Add(Me.Lbl_ALBS)
        Me.Controls.Add(Me.Box_ALBS)
        Me.Controls.Add(Me.Lbl_RHOS)
        Me.Controls.Add(Me.Box_RHOS)
        Me.Controls.Add(Me.Lbl_GRO)
        Me.Controls.Add(Me.Box_GRO)
        Me.Controls.Add(Me.Lbl_DDEN)
        Me.Controls.Add(Me.Box_DDEN)
        Me.Controls.Add(Me.Lbl_XSLP)
        Me.Controls.Add(Me.Box_XSLP)
        Me.Controls.Add(Me.Lbl_SDEP)
        Me.Controls.Add(Me.Box_SDEP)
        Me.Controls.Add(Me.Lbl_FARE)
        Me.Controls.Add(Me.Box_FARE)
        Me.Controls.Add(Me.Lbl_WFSF)
        Me.Controls.Add(Me.Box_WFSF)
        Me.Controls.Add(Me.Lbl_DRN)
        Me.Controls.Add(Me.Box_DRN)
        Me.Controls.Add(Me.Lbl_GRKF)
        Me.Controls.Add(Me.Box_GRKF)
        Me.Controls.Add(Me.Lbl_WFCI)
        Me.Controls.Add(Me.Box_WFCI)
        Me.Controls.Add(Me.Gen_HourlyStart)
        Me.Controls.Add(Me.Box_HourlyStartDay)
        Me.Controls.Add(Me.Box_HourlyStartYear)
        Me.Controls.Add(Me.Gen_HourlyStop)
        Me.Controls.Add(Me.Box_HourlyStopDay)
        Me.Controls.Add(Me.Box_HourlyStopYear)
        Me.Controls.Add(Me.Gen_DailyStart)
        Me.Controls.Add(Me.Box_DailyStartDay)
        Me.Controls.Add(Me.Box_DailyStartYear)
        Me.Controls.Add(Me.Gen_DailyStop)
        Me.Controls.Add(Me.Box_DailyStopDay)
        Me.Controls.Add(Me.Box_DailyStopYear)
        Me.Controls.Add(Me.Gen_SimStart)
        Me.Controls.Add(Me.Box_SimStartDay)
        Me.Controls.Add(Me.Box_SimStartYear)
        Me.Controls.Add(Me.Gen_SimStop)
        Me.Controls.Add(Me.Box_SimStopDay)
        Me.Controls.Add(Me.Box_SimStopYear)
        Me.Controls.Add(Me.Cmd_FCAN)
        Me.Controls.Add(Me.Cmd_LNZ0)
        Me.Controls.Add(Me.Cmd_ALVC)
        Me.Controls.Add(Me.Cmd_ALIC)
        Me.Controls.Add(Me.Cmd_LAMX)
        Me.Controls.Add(Me.Cmd_LAMN)
        Me.Controls.Add(Me.Cmd_CMAS)
        Me.Controls.Add(Me.Cmd_ROOT)
        Me.Controls.Add(Me.Cmd_RSMN)
        Me.Controls.Add(Me.Cmd_QA50)
        Me.Controls.Add(Me.Cmd_VPDA)
        Me.Controls.Add(Me.Cmd_VPDB)
        Me.Controls.Add(Me.Cmd_PSGA)
        Me.Controls.Add(Me.Cmd_PSGB)
        Me.Controls.Add(Me.Cmd_SAND)
        Me.Controls.Add(Me.Cmd_CLAY)
        Me.Controls.Add(Me.Cmd_ORGM)
        Me.Controls.Add(Me.Cmd_TBAR)
        Me.Controls.Add(Me.Cmd_THLQ)
        Me.Controls.Add(Me.Cmd_THIC)
        Me.Controls.Add(Me.Cmd_Continue)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "ParaMESH_GRU"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ParaMESH - Grouped Response Unit (GRU)"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Lbl_GRU As System.Windows.Forms.Label
    Friend WithEvents Box_GRU As System.Windows.Forms.TextBox
    Friend WithEvents Lbl_TCAN As System.Windows.Forms.Label
    Friend WithEvents Box_TCAN As System.Windows.Forms.TextBox
    Friend WithEvents Lbl_TSNO As System.Windows.Forms.Label
    Friend WithEvents Box_TSNO As System.Windows.Forms.TextBox
    Friend WithEvents Lbl_TPND As System.Windows.Forms.Label
    Friend WithEvents Box_TPND As System.Windows.Forms.TextBox
    Friend WithEvents Lbl_ZPND As System.Windows.Forms.Label
    Friend WithEvents Box_ZPND As System.Windows.Forms.TextBox
    Friend WithEvents Lbl_RCAN As System.Windows.Forms.Label
    Friend WithEvents Box_RCAN As System.Windows.Forms.TextBox
    Friend WithEvents Lbl_SCAN As System.Windows.Forms.Label
    Friend WithEvents Box_SCAN As System.Windows.Forms.TextBox
    Friend WithEvents Lbl_SNO As System.Windows.Forms.Label
    Friend WithEvents Box_SNO As System.Windows.Forms.TextBox
    Friend WithEvents Lbl_ALBS As System.Windows.Forms.Label
    Friend WithEvents Box_ALBS As System.Windows.Forms.TextBox
    Friend WithEvents Lbl_RHOS As System.Windows.Forms.Label
    Friend WithEvents Box_RHOS As System.Windows.Forms.TextBox
    Friend WithEvents Lbl_GRO As System.Windows.Forms.Label
    Friend WithEvents Box_GRO As System.Windows.Forms.TextBox
    Friend WithEvents Lbl_DDEN As System.Windows.Forms.Label
    Friend WithEvents Box_DDEN As System.Windows.Forms.TextBox
    Friend WithEvents Lbl_XSLP As System.Windows.Forms.Label
    Friend WithEvents Box_XSLP As System.Windows.Forms.TextBox
    Friend WithEvents Lbl_SDEP As System.Windows.Forms.Label
    Friend WithEvents Box_SDEP As System.Windows.Forms.TextBox
    Friend WithEvents Lbl_FARE As System.Windows.Forms.Label
    Friend WithEvents Box_FARE As System.Windows.Forms.TextBox
    Friend WithEvents Lbl_WFSF As System.Windows.Forms.Label
    Friend WithEvents Box_WFSF As System.Windows.Forms.TextBox
    Friend WithEvents Lbl_DRN As System.Windows.Forms.Label
    Friend WithEvents Box_DRN As System.Windows.Forms.TextBox
    Friend WithEvents Lbl_GRKF As System.Windows.Forms.Label
    Friend WithEvents Box_GRKF As System.Windows.Forms.TextBox
    Friend WithEvents Lbl_WFCI As System.Windows.Forms.Label
    Friend WithEvents Box_WFCI As System.Windows.Forms.TextBox
    Friend WithEvents Gen_HourlyStart As System.Windows.Forms.Label
    Friend WithEvents Box_HourlyStartDay As System.Windows.Forms.TextBox
    Friend WithEvents Box_HourlyStartYear As System.Windows.Forms.TextBox
    Friend WithEvents Gen_HourlyStop As System.Windows.Forms.Label
    Friend WithEvents Box_HourlyStopDay As System.Windows.Forms.TextBox
    Friend WithEvents Box_HourlyStopYear As System.Windows.Forms.TextBox
    Friend WithEvents Gen_DailyStart As System.Windows.Forms.Label
    Friend WithEvents Box_DailyStartDay As System.Windows.Forms.TextBox
    Friend WithEvents Box_DailyStartYear As System.Windows.Forms.TextBox
    Friend WithEvents Gen_DailyStop As System.Windows.Forms.Label
    Friend WithEvents Box_DailyStopDay As System.Windows.Forms.TextBox
    Friend WithEvents Box_DailyStopYear As System.Windows.Forms.TextBox
    Friend WithEvents Gen_SimStart As System.Windows.Forms.Label
    Friend WithEvents Box_SimStartDay As System.Windows.Forms.TextBox
    Friend WithEvents Box_SimStartYear As System.Windows.Forms.TextBox
    Friend WithEvents Gen_SimStop As System.Windows.Forms.Label
    Friend WithEvents Box_SimStopDay As System.Windows.Forms.TextBox
    Friend WithEvents Box_SimStopYear As System.Windows.Forms.TextBox
    Friend WithEvents Cmd_FCAN As System.Windows.Forms.Button
    Friend WithEvents Cmd_LNZ0 As System.Windows.Forms.Button
    Friend WithEvents Cmd_ALVC As System.Windows.Forms.Button
    Friend WithEvents Cmd_ALIC As System.Windows.Forms.Button
    Friend WithEvents Cmd_LAMX As System.Windows.Forms.Button
    Friend WithEvents Cmd_LAMN As System.Windows.Forms.Button
    Friend WithEvents Cmd_CMAS As System.Windows.Forms.Button
    Friend WithEvents Cmd_ROOT As System.Windows.Forms.Button
    Friend WithEvents Cmd_RSMN As System.Windows.Forms.Button
    Friend WithEvents Cmd_QA50 As System.Windows.Forms.Button
    Friend WithEvents Cmd_VPDA As System.Windows.Forms.Button
    Friend WithEvents Cmd_VPDB As System.Windows.Forms.Button
    Friend WithEvents Cmd_PSGA As System.Windows.Forms.Button
    Friend WithEvents Cmd_PSGB As System.Windows.Forms.Button
    Friend WithEvents Cmd_SAND As System.Windows.Forms.Button
    Friend WithEvents Cmd_CLAY As System.Windows.Forms.Button
    Friend WithEvents Cmd_ORGM As System.Windows.Forms.Button
    Friend WithEvents Cmd_TBAR As System.Windows.Forms.Button
    Friend WithEvents Cmd_THLQ As System.Windows.Forms.Button
    Friend WithEvents Cmd_THIC As System.Windows.Forms.Button
    Friend WithEvents Cmd_Continue As System.Windows.Forms.Button
End Class
