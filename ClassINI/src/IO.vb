' Fills one file's parameter tables from a table of defaults, and builds a small choice dialog.
' Start walks a fixed list of parameter names in order. For each name it reads the default under
' that name's unindexed key and passes it to SaveValue. SaveValue writes the default into seven
' caller-owned dictionaries, all keyed by the string BuildKey composes. Repeated per-block and
' per-layer entries get distinct one-based bracketed keys but share a single default. ShowChoose
' assembles, without showing, a fixed-size form with a message label, a combo box, a hidden toggle
' and a Continue button; SaveMessage appends one ID and detail pair to a message list.
Imports System.Drawing
Imports System.Windows.Forms

Partial Public Class IO

    ''' <summary>
    ''' Each call wraps the pair in its own new one-entry SortedList and appends it, so the list
    ''' keeps messages in call order and can hold the same Obj_ID more than once. A null Obj_ID
    ''' makes SortedList.Add throw before anything is appended.
    ''' </summary>
    Sub SaveMessage(ByVal Obj_ID As String, _
    ByVal Obj_Detail As String, _
    ByRef Obj_Message As List(Of SortedList))
        Dim Msg As New SortedList
        Msg.Add(Obj_ID, Obj_Detail)
        Obj_Message.Add(Msg)
    End Sub

    ''' <summary>
    ''' Writes a default into every parameter slot for File_ID, in a fixed order, one SaveValue call
    ''' per slot. The seven dictionaries are filled in place, and existing entries under the same
    ''' keys are overwritten. If a name is missing from DefaultValue, the Item getter throws
    ''' KeyNotFoundException and the run stops partway, leaving the slots before it already written.
    ''' </summary>
    Public Function Start(ByVal File_ID As String, _
    ByRef ParameterID As Dictionary(Of String, String), _
    ByRef Value As Dictionary(Of String, String), _
    ByRef BackupValue As Dictionary(Of String, String), _
    ByRef Modified As Dictionary(Of String, Boolean), _
    ByRef Optimize As Dictionary(Of String, Boolean), _
    ByRef Verify As Dictionary(Of String, Boolean), _
    ByRef ShowWarn As Dictionary(Of String, Boolean), _
    ByVal DefaultValue As Dictionary(Of String, String)) _
    As List(Of SortedList)

        Dim ErrMsg As New List(Of SortedList)

        'Title------------------------------------------------------------------------
        SaveValue(File_ID, "TITLE", DefaultValue.Item(BuildKey(File_ID, "TITLE")), _
                        ParameterID, Value, BackupValue, _
                        Modified, Optimize, Verify, ShowWarn)

        'Name-------------------------------------------------------------------------
        SaveValue(File_ID, "NAME", DefaultValue.Item(BuildKey(File_ID, "NAME")), _
                        ParameterID, Value, BackupValue, _
                        Modified, Optimize, Verify, ShowWarn)

        'Site Location----------------------------------------------------------------
        SaveValue(File_ID, "PLACE", DefaultValue.Item(BuildKey(File_ID, "PLACE")), _
                        ParameterID, Value, BackupValue, _
                        Modified, Optimize, Verify, ShowWarn)
        ' Unindexed entries like these pass no count or field, so the key is File_ID with ";" and
        ' the name inserted before its last character; e.g. File_ID "(A)" gives "(A;DEGLAT)".
        SaveValue(File_ID, "DEGLAT", DefaultValue.Item(BuildKey(File_ID, "DEGLAT")), _
                        ParameterID, Value, BackupValue, _
                        Modified, Optimize, Verify, ShowWarn)
        SaveValue(File_ID, "DEGLON", DefaultValue.Item(BuildKey(File_ID, "DEGLON")), _
                        ParameterID, Value, BackupValue, _
                        Modified, Optimize, Verify, ShowWarn)

        'Climate Forcing Measured-----------------------------------------------------
        SaveValue(File_ID, "ZRFM", DefaultValue.Item(BuildKey(File_ID, "ZRFM")), _
                        ParameterID, Value, BackupValue, _
                        Modified, Optimize, Verify, ShowWarn)

        'Climate Forcing Height------------------------------------------------------
        SaveValue(File_ID, "ZRFH", DefaultValue.Item(BuildKey(File_ID, "ZRFH")), _
                        ParameterID, Value, BackupValue, _
                        Modified, Optimize, Verify, ShowWarn)

        'Momentum Forcing Height------------------------------------------------------
        SaveValue(File_ID, "ZBLD", DefaultValue.Item(BuildKey(File_ID, "ZBLD")), _
                        ParameterID, Value, BackupValue, _
                        Modified, Optimize, Verify, ShowWarn)

        'Greater Catchement-----------------------------------------------------------
        SaveValue(File_ID, "GC", DefaultValue.Item(BuildKey(File_ID, "GC")), _
                        ParameterID, Value, BackupValue, _
                        Modified, Optimize, Verify, ShowWarn)

        'ILW--------------------------------------------------------------------------
        SaveValue(File_ID, "ILW", DefaultValue.Item(BuildKey(File_ID, "ILW")), _
                        ParameterID, Value, BackupValue, _
                        Modified, Optimize, Verify, ShowWarn)

        'Grid Definition--------------------------------------------------------------
        SaveValue(File_ID, "GRID", DefaultValue.Item(BuildKey(File_ID, "GRID")), _
                        ParameterID, Value, BackupValue, _
                        Modified, Optimize, Verify, ShowWarn)

        'GRU -------------------------------------------------------------------
        For m = 0 To 0
            'GRU -------------------------------------------------------------------
            SaveValue(File_ID, "GRU", DefaultValue.Item(BuildKey(File_ID, "GRU")), _
                        ParameterID, Value, BackupValue, _
                        Modified, Optimize, Verify, ShowWarn, m)

            'Fractional coverage of GRU in grid cell------------------------------------------------
            For k = 0 To 4
                ' The block loop runs once with m = 0, so every indexed key carries block 1. With
                ' k running 0 to 4, FCAN gets five keys from "[1:1]" to "[1:5]", each inserted
                ' before the base key's last character. All five take the single default stored
                ' under the unindexed FCAN key.
                SaveValue(File_ID, "FCAN", DefaultValue.Item(BuildKey(File_ID, "FCAN")), _
                        ParameterID, Value, BackupValue, _
                        Modified, Optimize, Verify, ShowWarn, m, k)
            Next

            'log of roughness length-------------------------------------------------------------
            For k = 0 To 4
                SaveValue(File_ID, "LNZ0", DefaultValue.Item(BuildKey(File_ID, "LNZ0")), _
                        ParameterID, Value, BackupValue, _
                        Modified, Optimize, Verify, ShowWarn, m, k)
            Next

            'Snow Albedo Vis Canopy----------------------------------------------------------------
            For k = 0 To 4
                SaveValue(File_ID, "ALVC", DefaultValue.Item(BuildKey(File_ID, "ALVC")), _
                        ParameterID, Value, BackupValue, _
                        Modified, Optimize, Verify, ShowWarn, m, k)
            Next

            'Snow Albedo IR Canopy------------------------------------------------------------------
            For k = 0 To 4
                SaveValue(File_ID, "ALIC", DefaultValue.Item(BuildKey(File_ID, "ALIC")), _
                        ParameterID, Value, BackupValue, _
                        Modified, Optimize, Verify, ShowWarn, m, k)
            Next

            'Multiplier for max storage of liquid water on veg-------------------------------------
            For k = 0 To 3
                ' From here the canopy entries run k from 0 to 3, giving four slots each ([1:1] to
                ' [1:4]), one fewer than the five-slot FCAN to ALIC groups above. Changing a loop
                ' bound changes which keys exist in every dictionary.
                SaveValue(File_ID, "LAMX", DefaultValue.Item(BuildKey(File_ID, "LAMX")), _
                        ParameterID, Value, BackupValue, _
                        Modified, Optimize, Verify, ShowWarn, m, k)
            Next

            'min storage of liquid water on vegetation as a multiple of LAI------------------------
            For k = 0 To 3
                SaveValue(File_ID, "LAMN", DefaultValue.Item(BuildKey(File_ID, "LAMN")), _
                        ParameterID, Value, BackupValue, _
                        Modified, Optimize, Verify, ShowWarn, m, k)
            Next

            'Multiplier for canopy transmissivity-------------------------------------------------
            For k = 0 To 3
                SaveValue(File_ID, "CMAS", DefaultValue.Item(BuildKey(File_ID, "CMAS")), _
                        ParameterID, Value, BackupValue, _
                        Modified, Optimize, Verify, ShowWarn, m, k)
            Next

            'Min resistance for max transpiration rate as multiple of LAI-------------------------
            For k = 0 To 3
                SaveValue(File_ID, "ROOT", DefaultValue.Item(BuildKey(File_ID, "ROOT")), _
                        ParameterID, Value, BackupValue, _
                        Modified, Optimize, Verify, ShowWarn, m, k)
            Next

            'Air temperature when undercanopy global solar radiation is 50% of known open---------
            For k = 0 To 3
                SaveValue(File_ID, "QA50", DefaultValue.Item(BuildKey(File_ID, "QA50")), _
                        ParameterID, Value, BackupValue, _
                        Modified, Optimize, Verify, ShowWarn, m, k)
            Next

            'Rs increase with soil moisture deficit as (rs/rsmin)^n-------------------------------
            For k = 0 To 3
                SaveValue(File_ID, "RSMN", DefaultValue.Item(BuildKey(File_ID, "RSMN")), _
                        ParameterID, Value, BackupValue, _
                        Modified, Optimize, Verify, ShowWarn, m, k)
            Next

            'Veg pressure deficit at which drop in SHC starts with another vapor model------------
            For k = 0 To 3
                SaveValue(File_ID, "VPDA", DefaultValue.Item(BuildKey(File_ID, "VPDA")), _
                        ParameterID, Value, BackupValue, _
                        Modified, Optimize, Verify, ShowWarn, m, k)
            Next

            'Veg pressure deficit above which SHC drops as exp(-VPDA/VPDB)------------------------
            For k = 0 To 3
                SaveValue(File_ID, "VPDB", DefaultValue.Item(BuildKey(File_ID, "VPDB")), _
                        ParameterID, Value, BackupValue, _
                        Modified, Optimize, Verify, ShowWarn, m, k)
            Next

            ' PSGA and PSGB follow the same four-slot pattern, with keys [1:1] through [1:4].
            For k = 0 To 3
                SaveValue(File_ID, "PSGA", DefaultValue.Item(BuildKey(File_ID, "PSGA")), _
                        ParameterID, Value, BackupValue, _
                        Modified, Optimize, Verify, ShowWarn, m, k)
            Next

            For k = 0 To 3
                SaveValue(File_ID, "PSGB", DefaultValue.Item(BuildKey(File_ID, "PSGB")), _
                        ParameterID, Value, BackupValue, _
                        Modified, Optimize, Verify, ShowWarn, m, k)
            Next

            'Drainage parameter-------------------------------------------------------------------
            SaveValue(File_ID, "DRN", DefaultValue.Item(BuildKey(File_ID, "DRN")), _
                        ParameterID, Value, BackupValue, _
                        Modified, Optimize, Verify, ShowWarn, m)

            'Soil depth--------------------------------------------------------------------------
            SaveValue(File_ID, "SDEP", DefaultValue.Item(BuildKey(File_ID, "SDEP")), _
                        ParameterID, Value, BackupValue, _
                        Modified, Optimize, Verify, ShowWarn, m)

            'Soil roughness----------------------------------------------------------------------
            SaveValue(File_ID, "FARE", DefaultValue.Item(BuildKey(File_ID, "FARE")), _
                        ParameterID, Value, BackupValue, _
                        Modified, Optimize, Verify, ShowWarn, m)

            'drainage density--------------------------------------------------------------------
            SaveValue(File_ID, "DDEN", DefaultValue.Item(BuildKey(File_ID, "DDEN")), _
                        ParameterID, Value, BackupValue, _
                        Modified, Optimize, Verify, ShowWarn, m)

            'Hillslope Surface Gradient----------------------------------------------------------
            SaveValue(File_ID, "XSLP", DefaultValue.Item(BuildKey(File_ID, "XSLP")), _
                        ParameterID, Value, BackupValue, _
                        Modified, Optimize, Verify, ShowWarn, m)

            ' Per-block single values like this one pass only m, so BuildKey adds "[1]" with no
            ' field part; e.g. "(A)" gives "(A;GRKF[1])".
            SaveValue(File_ID, "GRKF", DefaultValue.Item(BuildKey(File_ID, "GRKF")), _
                        ParameterID, Value, BackupValue, _
                        Modified, Optimize, Verify, ShowWarn, m)

            SaveValue(File_ID, "WFSF", DefaultValue.Item(BuildKey(File_ID, "WFSF")), _
                        ParameterID, Value, BackupValue, _
                        Modified, Optimize, Verify, ShowWarn, m)

            SaveValue(File_ID, "WFCI", DefaultValue.Item(BuildKey(File_ID, "WFCI")), _
                        ParameterID, Value, BackupValue, _
                        Modified, Optimize, Verify, ShowWarn, m)

            'SoilTexture--------------------------------------------------------------------------
            For p = 0 To 2
                ' Layered entries run p from 0 to 2, giving three keys per name: [1:1], [1:2] and
                ' [1:3].
                SaveValue(File_ID, "SAND", DefaultValue.Item(BuildKey(File_ID, "SAND")), _
                        ParameterID, Value, BackupValue, _
                        Modified, Optimize, Verify, ShowWarn, m, p)
            Next

            'Clay content-------------------------------------------------------------------------
            For p = 0 To 2
                SaveValue(File_ID, "CLAY", DefaultValue.Item(BuildKey(File_ID, "CLAY")), _
                        ParameterID, Value, BackupValue, _
                        Modified, Optimize, Verify, ShowWarn, m, p)
            Next

            'Organic Matter----------------------------------------------------------------------
            For p = 0 To 2
                SaveValue(File_ID, "ORGM", DefaultValue.Item(BuildKey(File_ID, "ORGM")), _
                        ParameterID, Value, BackupValue, _
                        Modified, Optimize, Verify, ShowWarn, m, p)
            Next

            'Thermal capacity from bulk density---------------------------------------------------
            For p = 0 To 2
                SaveValue(File_ID, "TBAR", DefaultValue.Item(BuildKey(File_ID, "TBAR")), _
                        ParameterID, Value, BackupValue, _
                        Modified, Optimize, Verify, ShowWarn, m, p)
            Next

            ' TCAN sits among the three-layer entries, but it is stored once per block as "[1]".
            SaveValue(File_ID, "TCAN", DefaultValue.Item(BuildKey(File_ID, "TCAN")), _
                        ParameterID, Value, BackupValue, _
                        Modified, Optimize, Verify, ShowWarn, m)

            'Snow thermal capacity----------------------------------------------------------------
            SaveValue(File_ID, "TSNO", DefaultValue.Item(BuildKey(File_ID, "TSNO")), _
                        ParameterID, Value, BackupValue, _
                        Modified, Optimize, Verify, ShowWarn, m)

            'Pond thermal capacity----------------------------------------------------------------
            SaveValue(File_ID, "TPND", DefaultValue.Item(BuildKey(File_ID, "TPND")), _
                        ParameterID, Value, BackupValue, _
                        Modified, Optimize, Verify, ShowWarn, m)

            'Thermal conductivities from bulk density---------------------------------------------
            For p = 0 To 2
                ' THLQ and THIC repeat the three-layer pattern, each with its own loop and keys
                ' [1:1] to [1:3].
                SaveValue(File_ID, "THLQ", DefaultValue.Item(BuildKey(File_ID, "THLQ")), _
                        ParameterID, Value, BackupValue, _
                        Modified, Optimize, Verify, ShowWarn, m, p)
            Next

            For p = 0 To 2
                SaveValue(File_ID, "THIC", DefaultValue.Item(BuildKey(File_ID, "THIC")), _
                        ParameterID, Value, BackupValue, _
                        Modified, Optimize, Verify, ShowWarn, m, p)
            Next

            'Pond storage-------------------------------------------------------------------------
            SaveValue(File_ID, "ZPND", DefaultValue.Item(BuildKey(File_ID, "ZPND")), _
                        ParameterID, Value, BackupValue, _
                        Modified, Optimize, Verify, ShowWarn, m)

            SaveValue(File_ID, "RCAN", DefaultValue.Item(BuildKey(File_ID, "RCAN")), _
                        ParameterID, Value, BackupValue, _
                        Modified, Optimize, Verify, ShowWarn, m)

            'Snow storage-------------------------------------------------------------------------
            SaveValue(File_ID, "SCAN", DefaultValue.Item(BuildKey(File_ID, "SCAN")), _
                        ParameterID, Value, BackupValue, _
                        Modified, Optimize, Verify, ShowWarn, m)

            'Snow Depth---------------------------------------------------------------------------
            SaveValue(File_ID, "SNO", DefaultValue.Item(BuildKey(File_ID, "SNO")), _
                        ParameterID, Value, BackupValue, _
                        Modified, Optimize, Verify, ShowWarn, m)

            'Snow Albedo--------------------------------------------------------------------------
            SaveValue(File_ID, "ALBS", DefaultValue.Item(BuildKey(File_ID, "ALBS")), _
                        ParameterID, Value, BackupValue, _
                        Modified, Optimize, Verify, ShowWarn, m)

            'Snow Density-------------------------------------------------------------------------
            SaveValue(File_ID, "RHOS", DefaultValue.Item(BuildKey(File_ID, "RHOS")), _
                        ParameterID, Value, BackupValue, _
                        Modified, Optimize, Verify, ShowWarn, m)

            'GRO ---------------------------------------------------------------------------------
            SaveValue(File_ID, "GRO", DefaultValue.Item(BuildKey(File_ID, "GRO")), _
                        ParameterID, Value, BackupValue, _
                        Modified, Optimize, Verify, ShowWarn, m)

        Next


        'Hourly Start Day-----------------------------------------------------------------------
        SaveValue(File_ID, "HourlyStartDay", DefaultValue.Item(BuildKey(File_ID, "HourlyStartDay")), _
                        ParameterID, Value, BackupValue, _
                        Modified, Optimize, Verify, ShowWarn)

        'Hourly Stop Day----------------------------------------------------------------------
        SaveValue(File_ID, "HourlyStopDay", DefaultValue.Item(BuildKey(File_ID, "HourlyStopDay")), _
                        ParameterID, Value, BackupValue, _
                        Modified, Optimize, Verify, ShowWarn)

        'Daily Start Day----------------------------------------------------------------------
        SaveValue(File_ID, "DailyStartDay", DefaultValue.Item(BuildKey(File_ID, "DailyStartDay")), _
                        ParameterID, Value, BackupValue, _
                        Modified, Optimize, Verify, ShowWarn)


        'Daily Stop Day-----------------------------------------------------------------------
        SaveValue(File_ID, "DailyStopDay", DefaultValue.Item(BuildKey(File_ID, "DailyStopDay")), _
                        ParameterID, Value, BackupValue, _
                        Modified, Optimize, Verify, ShowWarn)

        'Simulation Start Day-----------------------------------------------------------------
        SaveValue(File_ID, "SimStartDay", DefaultValue.Item(BuildKey(File_ID, "SimStartDay")), _
                        ParameterID, Value, BackupValue, _
                        Modified, Optimize, Verify, ShowWarn)

        'Simulation Stop Day------------------------------------------------------------------
        SaveValue(File_ID, "SimStopDay", DefaultValue.Item(BuildKey(File_ID, "SimStopDay")), _
                        ParameterID, Value, BackupValue, _
                        Modified, Optimize, Verify, ShowWarn)

        'Hourly Start Year--------------------------------------------------------------------
        SaveValue(File_ID, "HourlyStartYear", DefaultValue.Item(BuildKey(File_ID, "HourlyStartYear")), _
                        ParameterID, Value, BackupValue, _
                        Modified, Optimize, Verify, ShowWarn)

        'Hourly Stop Year---------------------------------------------------------------------
        SaveValue(File_ID, "HourlyStopYear", DefaultValue.Item(BuildKey(File_ID, "HourlyStopYear")), _
                        ParameterID, Value, BackupValue, _
                        Modified, Optimize, Verify, ShowWarn)

        'Daily Start Year---------------------------------------------------------------------
        SaveValue(File_ID, "DailyStartYear", DefaultValue.Item(BuildKey(File_ID, "DailyStartYear")), _
                        ParameterID, Value, BackupValue, _
                        Modified, Optimize, Verify, ShowWarn)

        'Daily Stop Year----------------------------------------------------------------------
        SaveValue(File_ID, "DailyStopYear", DefaultValue.Item(BuildKey(File_ID, "DailyStopYear")), _
                        ParameterID, Value, BackupValue, _
                        Modified, Optimize, Verify, ShowWarn)

        'Simulation Start Year----------------------------------------------------------------
        SaveValue(File_ID, "SimStartYear", DefaultValue.Item(BuildKey(File_ID, "SimStartYear")), _
                        ParameterID, Value, BackupValue, _
                        Modified, Optimize, Verify, ShowWarn)

        'Simulation Stop Year-----------------------------------------------------------------
        SaveValue(File_ID, "SimStopYear", DefaultValue.Item(BuildKey(File_ID, "SimStopYear")), _
                        ParameterID, Value, BackupValue, _
                        Modified, Optimize, Verify, ShowWarn)

        'Metronc Start Hour-----------------------------------------------------------------
        SaveValue(File_ID, "MetStartHour", DefaultValue.Item(BuildKey(File_ID, "MetStartHour")), _
                        ParameterID, Value, BackupValue, _
                        Modified, Optimize, Verify, ShowWarn)

        'Metronc Start Minute---------------------------------------------------------------
        SaveValue(File_ID, "MetStartMin", DefaultValue.Item(BuildKey(File_ID, "MetStartMin")), _
                        ParameterID, Value, BackupValue, _
                        Modified, Optimize, Verify, ShowWarn)

        'Metronc Start Day-----------------------------------------------------------------
        SaveValue(File_ID, "MetStartDay", DefaultValue.Item(BuildKey(File_ID, "MetStartDay")), _
                        ParameterID, Value, BackupValue, _
                        Modified, Optimize, Verify, ShowWarn)

        'Metronc Start Year-----------------------------------------------------------------
        SaveValue(File_ID, "MetStartYear", DefaultValue.Item(BuildKey(File_ID, "MetStartYear")), _
                        ParameterID, Value, BackupValue, _
                        Modified, Optimize, Verify, ShowWarn)

        ' Callers receive the list in the same List(Of SortedList) shape that SaveMessage appends
        ' to.
        Return ErrMsg

    End Function

    ''' <summary>
    ''' Composes the dictionary key for one parameter. First ";" and the name are inserted before
    ''' File_ID's final character; then a one-based bracketed index may be inserted before the final
    ''' character in the same way. Counts and fields are passed zero-based and written plus one.
    ''' File_ID needs at least one character, because an empty string gives insert position -1 and
    ''' Insert throws.
    ''' </summary>
    Public Function BuildKey _
        (ByVal File_ID As String, _
         ByVal Obj_ID As String, _
         Optional ByVal Obj_Count As Integer = -1, _
         Optional ByVal Obj_Field As Integer = -1) _
    As String

        ' Inserting at Length - 1 keeps File_ID's last character at the end; e.g. "(A)" with
        ' "SAND" becomes "(A;SAND)".
        BuildKey = File_ID.Insert(File_ID.Length - 1, ";" & Obj_ID)
        ' With both indices given, "[count:field]" is added; e.g. Obj_Count 0 and Obj_Field 2 turn
        ' "(A;SAND)" into "(A;SAND[1:3])". A field passed without a count (Obj_Count -1) matches
        ' neither branch, so the result equals the unindexed key.
        If Obj_Count > -1 And Obj_Field > -1 Then
            BuildKey = BuildKey.Insert(BuildKey.Length - 1, ("[" + (Obj_Count + 1).ToString + ":" + (Obj_Field + 1).ToString + "]"))
        ElseIf Obj_Count > -1 Then
            ' With only a count, "[count]" is added; e.g. Obj_Count 0 turns "(A;GRU)" into
            ' "(A;GRU[1])".
            BuildKey = BuildKey.Insert(BuildKey.Length - 1, ("[" + (Obj_Count + 1).ToString + "]"))
        End If

    End Function

    ''' <summary>
    ''' Registers one parameter slot by writing the same key into all seven dictionaries. The Item
    ''' setter creates or overwrites each entry, so calling again for the same slot resets it
    ''' instead of throwing. BuildKey runs once per dictionary with identical arguments, so every
    ''' write lands on the same key.
    ''' </summary>
    Public Sub SaveValue _
        (ByVal File_ID As String, _
         ByVal Obj_ID As String, _
         ByVal Obj_Value As String, _
         ByRef ParameterID As Dictionary(Of String, String), _
         ByRef Value As Dictionary(Of String, String), _
         ByRef BackupValue As Dictionary(Of String, String), _
         ByRef Modified As Dictionary(Of String, Boolean), _
         ByRef Optimize As Dictionary(Of String, Boolean), _
         ByRef Verify As Dictionary(Of String, Boolean), _
         ByRef ShowWarn As Dictionary(Of String, Boolean), _
         Optional ByVal Obj_Count As Integer = -1, _
         Optional ByVal Obj_Field As Integer = -1)

        ' ParameterID maps the indexed key to the base key with no bracket suffix, so every slot
        ' of one parameter points at the same ID; e.g. "(A;FCAN[1:5])" maps to "(A;FCAN)". That
        ' base key is the same one Start uses to look up the default.
        ParameterID.Item(BuildKey(File_ID, Obj_ID, Obj_Count, Obj_Field)) = _
                            File_ID.Insert(File_ID.Length - 1, ";" & Obj_ID)
        ' Value and BackupValue receive the same string, so a freshly registered slot holds a
        ' backup copy equal to its current value.
        Value.Item(BuildKey(File_ID, Obj_ID, Obj_Count, Obj_Field)) = Obj_Value
        BackupValue.Item(BuildKey(File_ID, Obj_ID, Obj_Count, Obj_Field)) = Obj_Value
        ' Modified, Optimize, Verify and ShowWarn are all set True for every slot, including slots
        ' re-registered over existing entries.
        Modified.Item(BuildKey(File_ID, Obj_ID, Obj_Count, Obj_Field)) = True
        Optimize.Item(BuildKey(File_ID, Obj_ID, Obj_Count, Obj_Field)) = True
        Verify.Item(BuildKey(File_ID, Obj_ID, Obj_Count, Obj_Field)) = True
        ShowWarn.Item(BuildKey(File_ID, Obj_ID, Obj_Count, Obj_Field)) = True

    End Sub

    ''' <summary>
    ''' Builds and returns a configured form without showing it, so the caller decides when and how
    ''' to display it. No combo box items or message text are set here. Clicking Continue runs
    ''' On_Click, and clicking Remove All runs On_Remove, so every form built this way carries both
    ''' handlers.
    ''' </summary>
    Public Function ShowChoose() As Form

        Dim Box_Choose As ComboBox
        Dim Box_Message As Label
        Dim Cmd_Continue As Button
        Dim Lbl_Info As Label
        Dim Opt_RemoveAll As CheckBox
        Dim Split_Container As SplitContainer
        ' Top_Panel holds the message label and the combo box; Cmd_Panel holds the info label and
        ' the two buttons.
        Dim Cmd_Panel, Top_Panel As TableLayoutPanel

        'Build Dialog Window--------------------------------------------------------------
        ShowChoose = New Form
        With ShowChoose
            Lbl_Info = New Label
            With Lbl_Info
                .Dock = DockStyle.Fill
                .Text = "Click Continue to close this dialog."
                .TextAlign = ContentAlignment.MiddleLeft
            End With

            Cmd_Continue = New Button
            With Cmd_Continue
                .Dock = DockStyle.Fill
                .Text = "Continue"
                AddHandler .Click, AddressOf On_Click
            End With

            Opt_RemoveAll = New CheckBox
            With Opt_RemoveAll
                ' Button appearance makes the check box draw as a toggle button that stays pressed
                ' while checked. It starts hidden, so it appears only if other code sets Visible.
                ' Its Name lets it be found among the form's controls by that string.
                .Appearance = Appearance.Button
                .Dock = DockStyle.Fill
                .Name = "Opt_RemoveAll"
                .Text = "Remove All"
                .TextAlign = ContentAlignment.MiddleCenter
                .Visible = False
                AddHandler .Click, AddressOf On_Remove
            End With

            Box_Choose = New ComboBox
            With Box_Choose
                ' Suggestions come from the combo box's own Items, which this method leaves empty.
                .AutoCompleteMode = AutoCompleteMode.SuggestAppend
                .AutoCompleteSource = AutoCompleteSource.ListItems
                .Dock = DockStyle.Fill
                .FormattingEnabled = True
                ' Box_Choose and Box_Message are named so they can be looked up among the form's
                ' controls after it is returned.
                .Name = "Box_Choose"
            End With

            Box_Message = New Label
            With Box_Message
                .Dock = DockStyle.Fill
                .Name = "Box_Message"
            End With

            Top_Panel = New TableLayoutPanel
            With Top_Panel
                ' The span is recorded for Box_Message before the label is added; once it is
                ' placed at column 0, row 0, it stretches across all three columns.
                .SetColumnSpan(Box_Message, 3)
                .ColumnCount = 3
                With .ColumnStyles
                    ' The three columns are 170 px fixed, the remaining width, and 20 px fixed.
                    ' The combo box goes in the middle one, so it grows with the panel while
                    ' keeping both margins.
                    .Add(New ColumnStyle(SizeType.Absolute, 170))
                    .Add(New ColumnStyle(SizeType.Percent, 100))
                    .Add(New ColumnStyle(SizeType.Absolute, 20))
                End With
                With .Controls
                    .Add(Box_Message, 0, 0)
                    ' Column 1, row 2 places the combo box in the 23 px row, below the 32 px
                    ' message row and a 3 px gap. The last row takes whatever height is left.
                    .Add(Box_Choose, 1, 2)
                End With
                .Dock = DockStyle.Fill
                .Name = "Top_Panel"
                .RowCount = 4
                With .RowStyles
                    .Add(New RowStyle(SizeType.Absolute, 32))
                    .Add(New RowStyle(SizeType.Absolute, 3))
                    .Add(New RowStyle(SizeType.Absolute, 23))
                    .Add(New RowStyle(SizeType.Percent, 100))
                End With
            End With

            Cmd_Panel = New TableLayoutPanel
            With Cmd_Panel
                .ColumnCount = 3
                With .ColumnStyles
                    .Add(New ColumnStyle(SizeType.Percent, 100))
                    ' The info label takes the spare width, while two 100 px columns hold Remove
                    ' All and Continue, keeping the buttons at the right edge.
                    .Add(New ColumnStyle(SizeType.Absolute, 100))
                    .Add(New ColumnStyle(SizeType.Absolute, 100))
                End With
                With .Controls
                    .Add(Lbl_Info, 0, 0)
                    .Add(Opt_RemoveAll, 1, 0)
                    .Add(Cmd_Continue, 2, 0)
                End With
                .Dock = DockStyle.Fill
                .Name = "Cmd_Panel"
                .RowCount = 1
                .RowStyles.Add(New RowStyle(SizeType.Percent, 100))
            End With

            ' Horizontal orientation stacks Panel1 above Panel2. The white upper panel holds the
            ' message and choice, and the grey lower panel holds the command row. Panel2 is fixed
            ' and the splitter is locked, so the user cannot drag it.
            Split_Container = New SplitContainer
            With Split_Container
                .BackColor = SystemColors.Control
                .Dock = DockStyle.Fill
                .FixedPanel = FixedPanel.Panel2
                .IsSplitterFixed = True
                .Name = "Container"
                .Orientation = Orientation.Horizontal
                With .Panel1
                    .BackColor = SystemColors.Window
                    .Controls.Add(Top_Panel)
                    .Padding = New Padding(5, 9, 5, 8)
                End With
                With .Panel2
                    .BackColor = SystemColors.Control
                    .Controls.Add(Cmd_Panel)
                    .Padding = New Padding(5)
                End With
                ' Panel2 keeps at least 40 px. The splitter sits 85 px from the top and is 2 px
                ' thick, leaving the rest of the 153 px window height, minus borders, to the
                ' button row.
                .Panel2MinSize = 40
                .SplitterDistance = 85
                .SplitterWidth = 2
            End With

            .Controls.Add(Split_Container)
            ' A FixedSingle border, no maximize or minimize box, and a hidden size grip keep the
            ' window at 520 by 153. It opens centred on the screen and does not appear in the
            ' taskbar.
            .FormBorderStyle = FormBorderStyle.FixedSingle
            .MaximizeBox = False
            .MinimizeBox = False
            .Text = "ParaMESH"
            .ShowInTaskbar = False
            .Size = New Size(520, 153)
            .SizeGripStyle = SizeGripStyle.Hide
            .StartPosition = FormStartPosition.CenterScreen
        End With

    End Function

End Class
