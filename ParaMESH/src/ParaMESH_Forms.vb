''' <summary>
''' Wires the ParaMESH editing forms to the loaded parameter files and handles editing events on
''' their text boxes. SetClassic and SetGRU look up file keys through File.IndexOfKey and pass each
''' control, with its parameter name, to SetLabel, SetTextBox or SetButton. Those methods build a
''' composite key, set the text and enabled state, and name each accepted text box after its field.
''' The event handlers later read that name: entering a box may open a ParaMESH_Tool details window,
''' hovering or focus bolds its font, and pressing Enter or leaving the box saves through SetValue
''' and then calls RefreshForms to repopulate the open editors. All forms share the module-level
''' tooltip list and font dictionary, which fill on enter or hover and empty on lost focus or mouse
''' leave.
''' </summary>
Module ParaMESH_Forms
    ''' <summary>
    ''' Holds the tooltip windows opened by On_Enter. On_LostFocus disposes every one and clears the
    ''' list, so only windows opened since the last lost focus are held here.
    ''' </summary>
    Private Forms_Tool As New List(Of ParaMESH_Tool) 'tool tip form
    ''' <summary>
    ''' Keyed by text box. An entry means the box is currently bold, and its value is the font to
    ''' restore. On_GotFocus skips a box already present, so repeated hover or focus never stacks
    ''' bold fonts or loses the original.
    ''' </summary>
    Private Fonts_Regular As New Dictionary(Of TextBox, Font) 'font shown before bold

    ''' <summary>
    ''' Sets up the main parameter form for the current environment. It looks up the file keys
    ''' first, then gives a context menu to every non-button control, then binds labels, text boxes
    ''' and buttons. The text box step later replaces that menu with its own for each box it
    ''' accepts. A label and a text box that share a name, such as TITLE, read the same parameter,
    ''' so caption and value match.
    ''' </summary>
    Public Sub SetClassic(ByRef Obj_Form As ParaMESH_Classic)
        Dim _EnvironmentID As String = Setting.EnvironmentID

        'store common file names
        Dim File_CLASS As String = File.IndexOfKey(_EnvironmentID, "MESH_parameters_CLASS.ini")
        Dim File_hydrology As String = File.IndexOfKey(_EnvironmentID, "MESH_parameters_hydrology.ini")
        Dim File_run_options As String = File.IndexOfKey(_EnvironmentID, "MESH_input_run_options.ini")
        Dim File_soil As String = File.IndexOfKey(_EnvironmentID, "MESH_input_soil_levels.txt")

        Dim ContextMenu As New ParaMESH_Menu 'store ContextMenuStrip in new object
        With Obj_Form
            'add context menu to text boxes
            For Each _Control As Control In .Controls
                If TypeOf (_Control) IsNot Button Then 'buttons limited use
                    ' All these controls share the strip of this one ParaMESH_Menu instance.
                    _Control.ContextMenuStrip = ContextMenu.Ext_ContextMenu
                End If
            Next _Control

            'labels
            SetLabel(.Lbl_TITLE, "TITLE", File_CLASS)
            SetLabel(.Lbl_NAME, "NAME", File_CLASS)
            SetLabel(.Lbl_PLACE, "PLACE", File_CLASS)
            SetLabel(.Lbl_DEGLAT, "DEGLAT", File_CLASS)
            SetLabel(.Lbl_DEGLON, "DEGLON", File_CLASS)
            SetLabel(.Lbl_ZRFM, "ZRFM", File_CLASS)
            SetLabel(.Lbl_ZRFH, "ZRFH", File_CLASS)
            SetLabel(.Lbl_ZBLD, "ZBLD", File_CLASS)
            SetLabel(.Lbl_GC, "GC", File_CLASS)
            SetLabel(.Lbl_ILW, "ILW", File_CLASS)
            SetLabel(.Lbl_GRID, "GRID", File_CLASS)
            SetLabel(.Lbl_DIRECTORY, "DIRECTORY", File_run_options)
            ' One WF_R2 label names the five hydrology boxes WF_R2[1] to WF_R2[5] bound below.
            SetLabel(.Lbl_WF_R2, "WF_R2", File_hydrology)
            SetLabel(.Lbl_SOIL_DEPTH1, "SOIL_DEPTH1", File_soil)
            SetLabel(.Lbl_SOIL_DEPTH2, "SOIL_DEPTH2", File_soil)
            SetLabel(.Lbl_SOIL_DEPTH3, "SOIL_DEPTH3", File_soil)
            SetLabel(.Lbl_SOIL_DEPTH4, "SOIL_DEPTH4", File_soil)
            SetLabel(.Lbl_SOIL_DEPTH5, "SOIL_DEPTH5", File_soil)
            SetLabel(.Lbl_SOIL_DEPTH6, "SOIL_DEPTH6", File_soil)

            'textboxes
            SetTextBox(.Box_TITLE, "TITLE", File_CLASS)
            SetTextBox(.Box_NAME, "NAME", File_CLASS)
            SetTextBox(.Box_PLACE, "PLACE", File_CLASS)
            SetTextBox(.Box_DEGLAT, "DEGLAT", File_CLASS)
            SetTextBox(.Box_DEGLON, "DEGLON", File_CLASS)
            SetTextBox(.Box_ZRFM, "ZRFM", File_CLASS)
            SetTextBox(.Box_ZRFH, "ZRFH", File_CLASS)
            SetTextBox(.Box_ZBLD, "ZBLD", File_CLASS)
            SetTextBox(.Box_GC, "GC", File_CLASS)
            SetTextBox(.Box_ILW, "ILW", File_CLASS)
            SetTextBox(.Box_GRID, "GRID", File_CLASS)
            SetTextBox(.Box_MetStartHour, "MetStartHour", File_CLASS)
            SetTextBox(.Box_MetStartMin, "MetStartMin", File_CLASS)
            SetTextBox(.Box_MetStartDay, "MetStartDay", File_CLASS)
            SetTextBox(.Box_MetStartYear, "MetStartYear", File_CLASS)
            SetTextBox(.Box_SIM_STARTHOUR, "SIM_STARTHOUR", File_run_options)
            SetTextBox(.Box_SIM_STARTMIN, "SIM_STARTMIN", File_run_options)
            SetTextBox(.Box_SIM_STARTDAY, "SIM_STARTDAY", File_run_options)
            SetTextBox(.Box_SIM_STARTYEAR, "SIM_STARTYEAR", File_run_options)
            SetTextBox(.Box_SIM_STOPHOUR, "SIM_STOPHOUR", File_run_options)
            SetTextBox(.Box_SIM_STOPMIN, "SIM_STOPMIN", File_run_options)
            SetTextBox(.Box_SIM_STOPDAY, "SIM_STOPDAY", File_run_options)
            SetTextBox(.Box_SIM_STOPYEAR, "SIM_STOPYEAR", File_run_options)
            SetTextBox(.Box_DIRECTORY, "DIRECTORY", File_run_options)
            SetTextBox(.Box_WF_R21, "WF_R2[1]", File_hydrology)
            SetTextBox(.Box_WF_R22, "WF_R2[2]", File_hydrology)
            SetTextBox(.Box_WF_R23, "WF_R2[3]", File_hydrology)
            SetTextBox(.Box_WF_R24, "WF_R2[4]", File_hydrology)
            SetTextBox(.Box_WF_R25, "WF_R2[5]", File_hydrology)
            SetTextBox(.Box_SOIL_DEPTH1, "SOIL_DEPTH1", File_soil)
            SetTextBox(.Box_SOIL_DEPTH2, "SOIL_DEPTH2", File_soil)
            SetTextBox(.Box_SOIL_DEPTH3, "SOIL_DEPTH3", File_soil)
            SetTextBox(.Box_SOIL_DEPTH4, "SOIL_DEPTH4", File_soil)
            SetTextBox(.Box_SOIL_DEPTH5, "SOIL_DEPTH5", File_soil)
            SetTextBox(.Box_SOIL_DEPTH6, "SOIL_DEPTH6", File_soil)

            'options
            SetButton(.Cmd_OPTION, "OPTION", File_hydrology)
            SetButton(.Cmd_CONTROL, "CONTROL", File_run_options)
            SetButton(.Cmd_INDEP, "INDEP", File_hydrology)
            SetButton(.Cmd_DEPEN, "DEPEN", File_hydrology)
            SetButton(.Cmd_GRID, "GRID", File_run_options)
        End With
    End Sub

    ''' <summary>
    ''' Sets up a GRU editor form for one GRU index. Per-GRU fields append the index in brackets to
    ''' the parameter name, so for Obj_GRU = 3 the TCAN box is bound to "TCAN[3]". Labels use the
    ''' bare name, and the run-period boxes carry no index.
    ''' </summary>
    Public Sub SetGRU(ByVal Obj_Form As ParaMESH_GRU, ByVal Obj_GRU As Integer)
        Dim _EnvironmentID As String = Setting.EnvironmentID

        'store common file names
        Dim File_CLASS As String = File.IndexOfKey(_EnvironmentID, "MESH_parameters_CLASS.ini")

        Dim ContextMenu As New ParaMESH_Menu 'store ContextMenuStrip in new object
        With Obj_Form
            'add context menu to text boxes
            For Each _Control As Control In .Controls
                If TypeOf (_Control) IsNot Button Then 'buttons limited use
                    _Control.ContextMenuStrip = ContextMenu.Ext_ContextMenu
                End If
            Next _Control

            ' The index is stored on the form before any control is bound.
            Obj_Form.GRU_Store = Obj_GRU 'store GRU index

            'labels
            SetLabel(.Lbl_GRU, "GRU", File_CLASS)
            SetLabel(.Lbl_TCAN, "TCAN", File_CLASS)
            SetLabel(.Lbl_TSNO, "TSNO", File_CLASS)
            SetLabel(.Lbl_TPND, "TPND", File_CLASS)
            SetLabel(.Lbl_ZPND, "ZPND", File_CLASS)
            SetLabel(.Lbl_RCAN, "RCAN", File_CLASS)
            SetLabel(.Lbl_SCAN, "SCAN", File_CLASS)
            SetLabel(.Lbl_SNO, "SNO", File_CLASS)
            SetLabel(.Lbl_ALBS, "ALBS", File_CLASS)
            SetLabel(.Lbl_RHOS, "RHOS", File_CLASS)
            SetLabel(.Lbl_GRO, "GRO", File_CLASS)
            SetLabel(.Lbl_DDEN, "DDEN", File_CLASS)
            SetLabel(.Lbl_XSLP, "XSLP", File_CLASS)
            SetLabel(.Lbl_SDEP, "SDEP", File_CLASS)
            SetLabel(.Lbl_FARE, "FARE", File_CLASS)
            SetLabel(.Lbl_WFSF, "WFSF", File_CLASS)
            SetLabel(.Lbl_DRN, "DRN", File_CLASS)
            SetLabel(.Lbl_GRKF, "GRKF", File_CLASS)
            SetLabel(.Lbl_WFCI, "WFCI", File_CLASS)

            'textboxes
            SetTextBox(.Box_GRU, "GRU[" & Obj_GRU.ToString() & "]", File_CLASS)
            ' These run-period boxes carry no GRU index, so every GRU form edits the same fields.
            SetTextBox(.Box_HourlyStartDay, "HourlyStartDay", File_CLASS)
            SetTextBox(.Box_HourlyStartYear, "HourlyStartYear", File_CLASS)
            SetTextBox(.Box_HourlyStopDay, "HourlyStopDay", File_CLASS)
            SetTextBox(.Box_HourlyStopYear, "HourlyStopYear", File_CLASS)
            SetTextBox(.Box_DailyStartDay, "DailyStartDay", File_CLASS)
            SetTextBox(.Box_DailyStartYear, "DailyStartYear", File_CLASS)
            SetTextBox(.Box_DailyStopDay, "DailyStopDay", File_CLASS)
            SetTextBox(.Box_DailyStopYear, "DailyStopYear", File_CLASS)
            SetTextBox(.Box_SimStartDay, "SimStartDay", File_CLASS)
            SetTextBox(.Box_SimStartYear, "SimStartYear", File_CLASS)
            SetTextBox(.Box_SimStopDay, "SimStopDay", File_CLASS)
            SetTextBox(.Box_SimStopYear, "SimStopYear", File_CLASS)

            SetTextBox(.Box_TCAN, "TCAN[" & Obj_GRU.ToString() & "]", File_CLASS)
            SetTextBox(.Box_TSNO, "TSNO[" & Obj_GRU.ToString() & "]", File_CLASS)
            SetTextBox(.Box_TPND, "TPND[" & Obj_GRU.ToString() & "]", File_CLASS)
            SetTextBox(.Box_ZPND, "ZPND[" & Obj_GRU.ToString() & "]", File_CLASS)
            SetTextBox(.Box_RCAN, "RCAN[" & Obj_GRU.ToString() & "]", File_CLASS)
            SetTextBox(.Box_SCAN, "SCAN[" & Obj_GRU.ToString() & "]", File_CLASS)
            SetTextBox(.Box_SNO, "SNO[" & Obj_GRU.ToString() & "]", File_CLASS)
            SetTextBox(.Box_ALBS, "ALBS[" & Obj_GRU.ToString() & "]", File_CLASS)
            SetTextBox(.Box_RHOS, "RHOS[" & Obj_GRU.ToString() & "]", File_CLASS)
            SetTextBox(.Box_GRO, "GRO[" & Obj_GRU.ToString() & "]", File_CLASS)
            SetTextBox(.Box_DDEN, "DDEN[" & Obj_GRU.ToString() & "]", File_CLASS)
            SetTextBox(.Box_XSLP, "XSLP[" & Obj_GRU.ToString() & "]", File_CLASS)
            SetTextBox(.Box_SDEP, "SDEP[" & Obj_GRU.ToString() & "]", File_CLASS)
            SetTextBox(.Box_FARE, "FARE[" & Obj_GRU.ToString() & "]", File_CLASS)
            SetTextBox(.Box_WFSF, "WFSF[" & Obj_GRU.ToString() & "]", File_CLASS)
            SetTextBox(.Box_DRN, "DRN[" & Obj_GRU.ToString() & "]", File_CLASS)
            SetTextBox(.Box_GRKF, "GRKF[" & Obj_GRU.ToString() & "]", File_CLASS)
            SetTextBox(.Box_WFCI, "WFCI[" & Obj_GRU.ToString() & "]", File_CLASS)

            'options
            SetButton(.Cmd_FCAN, "FCAN", File_CLASS)
            SetButton(.Cmd_LNZ0, "LNZ0", File_CLASS)
            SetButton(.Cmd_ALVC, "ALVC", File_CLASS)
            SetButton(.Cmd_ALIC, "ALIC", File_CLASS)
            SetButton(.Cmd_LAMX, "LAMX", File_CLASS)
            SetButton(.Cmd_LAMN, "LAMN", File_CLASS)
            SetButton(.Cmd_CMAS, "CMAS", File_CLASS)
            SetButton(.Cmd_ROOT, "ROOT", File_CLASS)
            SetButton(.Cmd_RSMN, "RSMN", File_CLASS)
            SetButton(.Cmd_QA50, "QA50", File_CLASS)
            SetButton(.Cmd_VPDA, "VPDA", File_CLASS)
            SetButton(.Cmd_VPDB, "VPDB", File_CLASS)
            SetButton(.Cmd_PSGA, "PSGA", File_CLASS)
            SetButton(.Cmd_PSGB, "PSGB", File_CLASS)
            SetButton(.Cmd_SAND, "SAND", File_CLASS)
            SetButton(.Cmd_CLAY, "CLAY", File_CLASS)
            SetButton(.Cmd_ORGM, "ORGM", File_CLASS)
            SetButton(.Cmd_TBAR, "TBAR", File_CLASS)
            SetButton(.Cmd_THLQ, "THLQ", File_CLASS)
            SetButton(.Cmd_THIC, "THIC", File_CLASS)
        End With
    End Sub

    ''' <summary>
    ''' Gives a label the display name of its parameter and enables it, or disables it and keeps its
    ''' old text when the parameter is unknown. The parameter key is the file key with ";" and
    ''' Obj_ID inserted before its last character: file key "K1" with Obj_ID "GC" gives "K;GC1".
    ''' SetTextBox and SetButton build their keys the same way.
    ''' </summary>
    Public Sub SetLabel(ByRef Obj_Control As Label, ByVal Obj_ID As String, ByVal File_ID As String)
        ' A missing file key returns before Enabled is touched, so the label keeps whatever state
        ' it had.
        If File.ContainsKey(File_ID) = False Then Exit Sub 'label disabled

        Dim ParameterID As String = File_ID.Insert(File_ID.Length - 1, ";" & Obj_ID)
        With Obj_Control
            If File.Parameter.ContainsKey(ParameterID) Then
                .Text = File.Parameter.Name(ParameterID)
                .Enabled = True
            Else
                .Enabled = False
            End If
        End With
    End Sub

    ''' <summary>
    ''' Binds a text box to a field of the file. The box is enabled only when the field exists and
    ''' the parameter that field points to also exists; otherwise it is disabled, and its Name and
    ''' handlers stay as they were. An accepted box is renamed to the field key, which every handler
    ''' below checks and uses to find its parameter and value.
    ''' </summary>
    Public Sub SetTextBox(ByRef Obj_Control As TextBox, ByVal Obj_ID As String, ByVal File_ID As String)
        If File.ContainsKey(File_ID) = False Then Exit Sub 'text box disabled

        ' Uses the same insert rule as SetLabel, but the result is looked up among fields, not
        ' parameters.
        Dim FieldID As String = File_ID.Insert(File_ID.Length - 1, ";" & Obj_ID)
        With Obj_Control
            If File.Field.ContainsKey(FieldID) And File.Parameter.ContainsKey(File.Field.ParameterID(FieldID)) Then
                'control events, added once: a box already named for its field has them, as every
                'Populate sets the form again
                If .Name <> FieldID Then
                    AddHandler .Enter, AddressOf On_Enter
                    AddHandler .KeyDown, AddressOf On_KeyDown
                    AddHandler .Leave, AddressOf On_Leave
                    AddHandler .MouseDown, AddressOf On_MouseDown
                    ' Hover reuses the focus handlers: MouseEnter bolds the box, and MouseLeave
                    ' runs the full lost-focus path, which also closes tooltips.
                    AddHandler .MouseEnter, AddressOf On_GotFocus
                    AddHandler .MouseLeave, AddressOf On_LostFocus
                    AddHandler .LostFocus, AddressOf On_LostFocus
                End If
                'add context menu
                Dim ContextMenu As New ParaMESH_Menu
                ' Clearing ContextMenu keeps Mono's own edit menu from showing in place of this one.
                .ContextMenu = Nothing
                ' Each accepted box gets its own new menu, replacing the shared one set by
                ' SetClassic or SetGRU.
                .ContextMenuStrip = ContextMenu.Ext_ContextMenu
                'attribute variables
                .Name = FieldID
                .Enabled = True
            Else
                .Enabled = False
            End If
        End With
    End Sub

    ''' <summary>
    ''' Names and enables a button whatever the parameter lookup finds. Only the caption depends on
    ''' the parameter existing, so a button with an unknown parameter stays enabled with its
    ''' designer text. Name holds the parameter key, built by the same insert rule as SetLabel.
    ''' </summary>
    Public Sub SetButton(ByRef Obj_Control As Button, ByVal Obj_ID As String, ByVal File_ID As String)
        If File.ContainsKey(File_ID) = False Then Exit Sub 'button disabled

        Dim ParameterID As String = File_ID.Insert(File_ID.Length - 1, ";" & Obj_ID)
        With Obj_Control
            'attribute variables
            .Name = ParameterID
            .Enabled = True
            If File.Parameter.ContainsKey(ParameterID) Then .Text = File.Parameter.Name(ParameterID)
        End With
    End Sub

    ''' <summary>
    ''' Moves focus to the box on any mouse button, which raises Enter and so can open the details
    ''' window, including on a right click.
    ''' </summary>
    Public Sub On_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs)
        If (TypeOf (sender) IsNot TextBox) Then Exit Sub

        Dim Box_Box As TextBox = CType(sender, TextBox)
        With Box_Box
            ' Boxes with an empty Name are ignored here and in every handler below.
            If .Name.Length = 0 Then Exit Sub
            .Focus()
        End With
    End Sub

    ''' <summary>
    ''' When Setting.Details is on, opens a ParaMESH_Tool window with the name, description and
    ''' units of the box's parameter. Each label and box pair whose text is empty is hidden, along
    ''' with the units bar when units are empty.
    ''' </summary>
    Public Sub On_Enter(ByVal sender As Object, ByVal e As EventArgs)
        If (TypeOf (sender) IsNot TextBox) Then Exit Sub

        Dim Box_Box As TextBox = CType(sender, TextBox)
        With Box_Box
            If .Name.Length = 0 Then Exit Sub
            If Setting.Details Then
                Dim Form_Tool As New ParaMESH_Tool 'store form object

                Dim _ParameterID As String
                Dim _ParameterName, _ParameterDescription, _ParameterUnit As String
                ' The box Name is the field key set by SetTextBox, and the field maps it to its
                ' parameter key.
                _ParameterID = File.Field.ParameterID(Box_Box.Name)

                _ParameterName = File.Parameter.Name(_ParameterID)
                If _ParameterName.Length > 0 Then
                    Form_Tool.Box_Name.Text = _ParameterName
                Else
                    Form_Tool.Lbl_Name.Visible = False
                    Form_Tool.Box_Name.Visible = False
                End If
                _ParameterDescription = File.Parameter.Description(_ParameterID)
                If _ParameterDescription.Length > 0 Then
                    Form_Tool.Box_Description.Text = _ParameterDescription
                Else
                    Form_Tool.Lbl_Description.Visible = False
                    Form_Tool.Box_Description.Visible = False
                End If
                _ParameterUnit = File.Parameter.Units(_ParameterID)
                If _ParameterUnit.Length > 0 Then
                    Form_Tool.Box_Units.Text = _ParameterUnit
                Else
                    Form_Tool.Lbl_Units.Visible = False
                    Form_Tool.Box_Units.Visible = False
                    Form_Tool.Bar_Units.Visible = False
                End If

                'relative location
                Form_Tool.Location = .Parent.PointToScreen(New Point(.Left(), .Bottom()))
                'display form
                Form_Tool.Show(.TopLevelControl)
                'out of bounds
                If Form_Tool.Right > Form_Tool.Owner.Right Then
                    ' Owner is set by Show, so the bounds checks run after it. Past the owner's
                    ' right edge, the window is pulled left to end 5 pixels inside it: owner right
                    ' 800 and width 300 give left 495.
                    Form_Tool.Location = New Point(Form_Tool.Owner.Right - Form_Tool.Width() - 5, Form_Tool.Top())
                End If
                If Form_Tool.Bottom > Form_Tool.Owner.Bottom Then
                    ' Past the owner's bottom, the window flips above the box: its top becomes the
                    ' box's top in screen coordinates minus the window's height.
                    Form_Tool.Location = New Point(Form_Tool.Left(), .Parent.PointToScreen(New Point(.Left(), .Top())).Y - Form_Tool.Height())
                End If

                ' Kept in the list so On_LostFocus can dispose it.
                Forms_Tool.Add(Form_Tool)
            End If
        End With
    End Sub

    ''' <summary>
    ''' Bolds the box while it is hovered or focused. The bold Font is created here and disposed by
    ''' On_LostFocus once the stored regular font is put back.
    ''' </summary>
    Public Sub On_GotFocus(ByVal sender As Object, ByVal e As EventArgs)
        If (TypeOf (sender) IsNot TextBox) Then Exit Sub

        Dim Box_Box As TextBox = CType(sender, TextBox)
        With Box_Box
            If .Name.Length = 0 Then Exit Sub
            If Fonts_Regular.ContainsKey(Box_Box) Then Exit Sub
            Fonts_Regular.Add(Box_Box, .Font)
            .Font = New Font(.Font, FontStyle.Bold)
        End With
    End Sub

    ''' <summary>
    ''' Enter commits the value the same way leaving the box does, and SuppressKeyPress stops the
    ''' key from reaching the box as input. The box then shows whatever text SetValue returns, and
    ''' RefreshForms updates the open editors.
    ''' </summary>
    Public Sub On_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs)
        If (TypeOf (sender) IsNot TextBox) Then Exit Sub

        Dim Box_Box As TextBox = CType(sender, TextBox)
        With Box_Box
            If .Name.Length = 0 Then Exit Sub
            If e.KeyCode = Keys.Enter Then
                e.SuppressKeyPress = True
                .Text = SetValue("SAVE", Box_Box, False)
                RefreshForms()
            End If
        End With
    End Sub

    ''' <summary>
    ''' Commits on leaving by the same path as Enter in On_KeyDown, so the value is saved whichever
    ''' way focus moves.
    ''' </summary>
    Public Sub On_Leave(ByVal sender As Object, ByVal e As EventArgs)
        If (TypeOf (sender) IsNot TextBox) Then Exit Sub

        Dim Box_Box As TextBox = CType(sender, TextBox)
        With Box_Box
            If .Name.Length = 0 Then Exit Sub
            .Text = SetValue("SAVE", Box_Box, False)
            RefreshForms()
        End With
    End Sub

    ''' <summary>
    ''' Runs on both LostFocus and MouseLeave. It restores the regular font and disposes every
    ''' tooltip window. Only when the box no longer has focus does it go on to move the first
    ''' developer form out of first place, if the box lies on another form.
    ''' </summary>
    Public Sub On_LostFocus(ByVal sender As Object, ByVal e As EventArgs)
        If (TypeOf (sender) IsNot TextBox) Then Exit Sub

        Dim Box_Box As TextBox = CType(sender, TextBox)
        With Box_Box
            If .Name.Length = 0 Then Exit Sub
            If Fonts_Regular.ContainsKey(Box_Box) Then
                Dim Font_Bold As Font = .Font
                .Font = Fonts_Regular(Box_Box)
                Fonts_Regular.Remove(Box_Box)
                ' The bold font is disposed only after the box has its regular font back, so the
                ' box never holds a disposed font.
                Font_Bold.Dispose()
            End If
            'release forms
            If Forms_Tool.Count > 0 Then
                ' Tooltips are closed from the end of the list, and the list is cleared
                ' afterwards. Dispose, as Mono ignores Close while a modal dialog has them disabled.
                For Index As Integer = (Forms_Tool.Count - 1) To 0 Step -1
                    Forms_Tool(Index).Dispose()
                Next Index
                Forms_Tool.Clear()
            End If
            'text box is focused
            If .Focused Then Exit Sub

            'built forms
            Dim Forms_Messages As List(Of ParaMESH_Control) = ParaMESH_IO.Developer.Forms
            ' After a MouseLeave on a focused box the method has already stopped, so this runs
            ' only on a real loss of focus. With two or more forms, the first moves to second
            ' place: [A, B, C] becomes [A, B, A, C] after the insert and [B, A, C] after the
            ' removal. With [A, B], Insert at index 2 equals Count and is allowed, giving [B, A].
            If Forms_Messages.Count > 1 Then
                'text box not on first form
                If Not (Box_Box.TopLevelControl Is Forms_Messages.Item(0)) Then
                    'move first form back in list
                    Forms_Messages.Insert(2, Forms_Messages.Item(0))
                    Forms_Messages.RemoveAt(0)
                    ' Called only when the list was reordered.
                    ParaMESH_Instructions.SetFocus()
                End If
            End If
        End With
    End Sub

    ''' <summary>
    ''' Repopulates every open editor: Classic and GRU forms rerun Populate, Control and Fields
    ''' forms refresh their text, and other forms are skipped. It runs only when Obj_Force is True
    ''' or ParaMESH_Verify.Verify_Store holds more than one entry; with zero or one entry, a call
    ''' without force does nothing.
    ''' </summary>
    Public Sub RefreshForms(Optional ByVal Obj_Force As Boolean = False)
        'verify file contents
        If (Obj_Force = True) Or (ParaMESH_Verify.Verify_Store.Count > 1) Then
            For Each Obj_Form As Form In Application.OpenForms
                If TypeOf (Obj_Form) Is ParaMESH_Classic Then
                    CType(Obj_Form, ParaMESH_Classic).Populate()
                ElseIf TypeOf (Obj_Form) Is ParaMESH_Control Then
                    CType(Obj_Form, ParaMESH_Control).RefreshText()
                ElseIf TypeOf (Obj_Form) Is ParaMESH_GRU Then
                    CType(Obj_Form, ParaMESH_GRU).Populate()
                ElseIf TypeOf (Obj_Form) Is ParaMESH_Fields Then
                    CType(Obj_Form, ParaMESH_Fields).RefreshText()
                End If
            Next
        End If
    End Sub

End Module
