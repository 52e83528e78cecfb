' Reads and writes a fixed-column run-options text file with four sections: control flags, output
' grid points, output directory, and simulation start and stop times. Its values live in seven
' parallel dictionaries that the caller owns. Every entry is filed under a key that BuildKey makes
' from the file's File_ID and a raw object ID, and SaveValue and RemoveValue change all seven
' dictionaries together so their key sets stay the same. Read, Write and the bound helpers pick
' out this file's entries, strip them back to raw IDs with ReturnKey, and work on those copies.
' MoveBound and RemoveBound let the user add or remove control flags and grid points through the
' dialog that ShowChoose builds, and problems come back as lists of single-entry SortedLists made
' by SaveMessage, where an empty list means success.
Imports System.IO

''' <summary>
''' Holds no fields. All state is in the dictionaries passed to each call, so one instance can serve
''' any number of files.
''' </summary>
Public Class IO

    ''' <summary>
    ''' Appends one message, an ID mapped to its detail text, to the list that a Read, Write or
    ''' bound call returns. Callers test that list's Count to decide whether to go on.
    ''' </summary>
    Public Sub SaveMessage(ByVal Obj_ID As String, ByVal Obj_Detail As String, ByRef Obj_Message As List(Of SortedList))

        Dim Temp_List As New SortedList
        Temp_List.Add(Obj_ID, Obj_Detail)
        Obj_Message.Add(Temp_List)

    End Sub

    ''' <summary>
    ''' Seeds the directory and the eight start and stop time fields from DefaultValue, which must
    ''' hold a key built by BuildKey for each of them, or the lookup throws KeyNotFoundException.
    ''' Control flags and grid points are not seeded. The returned message list gets no entries
    ''' here, so it is always empty.
    ''' </summary>
    Public Function Start(ByVal File_ID As String, ByRef ParameterID As Dictionary(Of String, String), _
                    ByRef Value As Dictionary(Of String, String), ByRef BackupValue As Dictionary(Of String, String), _
                    ByRef Modified As Dictionary(Of String, Boolean), ByRef Optimize As Dictionary(Of String, Boolean), _
                    ByRef Verify As Dictionary(Of String, Boolean), ByRef ShowWarn As Dictionary(Of String, Boolean), _
                    ByVal DefaultValue As Dictionary(Of String, String)) As List(Of SortedList)

        Start = New List(Of SortedList)

        'Set default values
        SaveValue(File_ID, "DIRECTORY", DefaultValue(BuildKey(File_ID, "DIRECTORY")), ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn)
        ' Each time field is stored separately, in the same split that Read uses for its four
        ' 4-column fields.
        SaveValue(File_ID, "SIM_STARTYEAR", DefaultValue(BuildKey(File_ID, "SIM_STARTYEAR")), ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn)
        SaveValue(File_ID, "SIM_STARTDAY", DefaultValue(BuildKey(File_ID, "SIM_STARTDAY")), ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn)
        SaveValue(File_ID, "SIM_STARTHOUR", DefaultValue(BuildKey(File_ID, "SIM_STARTHOUR")), ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn)
        SaveValue(File_ID, "SIM_STARTMIN", DefaultValue(BuildKey(File_ID, "SIM_STARTMIN")), ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn)
        SaveValue(File_ID, "SIM_STOPYEAR", DefaultValue(BuildKey(File_ID, "SIM_STOPYEAR")), ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn)
        SaveValue(File_ID, "SIM_STOPDAY", DefaultValue(BuildKey(File_ID, "SIM_STOPDAY")), ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn)
        SaveValue(File_ID, "SIM_STOPHOUR", DefaultValue(BuildKey(File_ID, "SIM_STOPHOUR")), ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn)
        SaveValue(File_ID, "SIM_STOPMIN", DefaultValue(BuildKey(File_ID, "SIM_STOPMIN")), ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn)

    End Function

    ''' <summary>
    ''' Builds the dictionary key by inserting ";Obj_ID" just before the last character of File_ID.
    ''' Obj_Count and Obj_Field are 0-based and show up 1-based in a bracket suffix, inserted the
    ''' same way. A negative Obj_Count means no suffix, and Obj_Field is used only together with
    ''' Obj_Count.
    ''' </summary>
    Public Function BuildKey(ByVal File_ID As String, ByVal Obj_ID As String, Optional ByVal Obj_Count As Integer = -1, _
                             Optional ByVal Obj_Field As Integer = -1) As String

        'Create a default value
        BuildKey = File_ID.Insert(File_ID.Length - 1, ";" & Obj_ID)

        'Check for missing input
        If Obj_Count > -1 And Obj_Field > -1 Then
            ' Example with File_ID "[RUN]", Obj_ID "GRID_1", count 1 and field 0: the first step
            ' gives "[RUN;GRID_1]", and this step gives "[RUN;GRID_1[2:1]]".
            BuildKey = BuildKey.Insert(BuildKey.Length - 1, "[" & (Obj_Count + 1).ToString & ":" & (Obj_Field + 1).ToString & "]")

        ElseIf Obj_Count > -1 Then
            ' Count only, with the same inputs and count 1: "[RUN;GRID_1[2]]". This 1-based [n]
            ' suffix is what MoveBound, RemoveBound and Write parse back out of the raw key.
            BuildKey = BuildKey.Insert(BuildKey.Length - 1, "[" & (Obj_Count + 1).ToString & "]")

        End If

    End Function

    ''' <summary>
    ''' Creates or overwrites one entry in all seven dictionaries under the same built key. The Item
    ''' setter adds missing keys, so this works for new and existing entries alike.
    ''' </summary>
    Public Sub SaveValue(ByVal File_ID As String, ByVal Obj_ID As String, ByVal Obj_Value As String, _
                ByRef ParameterID As Dictionary(Of String, String), ByRef Value As Dictionary(Of String, String), _
                ByRef BackupValue As Dictionary(Of String, String), ByRef Modified As Dictionary(Of String, Boolean), _
                ByRef Optimize As Dictionary(Of String, Boolean), ByRef Verify As Dictionary(Of String, Boolean), _
                ByRef ShowWarn As Dictionary(Of String, Boolean), _
                Optional ByVal Obj_Count As Integer = -1, Optional ByVal Obj_Field As Integer = -1)

        ' ParameterID stores the key without any [n] suffix. Indexed grid entries therefore share
        ' one parameter ID per GRID_n.
        ParameterID(BuildKey(File_ID, Obj_ID, Obj_Count, Obj_Field)) = File_ID.Insert(File_ID.Length - 1, ";" & Obj_ID)
        Value(BuildKey(File_ID, Obj_ID, Obj_Count, Obj_Field)) = Obj_Value
        ' BackupValue starts equal to Value, so any later difference between the two marks an edit
        ' made after loading.
        BackupValue(BuildKey(File_ID, Obj_ID, Obj_Count, Obj_Field)) = Obj_Value
        ' Every saved entry is flagged Modified, Optimize, Verify and ShowWarn, whether it came
        ' from a file, a default or the user.
        Modified(BuildKey(File_ID, Obj_ID, Obj_Count, Obj_Field)) = True
        Optimize(BuildKey(File_ID, Obj_ID, Obj_Count, Obj_Field)) = True
        Verify(BuildKey(File_ID, Obj_ID, Obj_Count, Obj_Field)) = True
        ShowWarn(BuildKey(File_ID, Obj_ID, Obj_Count, Obj_Field)) = True

    End Sub

    ''' <summary>
    ''' Builds, but does not show, a reusable pick-one dialog. Callers find its parts by the Name
    ''' strings set here ("Container", "Top_Panel", "Cmd_Panel", "Box_Message", "Box_Choose",
    ''' "Opt_RemoveAll") or by table cell, so renaming or moving any of them breaks MoveBound and
    ''' RemoveBound.
    ''' </summary>
    Public Function ShowChoose() As Form

        ShowChoose = New Form

        With ShowChoose
            Dim Box_Choose As ComboBox
            Dim Box_Message As Label
            Dim Opt_RemoveAll As CheckBox
            Dim Cmd_Click As Button
            Dim Cmd_Label As Label
            Dim OD_Container As SplitContainer

            Cmd_Label = New Label
            With Cmd_Label
                .Dock = DockStyle.Fill
                .Text = "Click Continue to close this dialog."
                .TextAlign = ContentAlignment.MiddleLeft
            End With

            Cmd_Click = New Button
            With Cmd_Click
                .Dock = DockStyle.Fill
                .Text = "Continue"
                ' Continue sets the form's DialogResult rather than closing it. This ends ShowDialog
                ' but keeps the controls readable, and the caller disposes the form afterwards.
                AddHandler .Click, AddressOf On_Click
            End With

            Opt_RemoveAll = New CheckBox
            With Opt_RemoveAll
                ' Button appearance makes the check box look like a toggle button next to
                ' Continue.
                .Appearance = Appearance.Button
                .Dock = DockStyle.Fill
                .Name = "Opt_RemoveAll"
                .Text = "Remove All"
                .TextAlign = ContentAlignment.MiddleCenter
                ' Hidden by default. Only RemoveBound shows it, so MoveBound's dialog offers just
                ' Continue.
                .Visible = False
                ' On_Remove asks for confirmation and can end the dialog itself, so a confirmed
                ' Remove All never needs Continue.
                AddHandler .Click, AddressOf On_Remove
            End With

            Box_Choose = New ComboBox
            With Box_Choose
                ' Suggest/append completion over the list items lets the user type part of an
                ' entry. The caller then reads the Text, not the selection, except in the grid
                ' removal path.
                .AutoCompleteMode = AutoCompleteMode.SuggestAppend
                .AutoCompleteSource = AutoCompleteSource.ListItems
                .Dock = DockStyle.Fill
                .FormattingEnabled = True
                .Name = "Box_Choose"

            End With

            Box_Message = New Label
            With Box_Message
                .Dock = DockStyle.Fill
                .Name = "Box_Message"
            End With

            Dim Top_Panel As New TableLayoutPanel

            With Top_Panel
                ' The message label spans all three columns of row 0, while the combo box sits
                ' alone in the stretching middle column of row 2.
                .SetColumnSpan(Box_Message, 3)
                .ColumnCount = 3
                With .ColumnStyles
                    .Add(New ColumnStyle(SizeType.Absolute, 170.0!))
                    .Add(New ColumnStyle(SizeType.Percent, 100.0!))
                    .Add(New ColumnStyle(SizeType.Absolute, 20.0!))
                End With
                With .Controls
                    .Add(Box_Message, 0, 0)
                    ' Cell (1, 2) is the position that MoveBound reads back with
                    ' GetControlFromPosition, so it must stay in step with that call.
                    .Add(Box_Choose, 1, 2)
                End With
                .Dock = DockStyle.Fill
                .Name = "Top_Panel"
                .RowCount = 4
                With .RowStyles
                    .Add(New RowStyle(SizeType.Absolute, 32.0!))
                    ' The 3-pixel row is only a gap between the message and the combo box.
                    .Add(New RowStyle(SizeType.Absolute, 3.0!))
                    .Add(New RowStyle(SizeType.Absolute, 23.0!))
                    .Add(New RowStyle(SizeType.Percent, 100.0!))
                End With
            End With

            Dim Cmd_Panel As New TableLayoutPanel

            With Cmd_Panel
                .ColumnCount = 3
                With .ColumnStyles
                    .Add(New ColumnStyle(SizeType.Percent, 100.0!))
                    .Add(New ColumnStyle(SizeType.Absolute, 100.0!))
                    .Add(New ColumnStyle(SizeType.Absolute, 100.0!))
                End With
                With .Controls
                    .Add(Cmd_Label, 0, 0)
                    .Add(Opt_RemoveAll, 1, 0)
                    .Add(Cmd_Click, 2, 0)
                End With
                .Dock = DockStyle.Fill
                .Name = "Cmd_Panel"
                .RowCount = 1
                .RowStyles.Add(New RowStyle(SizeType.Percent, 100.0!))
            End With

            OD_Container = New SplitContainer
            With OD_Container
                .BackColor = SystemColors.Control
                .Dock = DockStyle.Fill
                ' Fixing Panel2 and the splitter keeps the button strip at a set height while
                ' Panel1 holds the message area.
                .FixedPanel = FixedPanel.Panel2
                .IsSplitterFixed = True
                ' The control's Name is "Container", not the variable name, and that string is
                ' what the callers look up.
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
                .Panel2MinSize = 40
                .SplitterDistance = 85
                .SplitterWidth = 2
            End With

            .Controls.Add(OD_Container)
            .FormBorderStyle = FormBorderStyle.FixedSingle
            .MaximizeBox = False
            .MinimizeBox = False
            .Text = "ParaMESH"
            .ShowInTaskbar = False
            ' Fixed size and a single border. The 85-pixel splitter distance inside this 153-pixel
            ' form leaves the rest of the client area for the button strip.
            .Size = New Size(520, 153)
            .SizeGripStyle = SizeGripStyle.Hide
            .StartPosition = FormStartPosition.CenterScreen

        End With

    End Function

    ''' <summary>
    ''' Adds a control flag or a grid point, or copies one grid point to another index. With Obj_Key
    ''' "CONTROL_COUNT" the user picks a flag that Name knows but Value lacks, and it is saved with
    ''' an empty value. With "GRID_COUNTX" and Source and Target both -1, an empty point is appended
    ''' after the highest index. With both set as 0-based indexes, the three GRID_n values at Source
    ''' are copied to Target. Any other Obj_Key does nothing.
    ''' </summary>
    Public Function MoveBound(ByVal File_ID As String, ByVal Obj_Key As String, _
                              ByRef ParameterID As Dictionary(Of String, String), ByRef Value As Dictionary(Of String, String), _
                              ByRef BackupValue As Dictionary(Of String, String), ByRef Modified As Dictionary(Of String, Boolean), _
                              ByRef Optimize As Dictionary(Of String, Boolean), ByRef Verify As Dictionary(Of String, Boolean), _
                              ByRef ShowWarn As Dictionary(Of String, Boolean), _
                              ByVal Name As Dictionary(Of String, String), ByVal DefaultValue As Dictionary(Of String, String), _
                              ByVal Source As Integer, ByVal Target As Integer) As List(Of SortedList)

        MoveBound = New List(Of SortedList)

        Dim Temp_Value As New Dictionary(Of String, String)
        Dim Temp_Name As New Dictionary(Of String, String)
        Dim Obj_Position As Integer = -1
        Dim m As Integer = 0

        ' Snapshot of this file's entries, found by the File_ID prefix without its last character
        ' and keyed by raw ID such as "GRID_1[2]". Name is read the same way, so its raw keys can
        ' be compared directly.
        For Each Found_Key As String In Value.Keys
            If Found_Key.Contains(File_ID.Substring(0, File_ID.Length - 1)) Then Temp_Value.Add(Me.ReturnKey(File_ID, Found_Key), Value(Found_Key))
        Next

        For Each Found_Key As String In Name.Keys
            If Found_Key.Contains(File_ID.Substring(0, File_ID.Length - 1)) Then Temp_Name.Add(Me.ReturnKey(File_ID, Found_Key), Name(Found_Key))
        Next

        Select Case Obj_Key
            Case "CONTROL_COUNT"
                Dim List_Bound As New List(Of String)
                For Each Obj_ID As String In Temp_Name.Keys
                    ' Offers only flags that have a Name entry but no value yet, shown as "Name
                    ' (FLAG)", where FLAG is the text after "CONTROL_".
                    If Obj_ID.Contains("CONTROL_") And Not Temp_Value.ContainsKey(Obj_ID) Then List_Bound.Add(Temp_Name(Obj_ID) & " (" & Obj_ID.Substring(Obj_ID.IndexOf("_") + 1) & ")")
                Next

                If List_Bound.Count > 0 Then
                    Dim Select_Bound As String = ""
                    Dim Obj_Window As Form = Me.ShowChoose
                    Dim Box_Bound As New ComboBox

                    ' Message and combo box are taken by table cell here, (0,0) and (1,2), while
                    ' RemoveBound takes them by control name.
                    With DirectCast(DirectCast(Obj_Window.Controls("Container"), SplitContainer).Panel1.Controls("Top_Panel"), TableLayoutPanel)
                        DirectCast(.GetControlFromPosition(0, 0), Label).Text = "Please select which control flag to add to the collection..."
                        Box_Bound = DirectCast(.GetControlFromPosition(1, 2), ComboBox)
                    End With

                    ' The combo box stays empty until this point, because ShowChoose builds a
                    ' generic dialog that each caller fills with its own list.
                    Box_Bound.Items.AddRange(List_Bound.ToArray)
                    Obj_Window.ShowDialog()
                    ' Read after ShowDialog returns. The dialog is not disposed, so the combo box
                    ' still holds its text until Dispose below.
                    Select_Bound = Box_Bound.Text

                    ' Takes the text between the last "(" and the last ")", so "Snow flag
                    ' (SNOWSTORE)" becomes "SNOWSTORE". Text typed without parentheses is used as
                    ' the flag itself.
                    If Select_Bound.Contains("(") And Select_Bound.Contains(")") Then Select_Bound = Select_Bound.Substring(Select_Bound.LastIndexOf("(") + 1, Select_Bound.LastIndexOf(")") - Select_Bound.LastIndexOf("(") - 1)

                    Select_Bound = "CONTROL_" & Select_Bound

                    ' The reply was already copied to Select_Bound, so the dialog can be released
                    ' before the dictionaries change.
                    Obj_Window.Dispose()
                    Obj_Window = Nothing

                    'Read the value of the information
                    If Temp_Name.ContainsKey(Select_Bound) And Not Temp_Value.ContainsKey(Select_Bound) Then
                        ' The check against Temp_Name means that typed text naming no known flag,
                        ' or a flag already loaded, changes nothing. New flags start with an empty
                        ' value.
                        Me.SaveValue(File_ID, Select_Bound, "", ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn)
                    End If

                Else
                    ' Shown when every flag listed in Name already has a value, so there is
                    ' nothing left to offer.
                    MsgBox("All bounds have already been loaded.  There are no other Control Flags to add.", MsgBoxStyle.OkOnly, "ParaMESH")
                End If

            Case "GRID_COUNTX"
                ' Finds the highest 1-based grid index from suffixes such as "[3]". Every GRID_
                ' key in Value must carry a bracket suffix, because without one the Substring
                ' length goes negative and throws.
                Dim Obj_Position_Max As Integer = 0
                For Each Obj_ID As String In Temp_Value.Keys
                    If Obj_ID.Contains("GRID_") Then
                        Dim Obj_Count As Integer = Convert.ToInt32(Obj_ID.Substring(Obj_ID.IndexOf("[") + 1, Obj_ID.IndexOf("]") - Obj_ID.IndexOf("[") - 1))

                        If Obj_Count > Obj_Position_Max Then Obj_Position_Max = Obj_Count
                    End If
                Next

                ' And binds tighter than Or, so a move with both indexes set always runs, while an
                ' append runs only if fewer than 5 points exist. With 4 points, a fifth is
                ' appended at index 5. With 5 points, message 00A28 is returned instead.
                If Source > -1 And Target > -1 Or Obj_Position_Max < 5 Then
                    For Tag As Integer = 1 To 3
                        ' Source and Target are 0-based, so Source 2 reads "GRID_n[3]" and
                        ' SaveValue with Target 1 writes "[2]".
                        If Temp_Value.ContainsKey("GRID_" & Tag.ToString & "[" & (Source + 1).ToString & "]") And Target > -1 Then
                            Me.SaveValue(File_ID, "GRID_" & Tag.ToString, Temp_Value("GRID_" & Tag.ToString & "[" & (Source + 1).ToString & "]"), _
                                            ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, Target)
                        Else
                            ' With no usable source, the empty value is written at 0-based index
                            ' Obj_Position_Max, one past the highest existing point. With 3
                            ' points, new keys end in "[4]".
                            Me.SaveValue(File_ID, "GRID_" & Tag.ToString, "", ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, Obj_Position_Max)
                        End If
                    Next
                Else
                    ' Only this path adds a message, so in move mode the returned list is always
                    ' empty.
                    Me.SaveMessage("00A28", "Maximum number of Output Grid Points allowed: 5", MoveBound)
                End If

        End Select

    End Function

    ''' <summary>
    ''' Deletes one built key from all seven dictionaries. Keys that are absent are skipped, so
    ''' calling it on an entry that was never saved is harmless. Name and DefaultValue are left
    ''' untouched.
    ''' </summary>
    Public Sub RemoveValue(ByVal File_ID As String, ByVal Obj_ID As String, ByRef ParameterID As Dictionary(Of String, String), _
                ByRef Value As Dictionary(Of String, String), ByRef BackupValue As Dictionary(Of String, String), _
                ByRef Modified As Dictionary(Of String, Boolean), ByRef Optimize As Dictionary(Of String, Boolean), _
                ByRef Verify As Dictionary(Of String, Boolean), ByRef ShowWarn As Dictionary(Of String, Boolean), _
                Optional ByVal Obj_Count As Integer = -1, Optional ByVal Obj_Field As Integer = -1)

        'Cycle through list to find and remove all instances of the object
        Dim Temp_Key As String = Me.BuildKey(File_ID, Obj_ID, Obj_Count, Obj_Field)
        If ParameterID.ContainsKey(Temp_Key) Then ParameterID.Remove(Temp_Key)
        If Value.ContainsKey(Temp_Key) Then Value.Remove(Temp_Key)
        If BackupValue.ContainsKey(Temp_Key) Then BackupValue.Remove(Temp_Key)
        If Modified.ContainsKey(Temp_Key) Then Modified.Remove(Temp_Key)
        If Optimize.ContainsKey(Temp_Key) Then Optimize.Remove(Temp_Key)
        If Verify.ContainsKey(Temp_Key) Then Verify.Remove(Temp_Key)
        If ShowWarn.ContainsKey(Temp_Key) Then ShowWarn.Remove(Temp_Key)

    End Sub

    ''' <summary>
    ''' Removes control flags or grid points that the user picks, or all of them through the Remove
    ''' All toggle. When one grid point is removed, the points above it are shifted down one index
    ''' through MoveBound, so indexes stay contiguous from 1. The Obj_Remove argument is overwritten
    ''' by the dialog selection before use. The returned list never gets a message.
    ''' </summary>
    Public Function RemoveBound(ByVal File_ID As String, ByVal Obj_Key As String, _
                                ByRef ParameterID As Dictionary(Of String, String), ByRef Value As Dictionary(Of String, String), _
                                ByRef BackupValue As Dictionary(Of String, String), ByRef Modified As Dictionary(Of String, Boolean), _
                                ByRef Optimize As Dictionary(Of String, Boolean), ByRef Verify As Dictionary(Of String, Boolean), _
                                ByRef ShowWarn As Dictionary(Of String, Boolean), _
                                ByVal Name As Dictionary(Of String, String), ByVal DefaultValue As Dictionary(Of String, String), _
                                ByVal Obj_Remove As Integer) As List(Of SortedList)

        RemoveBound = New List(Of SortedList)

        Dim Temp_Value As New Dictionary(Of String, String)
        Dim Temp_Name As New Dictionary(Of String, String)
        Dim Obj_Position As Integer = 0

        For Each Found_Key As String In Value.Keys
            If Found_Key.Contains(File_ID.Substring(0, File_ID.Length - 1)) Then Temp_Value.Add(Me.ReturnKey(File_ID, Found_Key), Value(Found_Key))
        Next

        For Each Found_Key As String In Name.Keys
            If Found_Key.Contains(File_ID.Substring(0, File_ID.Length - 1)) Then Temp_Name.Add(Me.ReturnKey(File_ID, Found_Key), Name(Found_Key))
        Next

        Select Case Obj_Key
            Case "CONTROL_COUNT"
                Dim Bound_List As New List(Of String)
                ' Lists the flags that have values. Each one is shown as "Name (FLAG)" when Name
                ' knows it, or as the bare FLAG otherwise, which the parsing after the dialog
                ' handles in both forms.
                For Each Obj_ID As String In Temp_Value.Keys
                    If Obj_ID.Contains("CONTROL_") Then
                        Dim Temp_Bound As String = Obj_ID.Substring(Obj_ID.IndexOf("_") + 1)
                        If Temp_Name.ContainsKey(Obj_ID) Then Temp_Bound = Temp_Bound.Insert(0, Temp_Name(Obj_ID) & " (") & ")"
                        Bound_List.Add(Temp_Bound)
                    End If
                Next

                ' With no flags loaded, no dialog is shown and nothing changes.
                If Bound_List.Count > 0 Then
                    Dim Select_Bound As String = ""
                    Dim Obj_Window As Form = Me.ShowChoose

                    Dim Box_Bound As New ComboBox

                    With DirectCast(DirectCast(Obj_Window.Controls("Container"), SplitContainer).Panel1.Controls("Top_Panel"), TableLayoutPanel)
                        ' Here the parts are looked up by their Name strings from ShowChoose.
                        DirectCast(.Controls("Box_Message"), Label).Text = "Please select which control flag to remove from the collection..."
                        Box_Bound = DirectCast(.Controls("Box_Choose"), ComboBox)
                    End With

                    Box_Bound.Items.AddRange(Bound_List.ToArray)

                    Dim Opt_RemoveAll As New CheckBox

                    'Show the remove all option
                    With DirectCast(DirectCast(Obj_Window.Controls("Container"), SplitContainer).Panel2.Controls("Cmd_Panel"), TableLayoutPanel)
                        Opt_RemoveAll = DirectCast(.Controls("Opt_RemoveAll"), CheckBox)
                    End With

                    ' The toggle is hidden in ShowChoose, so it must be made visible before
                    ' ShowDialog for Remove All to be offered.
                    Opt_RemoveAll.Visible = True

                    'Show the form
                    Obj_Window.ShowDialog()

                    'If the remove all option was selected, remove all control flags
                    If Opt_RemoveAll.Checked Then
                        ' RemoveValue changes Value inside this loop, so the loop walks the
                        ' Temp_Value copy instead. Each raw control key is rebuilt into the full
                        ' key by BuildKey, which works because control keys have no index suffix.
                        For Each Obj_ID As String In Temp_Value.Keys
                            If Obj_ID.Contains("CONTROL_") Then Me.RemoveValue(File_ID, Obj_ID, ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn)
                        Next
                        'If only one control flag was selected, then remove that one
                    Else
                        ' Without Remove All, the text is read even if the dialog was closed from
                        ' its title bar, and text that names no loaded flag falls through the
                        ' ContainsKey check with no change.
                        Select_Bound = Box_Bound.Text

                        If Select_Bound.Contains("(") And Select_Bound.Contains(")") Then Select_Bound = Select_Bound.Substring(Select_Bound.LastIndexOf("(") + 1, Select_Bound.LastIndexOf(")") - Select_Bound.LastIndexOf("(") - 1)

                        Select_Bound = "CONTROL_" & Select_Bound

                        If Temp_Value.ContainsKey(Select_Bound) Then Me.RemoveValue(File_ID, Select_Bound, ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn)
                    End If

                    ' The dialog is disposed only after the toggle and the combo box have been
                    ' read, because both are its child controls.
                    Obj_Window.Dispose()
                    Obj_Window = Nothing
                End If

            Case "GRID_COUNTX"
                Dim Obj_Position_Max As Integer = 0
                For Each Obj_ID As String In Temp_Value.Keys
                    If Obj_ID.Contains("GRID_") Then
                        Dim Obj_Count As Integer = Convert.ToInt32(Obj_ID.Substring(Obj_ID.IndexOf("[") + 1, Obj_ID.IndexOf("]") - Obj_ID.IndexOf("[") - 1))

                        If Obj_Count > Obj_Position_Max Then Obj_Position_Max = Obj_Count
                    End If
                Next

                Dim Bound_List As New List(Of String)
                Dim Temp_OPT As String

                ' Builds one entry per index from 1 to the highest, labelled with the GRID_3 value
                ' when one exists. Example: "Grid Point 2 (OUT)".
                For Obj_Position = 1 To Obj_Position_Max
                    Temp_OPT = "Grid Point " & Obj_Position.ToString
                    If Temp_Value.ContainsKey("GRID_3[" & Obj_Position.ToString & "]") Then Temp_OPT = Temp_OPT & " (" & Temp_Value("GRID_3[" & Obj_Position.ToString & "]") & ")"
                    Bound_List.Add(Temp_OPT)
                Next

                ' With no grid entries, the highest index stays 0, the list is empty, and no
                ' dialog opens.
                If Bound_List.Count > 0 Then
                    Dim Obj_Window As Form = Me.ShowChoose

                    Dim Box_Bound As New ComboBox
                    Dim Opt_RemoveAll As New CheckBox

                    With DirectCast(DirectCast(Obj_Window.Controls("Container"), SplitContainer).Panel1.Controls("Top_Panel"), TableLayoutPanel)
                        DirectCast(.Controls("Box_Message"), Label).Text = "Please select which output grid point to remove from the collection..."
                        Box_Bound = DirectCast(.Controls("Box_Choose"), ComboBox)
                    End With

                    Box_Bound.Items.AddRange(Bound_List.ToArray)

                    'Show the remove all option
                    With DirectCast(DirectCast(Obj_Window.Controls("Container"), SplitContainer).Panel2.Controls("Cmd_Panel"), TableLayoutPanel)
                        Opt_RemoveAll = DirectCast(.Controls("Opt_RemoveAll"), CheckBox)
                    End With

                    Opt_RemoveAll.Visible = True

                    'Show the form
                    Obj_Window.ShowDialog()

                    'If the remove all option was selected, remove all grid points
                    If Opt_RemoveAll.Checked Then
                        ' Clears all three GRID_n rows at every 0-based index up to the highest.
                        For Tag As Integer = 1 To 3
                            For m As Integer = 0 To Obj_Position_Max - 1
                                Me.RemoveValue(File_ID, "GRID_" & Tag.ToString, ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, m)
                            Next
                        Next
                        'If only one grid point was selected, then remove that one
                    Else
                        'Read the value of the information
                        Obj_Remove = Box_Bound.SelectedIndex
                        ' SelectedIndex is 0-based and matches list position, so index 1 is "Grid
                        ' Point 2". It is -1 when nothing was picked, including typed text that
                        ' did not select an item. After the decrement, Obj_Position_Max is the
                        ' 0-based index of the last point.
                        Obj_Position_Max = Obj_Position_Max - 1

                        'Only if the value exists
                        If Obj_Remove > -1 Then
                            'Move all higher ranking grid points down
                            For m As Integer = Obj_Remove To Obj_Position_Max - 1
                                ' Each MoveBound call takes a fresh snapshot of Value, so each
                                ' shift sees the one before it. Example with 4 points, removing
                                ' index 1: [3] goes to [2], then [4] goes to [3], and the loop
                                ' below deletes [4].
                                MoveBound(File_ID, Obj_Key, ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, Name, DefaultValue, m + 1, m)
                            Next

                            For k As Integer = 1 To 3
                                ' Deletes the now-duplicated last point in all three rows, which
                                ' leaves one fewer point in total.
                                Me.RemoveValue(File_ID, "GRID_" & k.ToString, ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, Obj_Position_Max)
                            Next
                        End If
                    End If

                    Obj_Window.Dispose()
                    Obj_Window = Nothing
                End If
        End Select

    End Function

    Public Sub On_Click(ByVal sender As Object, ByVal e As EventArgs)
        ' Setting the top-level form's DialogResult ends its ShowDialog call; under Mono, Hide
        ' would leave the owner disabled.
        DirectCast(DirectCast(sender, Control).TopLevelControl, Form).DialogResult = DialogResult.OK
    End Sub

    ''' <summary>
    ''' Click fires after the check box has already toggled Checked. The handler then sets Checked
    ''' itself from the answer, and only a Yes ends the dialog, so RemoveBound sees Checked true
    ''' only after a confirmed Remove All.
    ''' </summary>
    Public Sub On_Remove(ByVal sender As Object, ByVal e As EventArgs)
        'Confirm the removal when the option is clicked
        If TypeOf (sender) Is CheckBox Then
            Dim Obj_MsgBoxResult As New MsgBoxResult

            'Show warning message box
            Obj_MsgBoxResult = MsgBox("The bounds cannot be recovered once they are removed.  Do you wish to continue?", MsgBoxStyle.YesNo, "ParaMESH")

            'End the parent form if the results show that the user wants to remove the bounds
            If Obj_MsgBoxResult = MsgBoxResult.Yes Then
                With DirectCast(sender, CheckBox)
                    .Checked = True
                    DirectCast(.TopLevelControl, Form).DialogResult = DialogResult.OK
                End With

            Else
                DirectCast(sender, CheckBox).Checked = False
            End If

        End If

    End Sub

    ''' <summary>
    ''' Turns a full key back into its raw ID by taking the text between the first ";" and the last
    ''' "]". Example: "[RUN;GRID_1[2]]" gives "GRID_1[2]". A key missing either character comes back
    ''' unchanged.
    ''' </summary>
    Public Function ReturnKey(ByVal File_ID As String, ByRef Obj_ID As String) As String

        If Obj_ID.Contains(";") And Obj_ID.Contains("]") Then
            'Return the string containing the raw object ID
            ReturnKey = Obj_ID.Substring(Obj_ID.IndexOf(";") + 1, Obj_ID.LastIndexOf("]") - Obj_ID.IndexOf(";") - 1)
        Else
            Return Obj_ID
        End If

    End Function

    ''' <summary>
    ''' Loads the run-options file into the dictionaries through SaveValue. Each section is found by
    ''' scanning for the first line that contains "#####" and a keyword, ignoring case. The line
    ''' after the header is skipped, and the data starts two lines below it. Fields are cut by fixed
    ''' column positions, matching what Write produces. Values for keys not found in the file are
    ''' left as they were, so Start is meant to seed the defaults first.
    ''' </summary>
    Public Function Read(ByVal File_ID As String, ByVal Path As String, _
                          ByRef ParameterID As Dictionary(Of String, String), ByRef Value As Dictionary(Of String, String), _
                          ByRef BackupValue As Dictionary(Of String, String), ByRef Modified As Dictionary(Of String, Boolean), _
                          ByRef Optimize As Dictionary(Of String, Boolean), ByRef Verify As Dictionary(Of String, Boolean), _
                          ByRef ShowWarn As Dictionary(Of String, Boolean)) As List(Of SortedList)

        Read = New List(Of SortedList)

        ' Each line is kept padded to at least 24 characters, so the fixed Substring calls up to
        ' column 24 do not fail on short lines.
        Dim Lines As New ArrayList

        'Create a list of lines stored in the buffer file
        If Not System.IO.File.Exists(Path) Then
            Me.SaveMessage("00A09", "Path: " & Path, Read)

        Else
            Try
                Using FileIN As New StreamReader(Path)

                With FileIN
                    Do While .Peek() > -1
                        Lines.Add(.ReadLine.PadRight(24))
                    Loop

                    'Close the file
                    .Close()
                End With
                End Using
            Catch ex As Exception
                ' A read failure records 00A18. Lines may then be empty, which also adds 00A17
                ' below.
                Me.SaveMessage("00A18", "Path: " & Path, Read)
            End Try

        End If

        'Throw an error if the file is empty
        If Lines.Count < 1 Then
            ' A missing file leaves Lines empty as well, so it reports both 00A09 and 00A17.
            Me.SaveMessage("00A17", "Path: " & Path, Read)
        End If

        'Only parse the information if no errors were encountered
        If Read.Count = 0 Then

            'Find the array of control flags
            For i = 0 To Lines.Count - 1
                ' Only the first matching header is used, because of the Exit For. The dashed rule
                ' at i+1 is skipped, and the count sits in columns 1 to 5 of line i+2.
                If Lines(i).ToString.Contains("#####") And Lines(i).ToString.ToUpper.Contains("CONTROL") Then

                    'Add information to the list of values
                    Try
                        ' A non-numeric count, or a header too close to the end of the file,
                        ' throws here and is reported as 00M10.
                        Dim Obj_Count As Integer = Convert.ToInt32(Lines(i + 2).ToString.Substring(0, 5).Trim)

                        For j = 0 To Obj_Count - 1
                            Try
                                ' Columns 1 to 20 hold the flag name and columns 21 to 24 its
                                ' value. Padding guarantees both cuts, so the Catch is reached
                                ' only when the line itself is missing. In that case the fallback
                                ' also throws and ends up in the outer Catch.
                                Me.SaveValue(File_ID, "CONTROL_" & Lines(i + 3 + j).ToString.Substring(0, 20).Trim, Lines(i + 3 + j).ToString.Substring(20, 4).Trim, _
                                             ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn)
                            Catch ex As Exception
                                Me.SaveValue(File_ID, "CONTROL_" & Lines(i + 3 + j).ToString.Substring(0, 20).Trim, "", _
                                             ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn)
                            End Try
                        Next

                    Catch ex As Exception
                        ' i is the 0-based header index, so i + 3 is the 1-based number of the
                        ' count line.
                        Me.SaveMessage("00M10", "Column 1 in Line " & (i + 3).ToString & " of: " & System.IO.Path.GetFileName(Path), Read)
                    End Try

                    Exit For

                ElseIf i = Lines.Count - 1 Then
                    ' Reached only when no line in the file matches, because a match exits the
                    ' loop first.
                    Me.SaveMessage("00A19", "Section: Control Flags", Read)
                End If
            Next

            'Find the array of output grid points
            For i = 0 To Lines.Count - 1
                If Lines(i).ToString.Contains("#####") And Lines(i).ToString.ToUpper.Contains("GRID") Then
                    'Find the number of grid points stored in the array
                    Try
                        ' Data rows start at i+4, because line i+3 is the dashed rule whose width
                        ' depends on the point count.
                        Dim Obj_Count As Integer = Convert.ToInt32(Lines(i + 2).ToString.Substring(0, 5).Trim)

                        'Add information to the list of values
                        For j = 0 To 2
                            For k = 0 To Obj_Count - 1
                                Try
                                    ' Each point takes a 10-column slot, so point k is cut from
                                    ' column 10k, and the three rows fill GRID_1 to GRID_3 at
                                    ' 0-based index k. Padding covers only the first two slots.
                                    ' With three points on a 24-character line, Substring(20, 10)
                                    ' throws, and that point is stored as an empty string.
                                    Me.SaveValue(File_ID, "GRID_" & (j + 1).ToString, Lines(i + 4 + j).ToString.Substring(0 + (10 * k), 10).Trim, _
                                                 ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, k)
                                Catch ex As Exception
                                    Me.SaveValue(File_ID, "GRID_" & (j + 1).ToString, "", ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, k)
                                End Try

                            Next
                        Next
                    Catch ex As Exception
                        ' Covers a bad count and missing rows alike, with the same line-number
                        ' arithmetic as for control flags.
                        Me.SaveMessage("00M11", "Column 1 in Line " & (i + 3).ToString & " of: " & System.IO.Path.GetFileName(Path), Read)
                    End Try
                    Exit For

                ElseIf i = Lines.Count - 1 Then
                    Me.SaveMessage("00A19", "Section: Output Grid Points", Read)
                End If
            Next

            'Find the output directory
            For i = 0 To Lines.Count - 1
                If Lines(i).ToString.Contains("#####") And Lines(i).ToString.ToUpper.Contains("DIRECTORY") Then

                    'Add information to the list of values
                    Try
                        ' Only the first 10 columns are read, so a directory name must fit in them
                        ' to load intact.
                        Me.SaveValue(File_ID, "DIRECTORY", Lines(i + 2).ToString.Substring(0, 10).Trim, ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn)
                    Catch ex As Exception
                        Me.SaveValue(File_ID, "DIRECTORY", "", ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn)
                    End Try

                    Exit For

                ElseIf i = Lines.Count - 1 Then
                    Me.SaveMessage("00A19", "Section: Output Directory", Read)
                End If
            Next

            'Find the simulation run time
            For i = 0 To Lines.Count - 1
                ' Line i+2 holds the start time and line i+3 the stop time. Each has four 4-column
                ' fields for year, day, hour and minute. A field that cannot be cut is stored
                ' empty, and the remaining fields still load.
                If Lines(i).ToString.Contains("#####") And Lines(i).ToString.ToUpper.Contains("TIMES") Then

                    'Starting Time
                    'Add information to the list of values
                    Try
                        ' Start year in columns 1 to 4. Day, hour and minute follow at offsets 4,
                        ' 8 and 12.
                        Me.SaveValue(File_ID, "SIM_STARTYEAR", Lines(i + 2).ToString.Substring(0, 4).Trim, ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn)
                    Catch ex As Exception
                        Me.SaveValue(File_ID, "SIM_STARTYEAR", "", ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn)
                    End Try
                    Try
                        Me.SaveValue(File_ID, "SIM_STARTDAY", Lines(i + 2).ToString.Substring(4, 4).Trim, ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn)
                    Catch ex As Exception
                        Me.SaveValue(File_ID, "SIM_STARTDAY", "", ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn)
                    End Try
                    Try
                        Me.SaveValue(File_ID, "SIM_STARTHOUR", Lines(i + 2).ToString.Substring(8, 4).Trim, ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn)
                    Catch ex As Exception
                        Me.SaveValue(File_ID, "SIM_STARTHOUR", "", ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn)
                    End Try
                    Try
                        Me.SaveValue(File_ID, "SIM_STARTMIN", Lines(i + 2).ToString.Substring(12, 4).Trim, ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn)
                    Catch ex As Exception
                        Me.SaveValue(File_ID, "SIM_STARTMIN", "", ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn)
                    End Try

                    'Stopping Time
                    'Add information to the list of values
                    Try
                        ' Stop time uses the same column layout, one line further down.
                        Me.SaveValue(File_ID, "SIM_STOPYEAR", Lines(i + 3).ToString.Substring(0, 4).Trim, ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn)
                    Catch ex As Exception
                        Me.SaveValue(File_ID, "SIM_STOPYEAR", "", ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn)
                    End Try
                    Try
                        Me.SaveValue(File_ID, "SIM_STOPDAY", Lines(i + 3).ToString.Substring(4, 4).Trim, ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn)
                    Catch ex As Exception
                        Me.SaveValue(File_ID, "SIM_STOPDAY", "", ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn)
                    End Try
                    Try
                        Me.SaveValue(File_ID, "SIM_STOPHOUR", Lines(i + 3).ToString.Substring(8, 4).Trim, ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn)
                    Catch ex As Exception
                        Me.SaveValue(File_ID, "SIM_STOPHOUR", "", ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn)
                    End Try
                    Try
                        Me.SaveValue(File_ID, "SIM_STOPMIN", Lines(i + 3).ToString.Substring(12, 4).Trim, ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn)
                    Catch ex As Exception
                        Me.SaveValue(File_ID, "SIM_STOPMIN", "", ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn)
                    End Try

                    Exit For

                ElseIf i = Lines.Count - 1 Then
                    ' If the file has no times section, none of the eight time keys is touched
                    ' here.
                    Me.SaveMessage("00A19", "Section: Simulation Run Times", Read)
                End If
            Next

        End If

    End Function

    ''' <summary>
    ''' Rebuilds the whole file from this File_ID's entries in Value and Name, in the column layout
    ''' that Read expects. Nothing is written unless the target folder exists. The StreamWriter
    ''' replaces any existing file. Missing values are written with fixed fallbacks: "1" or "OUT"
    ''' for grid rows, "OUT" for the directory, and "0" for time fields.
    ''' </summary>
    Public Function Write(ByVal File_ID As String, ByVal Path As String, ByVal Value As Dictionary(Of String, String), _
                          ByVal Name As Dictionary(Of String, String)) As List(Of SortedList)

        Write = New List(Of SortedList)

        Dim Temp_Value As New Dictionary(Of String, String)
        Dim Temp_Name As New Dictionary(Of String, String)
        Dim Lines As New ArrayList
        Dim Line_Ref As String = ""
        Dim Line_Out As String = ""
        Dim k As Integer = 0

        'Throw error if path does not exist
        If Not Directory.Exists(System.IO.Path.GetDirectoryName(Path)) Then Me.SaveMessage("00A12", "Path: " & Path, Write)

        'If no errors were encountered, parse the information
        If Write.Count = 0 Then
            ' Same raw-ID snapshot as in MoveBound, built only when the folder check passed.
            For Each Obj_Key As String In Value.Keys
                If Obj_Key.Contains(File_ID.Substring(0, File_ID.Length - 1)) Then Temp_Value.Add(Me.ReturnKey(File_ID, Obj_Key), Value(Obj_Key))
            Next

            For Each Obj_Key As String In Name.Keys
                If Obj_Key.Contains(File_ID.Substring(0, File_ID.Length - 1)) Then Temp_Name.Add(Me.ReturnKey(File_ID, Obj_Key), Name(Obj_Key))
            Next
        End If

        If Write.Count = 0 Then
            'Start recording information
            Lines.Add("MESH Input, Run Options")

            'Add control flags
            Lines.Add("##### Control Flags #####")
            ' "----#" is the rule line that Read skips between each header and its count.
            Lines.Add("#".PadLeft(5, "-"c))
            k = 0
            For Each Obj_Key As String In Temp_Value.Keys
                If Obj_Key.Contains("CONTROL_") Then k = k + 1
            Next
            ' The count is right-aligned in 5 columns, which is exactly the slice Read converts.
            Lines.Add(k.ToString.PadLeft(5) & " # Number of Control Flags")
            For Each Obj_Key As String In Temp_Value.Keys
                If Obj_Key.Contains("CONTROL_") Then
                    ' The flag name is padded to 20 and the value right-aligned in 4, matching
                    ' Read's cuts at 0..20 and 20..24. Longer names or values shift the columns.
                    ' Flags are written in Value's enumeration order.
                    Line_Out = Obj_Key.Substring(Obj_Key.IndexOf("_") + 1).PadRight(20) & Temp_Value(Obj_Key).PadLeft(4) & " # "

                    If Temp_Name.ContainsKey(Obj_Key) Then Line_Out = Line_Out & Temp_Name(Obj_Key)

                    Lines.Add(Line_Out)

                End If
            Next

            'Add grid points
            Lines.Add("##### Output Grid Points #####")
            Lines.Add("#".PadLeft(5, "-"c))
            'Find the number of grid points stored in the array
            k = 0
            For Each Obj_Key As String In Temp_Value.Keys
                If Obj_Key.Contains("GRID_") Then
                    ' The number of points written is the highest 1-based suffix, not the count of
                    ' keys. Gaps in between are filled with the fallback values below.
                    Dim Obj_Count As Integer = Convert.ToInt32(Obj_Key.Substring(Obj_Key.IndexOf("[") + 1, Obj_Key.IndexOf("]") - Obj_Key.IndexOf("[") - 1))

                    If k < Obj_Count Then k = Obj_Count
                End If
            Next
            Lines.Add(k.ToString.PadLeft(5) & " # Number of Output Grid Points")

            Line_Out = ""
            For i = 0 To k - 1
                ' One "---------#" per point makes the rule line that Read skips at i+3. With k =
                ' 0 this line is empty.
                Line_Out = Line_Out & "#".PadLeft(10, "-"c)
            Next
            Lines.Add(Line_Out)

            For j = 0 To 2
                Line_Out = ""
                For i = 0 To k - 1
                    ' Row 3 (GRID_3) is left-aligned with the fallback "OUT", while rows 1 and 2
                    ' are right-aligned with the fallback "1". Every slot is exactly 10 wide, as
                    ' long as the value fits.
                    If j = 2 Then
                        If Temp_Value.ContainsKey("GRID_" & (j + 1).ToString & "[" & (i + 1).ToString & "]") Then
                            Line_Out = Line_Out & Temp_Value("GRID_" & (j + 1).ToString & "[" & (i + 1).ToString & "]").PadRight(10)
                        Else
                            Line_Out = Line_Out & "OUT".PadRight(10)
                        End If
                    Else
                        If Temp_Value.ContainsKey("GRID_" & (j + 1).ToString & "[" & (i + 1).ToString & "]") Then
                            Line_Out = Line_Out & Temp_Value("GRID_" & (j + 1).ToString & "[" & (i + 1).ToString & "]").PadLeft(10)
                        Else
                            Line_Out = Line_Out & "1".PadLeft(10)
                        End If
                    End If
                Next
                ' Example for k = 2 with GRID_1 values 5 and 7: "         5         7 #1 "
                ' followed by the GRID_1 name, if Name has one.
                Line_Out = Line_Out & " #" & (j + 1).ToString & " "

                If Temp_Name.ContainsKey("GRID_" & (j + 1).ToString) Then Line_Out = Line_Out & Temp_Name("GRID_" & (j + 1).ToString)
                Lines.Add(Line_Out)
            Next

            'Add output directories
            Lines.Add("##### Output Directory #####")
            Lines.Add("#".PadLeft(10, "-"c))
            If Temp_Value.ContainsKey("DIRECTORY") Then
                ' Padded to 10, the width Read cuts. A longer name is written in full.
                Line_Out = Temp_Value("DIRECTORY").PadRight(10)
            Else
                Line_Out = "OUT"
            End If
            Lines.Add(Line_Out & " # Output Directory for Calculated Totals")

            'Add starting and stopping time
            Lines.Add("##### Simulation Run Times #####")
            Line_Out = ""
            For i = 0 To 3
                ' Builds "---#---#---#---#", one rule mark per 4-column time field.
                Line_Out = Line_Out & "#".PadLeft(4, "-"c)
            Next
            Lines.Add(Line_Out)

            Line_Out = ""
            If Temp_Value.ContainsKey("SIM_STARTYEAR") Then
                ' Example: a start year 2001, day 1, hour 0 and minute 0 gives "2001   1   0   0",
                ' followed by the start-time note.
                Line_Out = Line_Out & Temp_Value("SIM_STARTYEAR").PadLeft(4)
            Else
                Line_Out = Line_Out & "0".PadLeft(4)
            End If

            If Temp_Value.ContainsKey("SIM_STARTDAY") Then
                Line_Out = Line_Out & Temp_Value("SIM_STARTDAY").PadLeft(4)
            Else
                Line_Out = Line_Out & "0".PadLeft(4)
            End If

            If Temp_Value.ContainsKey("SIM_STARTHOUR") Then
                Line_Out = Line_Out & Temp_Value("SIM_STARTHOUR").PadLeft(4)
            Else
                Line_Out = Line_Out & "0".PadLeft(4)
            End If

            If Temp_Value.ContainsKey("SIM_STARTMIN") Then
                Line_Out = Line_Out & Temp_Value("SIM_STARTMIN").PadLeft(4)
            Else
                Line_Out = Line_Out & "0".PadLeft(4)
            End If

            Line_Out = Line_Out & " # Sim. Start Time (Year, Julian Day, Hour, Min.)"

            Lines.Add(Line_Out)

            Line_Out = ""
            If Temp_Value.ContainsKey("SIM_STOPYEAR") Then
                Line_Out = Line_Out & Temp_Value("SIM_STOPYEAR").PadLeft(4)
            Else
                Line_Out = Line_Out & "0".PadLeft(4)
            End If

            If Temp_Value.ContainsKey("SIM_STOPDAY") Then
                Line_Out = Line_Out & Temp_Value("SIM_STOPDAY").PadLeft(4)
            Else
                Line_Out = Line_Out & "0".PadLeft(4)
            End If

            If Temp_Value.ContainsKey("SIM_STOPHOUR") Then
                Line_Out = Line_Out & Temp_Value("SIM_STOPHOUR").PadLeft(4)
            Else
                Line_Out = Line_Out & "0".PadLeft(4)
            End If

            If Temp_Value.ContainsKey("SIM_STOPMIN") Then
                Line_Out = Line_Out & Temp_Value("SIM_STOPMIN").PadLeft(4)
            Else
                Line_Out = Line_Out & "0".PadLeft(4)
            End If

            Line_Out = Line_Out & " # Sim. Stop Time (Year, Julian Day, Hour, Min.)"

            Lines.Add(Line_Out)

            'Add ID number
            Lines.Add("123456789012345678901234  ParaMESH_1.2")

            'Write the lines to the file
            If Not IsNothing(Lines) Then
                Try
                    ' Every built line is written in order, and the final column ruler line is
                    ' ignored by Read because it has no "#####".
                    Using FileOUT As New StreamWriter(Path)
                    'Write the main body of the image from memory to the buffer file
                    With FileOUT
                        For Each Line_Ref In Lines

                            .WriteLine(Line_Ref)
                        Next

                        'Close the file
                        .Close()
                    End With
                    End Using
                Catch ex As Exception
                    ' Any create or write failure, such as a locked file, is reported as 00A18
                    ' instead of being thrown.
                    Me.SaveMessage("00A18", "Path: " & Path, Write)
                End Try

            End If

        End If

    End Function

End Class
