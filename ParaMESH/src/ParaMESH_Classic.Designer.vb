<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ParaMESH_Classic
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponent()
    End Sub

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

    Friend WithEvents Lbl_TITLE As System.Windows.Forms.Label
    Friend WithEvents Box_TITLE As System.Windows.Forms.TextBox
    Friend WithEvents Lbl_NAME As System.Windows.Forms.Label
    Friend WithEvents Box_NAME As System.Windows.Forms.TextBox
    Friend WithEvents Lbl_PLACE As System.Windows.Forms.Label
    Friend WithEvents Box_PLACE As System.Windows.Forms.TextBox
    Friend WithEvents Cmd_SaveFiles As System.Windows.Forms.Button
    Friend WithEvents Cmd_Continue As System.Windows.Forms.Button
    Friend WithEvents Cmd_Preference As System.Windows.Forms.Button
    Friend WithEvents Cmd_LoadFiles As System.Windows.Forms.Button
    Friend WithEvents Pnl_TITLE As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Grd_GRUSummary As System.Windows.Forms.DataGridView
    Friend WithEvents Cmd_AddGRU As System.Windows.Forms.Button
    Friend WithEvents Cmd_EditGRU As System.Windows.Forms.Button
    Friend WithEvents Cmd_DeleteGRU As System.Windows.Forms.Button
    Friend WithEvents Pnl_MetStartTimes As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Lbl_MetStart As System.Windows.Forms.Label
    Friend WithEvents Box_MetStartHour As System.Windows.Forms.TextBox
    Friend WithEvents Box_MetStartDay As System.Windows.Forms.TextBox
    Friend WithEvents Box_MetStartYear As System.Windows.Forms.TextBox
    Friend WithEvents Box_MetStartMin As System.Windows.Forms.TextBox
    Friend WithEvents Box_GC As System.Windows.Forms.TextBox
    Friend WithEvents Box_ILW As System.Windows.Forms.TextBox
    Friend WithEvents Lbl_GC As System.Windows.Forms.Label
    Friend WithEvents Lbl_ILW As System.Windows.Forms.Label
    Friend WithEvents Pnl_ZRFM As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Box_ZRFM As System.Windows.Forms.TextBox
    Friend WithEvents Box_ZRFH As System.Windows.Forms.TextBox
    Friend WithEvents Box_ZBLD As System.Windows.Forms.TextBox
    Friend WithEvents Lbl_ZRFM As System.Windows.Forms.Label
    Friend WithEvents Lbl_ZRFH As System.Windows.Forms.Label
    Friend WithEvents Lbl_ZBLD As System.Windows.Forms.Label
    Friend WithEvents Pnl_DEGLAT As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Box_DEGLAT As System.Windows.Forms.TextBox
    Friend WithEvents Lbl_DEGLAT As System.Windows.Forms.Label
    Friend WithEvents Box_DEGLON As System.Windows.Forms.TextBox
    Friend WithEvents Lbl_DEGLON As System.Windows.Forms.Label
    Friend WithEvents Box_GRID As System.Windows.Forms.TextBox
    Friend WithEvents Lbl_GRID As System.Windows.Forms.Label
    Friend WithEvents Cmd_Help As System.Windows.Forms.Button
    Friend WithEvents Cmd_RunMESH As System.Windows.Forms.Button
    Friend WithEvents Pnl_WF_R2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Lbl_WF_R2 As System.Windows.Forms.Label
    Friend WithEvents Box_WF_R21 As System.Windows.Forms.TextBox
    Friend WithEvents Box_WF_R22 As System.Windows.Forms.TextBox
    Friend WithEvents Box_WF_R23 As System.Windows.Forms.TextBox
    Friend WithEvents Box_WF_R24 As System.Windows.Forms.TextBox
    Friend WithEvents Box_WF_R25 As System.Windows.Forms.TextBox
    Friend WithEvents Tab_MainControl As System.Windows.Forms.TabControl
    Friend WithEvents Tab_Information As System.Windows.Forms.TabPage
    Friend WithEvents Tab_Parameters As System.Windows.Forms.TabPage
    Friend WithEvents Pnl_GRU As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Cmd_ShowMore As System.Windows.Forms.Button
    Friend WithEvents Pnl_ShowMore As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Pnl_GRID As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Gen_SiteInformation As System.Windows.Forms.Label
    Friend WithEvents Brd_SiteInformation As System.Windows.Forms.GroupBox
    Friend WithEvents Brd_RunOptions As System.Windows.Forms.GroupBox
    Friend WithEvents Brd_HydroParameters As System.Windows.Forms.GroupBox
    Friend WithEvents Gen_RunOptions As System.Windows.Forms.Label
    Friend WithEvents Gen_HydroParameters As System.Windows.Forms.Label
    Friend WithEvents Cmd_INDEP As System.Windows.Forms.Button
    Friend WithEvents Cmd_OPTION As System.Windows.Forms.Button
    Friend WithEvents Cmd_CONTROL As System.Windows.Forms.Button
    Friend WithEvents Cmd_DEPEN As System.Windows.Forms.Button
    Friend WithEvents Cmd_GRID As System.Windows.Forms.Button
    Friend WithEvents Pnl_RunOptions As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Pnl_HydroParameters As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Grd_GRU As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Grd_GRUDescription As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Brd_MetStart As System.Windows.Forms.GroupBox
    Friend WithEvents Gen_MetStart As System.Windows.Forms.Label
    Friend WithEvents Lbl_SimStart As System.Windows.Forms.Label
    Friend WithEvents Box_SIM_STARTMIN As System.Windows.Forms.TextBox
    Friend WithEvents Box_SIM_STARTHOUR As System.Windows.Forms.TextBox
    Friend WithEvents Box_SIM_STARTDAY As System.Windows.Forms.TextBox
    Friend WithEvents Box_SIM_STARTYEAR As System.Windows.Forms.TextBox
    Friend WithEvents Box_SIM_STOPYEAR As System.Windows.Forms.TextBox
    Friend WithEvents Box_SIM_STOPHOUR As System.Windows.Forms.TextBox
    Friend WithEvents Box_SIM_STOPMIN As System.Windows.Forms.TextBox
    Friend WithEvents Box_SIM_STOPDAY As System.Windows.Forms.TextBox
    Friend WithEvents Lbl_SimStop As System.Windows.Forms.Label
    Friend WithEvents Brd_DIRECTORY As System.Windows.Forms.GroupBox
    Friend WithEvents Gen_DIRECTORY As System.Windows.Forms.Label
    Friend WithEvents Pnl_DIRECTORY As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Lbl_DIRECTORY As System.Windows.Forms.Label
    Friend WithEvents Box_DIRECTORY As System.Windows.Forms.TextBox
    Friend WithEvents Cmd_Form As System.Windows.Forms.Button
    Friend WithEvents Brd_SOIL_DEPTH As System.Windows.Forms.GroupBox
    Friend WithEvents Gen_SOIL_DEPTH As System.Windows.Forms.Label
    Friend WithEvents Pnl_SOIL_DEPTH As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Lbl_SOIL_DEPTH1 As System.Windows.Forms.Label
    Friend WithEvents Box_SOIL_DEPTH1 As System.Windows.Forms.TextBox
    Friend WithEvents Lbl_SOIL_DEPTH3 As System.Windows.Forms.Label
    Friend WithEvents Lbl_SOIL_DEPTH2 As System.Windows.Forms.Label
    Friend WithEvents Box_SOIL_DEPTH2 As System.Windows.Forms.TextBox
    Friend WithEvents Box_SOIL_DEPTH3 As System.Windows.Forms.TextBox
    Friend WithEvents Lbl_SOIL_DEPTH4 As System.Windows.Forms.Label
    Friend WithEvents Box_SOIL_DEPTH4 As System.Windows.Forms.TextBox
    Friend WithEvents Lbl_SOIL_DEPTH5 As System.Windows.Forms.Label
    Friend WithEvents Box_SOIL_DEPTH5 As System.Windows.Forms.TextBox
    Friend WithEvents Lbl_SOIL_DEPTH6 As System.Windows.Forms.Label
    Friend WithEvents Box_SOIL_DEPTH6 As System.Windows.Forms.TextBox
End Class
