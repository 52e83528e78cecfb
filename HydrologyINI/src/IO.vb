Imports System.Drawing
Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms

Public Class IO
#Region "Supporting Procedure(s)"
    ''' <summary>
    ''' Each message gets its own one-entry SortedList, so the same code can be recorded many times.
    ''' A single SortedList would throw on the repeated key.
    ''' </summary>
    Public Sub SaveMessage(ByVal Obj_ID As String, ByVal Obj_Detail As String, ByRef Obj_Message As List(Of SortedList))

        '''''''''''''''''''''''
        'Adds a formatted message to the message collection.
        '''''''''''''''''''''''
        Dim Save As New SortedList

        Save.Add(Obj_ID, Obj_Detail)
        Obj_Message.Add(Save)

    End Sub

    Public Function Start(ByVal File_ID As String, _
    ByRef ParameterID As Dictionary(Of String, String), _
    ByRef Value As Dictionary(Of String, String), _
    ByRef BackupValue As Dictionary(Of String, String), _
    ByRef Modified As Dictionary(Of String, Boolean), _
    ByRef Optimize As Dictionary(Of String, Boolean), _
    ByRef Verify As Dictionary(Of String, Boolean), _
    ByRef ShowWarn As Dictionary(Of String, Boolean), _
    ByVal DefaultValue As Dictionary(Of String, String)) As List(Of SortedList)

        '''''''''''''''''''''''
        'Initializes default flags according to the file in question.
        'Input(s)
        '   1) File_ID: ID of the file.
        '   2) ParameterID: Collection containing the full ID of the object.
        '   3) Value: Collection containing the value of the object.
        '   4) BackupValue: Collection containing the value of the object before being modified.
        '   5) Modified: Collection containing a flag if the object is modified.
        '   6) Optimize: Collection containing a flag if the object is optimized.
        '   7) Verify: Collection containing a flag if the object is verified.
        '   8) ShowWarn: Collection containing a flag if the object would display a warning.
        '   9) DefaultValue: Collection of all default values used for Start().
        'Output(s)
        '   1) Message: Shows if the model is configured properly.
        'Local(s)
        '   1) A_Message: Collection of warning message(s).
        'Returns
        '   1) An updated list of warning message(s).
        '''''''''''''''''''''''
        Dim A_Message As New List(Of SortedList)

        'Options
        For Obj_Count As Integer = 0 To 0
        Next

        'WF_R2
        For Obj_Field As Integer = 0 To 4
            ' The field index is passed as Obj_Count, giving keys WF_R2[1] to WF_R2[5], the form
            ' Read and Write use. The default is looked up under the key without counters, so
            ' DefaultValue must hold it or the lookup throws.
            SaveValue(File_ID, "WF_R2", DefaultValue(BuildKey(File_ID, "WF_R2")), _
            ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, Obj_Field)
        Next

        'GRU-Independent Hydrologic Parameters
        For Obj_Count As Integer = 0 To 0
        Next

        'GRU-Dependent Hydrologic Parameters
        For Obj_Count As Integer = 0 To 0

            'DEPEN_
            For Obj_Field As Integer = 0 To 2
                ' Obj_Count stays 0, so the defaults form one GRU column with parameters DEPEN_1
                ' to DEPEN_3, each keyed [1].
                SaveValue(File_ID, "DEPEN_" & (Obj_Field + 1).ToString(), DefaultValue(BuildKey(File_ID, "DEPEN_" & (Obj_Field + 1).ToString())), _
                ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, Obj_Count)
            Next

        Next

        Return A_Message
    End Function

    ''' <summary>
    ''' Nests the object inside the file ID's brackets by inserting before the ID's last character.
    ''' With File_ID "mesh_2[4]", Obj_ID "WF_R2" gives "mesh_2[4;WF_R2]". Adding Obj_Count 2 gives
    ''' "mesh_2[4;WF_R2[3]]". Obj_Count 0 with Obj_Field 1 gives "[1:2]". Counters come in
    ''' zero-based and appear one-based in the key. Obj_Field is ignored unless Obj_Count is also
    ''' given.
    ''' </summary>
    Public Function BuildKey(ByVal File_ID As String, ByVal Obj_ID As String, Optional ByVal Obj_Count As Integer = -1, Optional ByVal Obj_Field As Integer = -1) As String

        '''''''''''''''''''''''
        'Assembles the parts into a ID key.
        'Input(s)
        '   1) File_ID: ID of the file.
        '   2) Obj_ID: ID of the object.
        '   3) Obj_Count: Counter for multiple file sections.
        '   4) Obj_Field: Counter for multiple fields in a line.
        'Local(s)
        '   1) Key: Assembled ID key.
        '''''''''''''''''''''''
        Dim Key As String = File_ID.Insert(File_ID.Length - 1, ";" & Obj_ID)

        If Obj_Count > -1 And Obj_Field > -1 Then
            Key = Key.Insert(Key.Length - 1, "[" & (Obj_Count + 1).ToString & ":" & (Obj_Field + 1).ToString & "]")
        ElseIf Obj_Count > -1 Then
            Key = Key.Insert(Key.Length - 1, "[" & (Obj_Count + 1).ToString & "]")
        End If

        Return Key
    End Function

    ''' <summary>
    ''' The Item setter adds or overwrites, so saving an existing key resets its backup to the new
    ''' value and sets every flag to True. ParameterID stores the key without counters:
    ''' "mesh_2[4;DEPEN_2[3]]" maps to "mesh_2[4;DEPEN_2]", a value shared by the whole array.
    ''' </summary>
    Public Sub SaveValue(ByVal File_ID As String, ByVal Obj_ID As String, ByVal Obj_Value As String, _
    ByRef ParameterID As Dictionary(Of String, String), _
    ByRef Value As Dictionary(Of String, String), _
    ByRef BackupValue As Dictionary(Of String, String), _
    ByRef Modified As Dictionary(Of String, Boolean), _
    ByRef Optimize As Dictionary(Of String, Boolean), _
    ByRef Verify As Dictionary(Of String, Boolean), _
    ByRef ShowWarn As Dictionary(Of String, Boolean), _
    Optional ByVal Obj_Count As Integer = -1, _
    Optional ByVal Obj_Field As Integer = -1)

        '''''''''''''''''''''''
        'Saves an object to memory.
        'Input(s)
        '   1) File_ID: ID of the file.
        '   2) Obj_ID: ID of the object.
        '   3) Obj_Value: Value of the object.
        '   4) ParameterID: Collection containing the full ID of the object.
        '   5) Value: Collection containing the value of the object.
        '   6) BackupValue: Collection containing the value of the object before being modified.
        '   7) Modified: Collection containing a flag if the object is modified.
        '   8) Optimize: Collection containing a flag if the object is optimized.
        '   9) Verify: Collection containing a flag if the object is verified.
        '   10) ShowWarn: Collection containing a flag if the object would display a warning.
        '   11) Obj_Count: Counter for multiple file sections.
        '   12) Obj_Field: Counter for multiple fields in a line.
        '''''''''''''''''''''''
        ParameterID.Item(BuildKey(File_ID, Obj_ID, Obj_Count, Obj_Field)) = File_ID.Insert(File_ID.Length - 1, ";" & Obj_ID)
        Value.Item(BuildKey(File_ID, Obj_ID, Obj_Count, Obj_Field)) = Obj_Value
        BackupValue.Item(BuildKey(File_ID, Obj_ID, Obj_Count, Obj_Field)) = Obj_Value
        Modified.Item(BuildKey(File_ID, Obj_ID, Obj_Count, Obj_Field)) = True
        Optimize.Item(BuildKey(File_ID, Obj_ID, Obj_Count, Obj_Field)) = True
        Verify.Item(BuildKey(File_ID, Obj_ID, Obj_Count, Obj_Field)) = True
        ShowWarn.Item(BuildKey(File_ID, Obj_ID, Obj_Count, Obj_Field)) = True
    End Sub

    ''' <summary>
    ''' Builds the dialog but does not show it. Callers find controls by Name through the exact
    ''' nesting Container, Panel1, Top_Panel (Box_Message, Box_Choose) and Container, Panel2,
    ''' Cmd_Panel (Opt_RemoveAll). Controls(name) searches direct children only, so renaming or
    ''' moving a control makes those lookups return Nothing.
    ''' </summary>
    Public Function ShowChoose() As Form

        '''''''''''''''''''''''
        'Show the modal form for multiple choices.
        'Output(s)
        '   1) Box: Modal form with specific layout and controls.
        '''''''''''''''''''''''
        Dim Box As New Form
        Dim Box_Choose As ComboBox
        Dim Box_Message As Label
        Dim Cmd_Choose As Button
        Dim Cmd_Exit As Label
        Dim Opt_RemoveAll As CheckBox
        Dim Container As SplitContainer
        Dim Cmd_Panel, Top_Panel As TableLayoutPanel

        With Box
            Cmd_Exit = New Label
            With Cmd_Exit
                .Dock = DockStyle.Fill
                .Text = "Click Continue to close this dialog."
                .TextAlign = ContentAlignment.MiddleLeft
            End With


            Cmd_Choose = New Button
            With Cmd_Choose
                .Dock = DockStyle.Fill
                .Text = "Continue"

                ' Both buttons end the dialog through its DialogResult, which returns from ShowDialog
                ' and leaves the form undisposed. Callers read the selection rather than the result.
                AddHandler Cmd_Choose.Click, AddressOf On_Click
            End With

            Opt_RemoveAll = New CheckBox
            With Opt_RemoveAll
                .Appearance = Appearance.Button
                .Dock = DockStyle.Fill
                .Name = "Opt_RemoveAll"
                .Text = "Remove All"
                .TextAlign = ContentAlignment.MiddleCenter
                ' Hidden unless a caller shows it; only the option and GRU-independent removals
                ' do.
                .Visible = False

                AddHandler Opt_RemoveAll.Click, AddressOf On_Remove
            End With

            Box_Choose = New ComboBox
            With Box_Choose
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

            Top_Panel = New TableLayoutPanel
            With Top_Panel

                ' Box_Message spans all three columns of the top row. The combo sits in the middle
                ' column, between 170- and 20-pixel gaps.
                .SetColumnSpan(Box_Message, 3)
                .ColumnCount = 3
                .ColumnStyles.Add(New ColumnStyle(SizeType.Absolute, 170))
                .ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 100))
                .ColumnStyles.Add(New ColumnStyle(SizeType.Absolute, 20))


                .Controls.Add(Box_Message, 0, 0)
                .Controls.Add(Box_Choose, 1, 2)
                .Dock = DockStyle.Fill
                .Name = "Top_Panel"
                .RowCount = 4
                .RowStyles.Add(New RowStyle(SizeType.Absolute, 32))
                .RowStyles.Add(New RowStyle(SizeType.Absolute, 3))
                .RowStyles.Add(New RowStyle(SizeType.Absolute, 23))
                .RowStyles.Add(New RowStyle(SizeType.Percent, 100))

            End With

            Cmd_Panel = New TableLayoutPanel
            With Cmd_Panel
                .ColumnCount = 3
                .ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 100))
                .ColumnStyles.Add(New ColumnStyle(SizeType.Absolute, 100))
                .ColumnStyles.Add(New ColumnStyle(SizeType.Absolute, 100))

                .Controls.Add(Cmd_Exit, 0, 0)
                .Controls.Add(Opt_RemoveAll, 1, 0)
                .Controls.Add(Cmd_Choose, 2, 0)
                .Dock = DockStyle.Fill
                .Name = "Cmd_Panel"
                .RowCount = 1
                .RowStyles.Add(New RowStyle(SizeType.Percent, 100))
            End With

            Container = New SplitContainer
            With Container
                .BackColor = SystemColors.Control
                .Dock = DockStyle.Fill
                .FixedPanel = FixedPanel.Panel2
                .IsSplitterFixed = True
                .Name = "Container"
                .Orientation = Orientation.Horizontal

                With .Panel1
                    .BackColor = SystemColors.Window
                    .Controls.Add(Top_Panel)
                    .Padding = New System.Windows.Forms.Padding(5, 9, 5, 8)
                End With

                With .Panel2
                    .BackColor = SystemColors.Control
                    .Controls.Add(Cmd_Panel)
                    .Padding = New System.Windows.Forms.Padding(5)
                End With

                .Panel2MinSize = 40
                .SplitterDistance = 85
                .SplitterWidth = 2
            End With

            .Controls.Add(Container)

            .FormBorderStyle = Windows.Forms.FormBorderStyle.FixedSingle

            .MaximizeBox = False
            .MinimizeBox = False
            .Text = "ParaMESH"
            .ShowInTaskbar = False
            .Size = New Size(520, 153)
            .SizeGripStyle = SizeGripStyle.Hide
            .StartPosition = FormStartPosition.CenterScreen


        End With

        Return Box
    End Function

    ''' <summary>
    ''' Copies one entry, column or row onto another. When Target is -1 or the source is not found,
    ''' it instead appends a blank one at the next free index. The source is never cleared;
    ''' RemoveBound deletes by shifting later entries down one at a time and then removing the last.
    ''' Source and Target are zero-based, while keys are one-based. An Obj_Key ending in ":STOP"
    ''' skips the call into the linked library.
    ''' </summary>
    Public Function MoveBound(ByVal File_ID As String, ByVal Obj_Key As String, _
    ByRef ParameterID As Dictionary(Of String, String), _
    ByRef Value As Dictionary(Of String, String), _
    ByRef BackupValue As Dictionary(Of String, String), _
    ByRef Modified As Dictionary(Of String, Boolean), _
    ByRef Optimize As Dictionary(Of String, Boolean), _
    ByRef Verify As Dictionary(Of String, Boolean), _
    ByRef ShowWarn As Dictionary(Of String, Boolean), _
    ByVal Name As Dictionary(Of String, String), _
    ByVal DefaultValue As Dictionary(Of String, String), _
    ByVal Source As Integer, ByVal Target As Integer) As List(Of SortedList)

        '''''''''''''''''''''''
        'Moves the upper-bound fields of GRU-dependent parameters and dimensions of GRU-dependent 
        'parameters to a specified target of array.
        'Input(s)
        '   1) File_ID: ID of the file.
        '   2) Obj_Key: ID of the user-specified object.
        '   3) ParameterID: Collection containing the full ID of the object.
        '   4) Value: Collection containing the value of the object.
        '   5) BackupValue: Collection containing the value of the object before being modified.
        '   6) Modified: Collection containing a flag if the object is modified.
        '   7) Optimize: Collection containing a flag if the object is optimized.
        '   8) Verify: Collection containing a flag if the object is verified.
        '   9) ShowWarn: Collection containing a flag if the object would display a warning.
        '   10) Name: Collection containing a full list of the file's object names.
        '   11) DefaultValue: Collection containing the list of default values.
        '   12) Source: Array source of movement.
        '   13) Target: Array target of movement.
        'Local(s)
        '   1) A_Message: Collection of warning message(s).
        '   2) Key_Value: Collection containing the ID key and its value.
        '   3) Key_Name: Collection containing the ID key and its name.
        '   4) Obj_ID: ID of the user-specified object without the keyword ":STOP".
        '   5) Counter: User-specified iteration loop.
        '   6) Last: ID of the last array.
        'Returns
        '   1) An updated list of warning message(s).
        '''''''''''''''''''''''
        Dim A_Message As New List(Of SortedList)
        Dim Key_Value As New Dictionary(Of String, String), Key_Name As New Dictionary(Of String, String)
        Dim Last As Integer = -1
        Dim Counter As Integer = 0

        'FIND ALL RECORD OF VALUE/NAME HAVING THE SAME FILE ID
        For Each Key As String In Value.Keys
            If Key.Contains(File_ID.Substring(0, File_ID.Length - 1)) Then
                Key_Value.Add(ReturnKey(File_ID, Key), Value(Key))
            End If
        Next

        For Each Key As String In Name.Keys
            If Key.Contains(File_ID.Substring(0, File_ID.Length - 1)) Then
                Key_Name.Add(ReturnKey(File_ID, Key), Name(Key))
            End If
        Next

        'REMOVES THE KEYWORD ":STOP" FROM THE ID
        Dim Obj_ID As String = Obj_Key
        With Obj_ID
            If .Contains(":STOP") Then
                ' Cuts from the last colon, so "DEPEN_COUNTX:STOP" becomes "DEPEN_COUNTX".
                Obj_ID = .Remove(.LastIndexOf(":"))
            End If
        End With

        Select Case Obj_ID

            '==========================================================================================================
            ' Options
            '==========================================================================================================
            Case "OPTION_COUNT"

                'FIND THE LAST TRACE OF THE ARRAY
                For Each Key As String In Key_Value.Keys
                    If Key.Contains("OPTION_") Then
                        Counter += 1
                    End If
                Next

                ' Counter is the number of OPTION_ entries, so the next free number is one more: 3
                ' options give OPTION_4. Message 00A29 records that Name holds no entry for that
                ' number.
                Counter += 1
                If Not Key_Name.ContainsKey("OPTION_" & Counter.ToString) Then
                    SaveMessage("00A29", "ID: OPTION_" & Counter.ToString, A_Message)
                End If

                'IF FOUND, MOVE THE BOUND
                If Key_Value.ContainsKey("OPTION_" & (Source + 1).ToString) And Target > -1 Then
                    ' With zero-based Source 2 and Target 1, OPTION_3 is copied onto OPTION_2.
                    SaveValue(File_ID, "OPTION_" & (Target + 1).ToString, Key_Value("OPTION_" & (Source + 1).ToString), ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn)

                    'IF NOT FOUND, ADD A NEW TRACE
                Else
                    SaveValue(File_ID, "OPTION_" & Counter.ToString, "", ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn)
                End If


                '==========================================================================================================
                ' GRU-Independent Hydrologic Parameters
                '==========================================================================================================
            Case "INDEP_COUNT"

                For Each Key As String In Key_Value.Keys
                    If Key.Contains("INDEP_") Then
                        Counter += 1
                    End If
                Next
                Counter += 1
                If Not Key_Name.ContainsKey("INDEP_" & Counter.ToString) Then SaveMessage("00A29", "ID: INDEP_" & Counter.ToString, A_Message)

                If Key_Value.ContainsKey("INDEP_" & (Source + 1).ToString) And Target > -1 Then
                    SaveValue(File_ID, "INDEP_" & (Target + 1).ToString, Key_Value("INDEP_" & (Source + 1).ToString), ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn)
                Else
                    SaveValue(File_ID, "INDEP_" & Counter.ToString, "", ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn)
                End If


                '==========================================================================================================
                ' GRU-Dependent Hydrologic Parameters (Part 1/2: Unit Definition)
                '==========================================================================================================
            Case "DEPEN_COUNTX"
                Dim GRU_Count As Integer = 0

                For Each Key As String In Key_Value.Keys
                    If Key.Contains("DEPEN_") Then
                        ' The GRU index is the text between the first "[" and "]". Every DEPEN_
                        ' key must carry one, or the conversion throws.
                        Dim Match_Count As Integer = Convert.ToInt32(Key.Substring(Key.IndexOf("[") + 1, Key.IndexOf("]") - Key.IndexOf("[") - 1))
                        If Match_Count > GRU_Count Then
                            GRU_Count = Match_Count
                        End If
                    End If
                Next

                'Retrieve the existing number of hydrologic parameters.
                For Each Key As String In Key_Value.Keys
                    If Key.Contains("DEPEN_") Then
                        ' The parameter number is the text between the first "_" and the last "[".
                        ' For example, DEPEN_12[3] gives 12.
                        Dim Match_Count As Integer = Convert.ToInt32(Key.Substring(Key.IndexOf("_") + 1, Key.LastIndexOf("[") - Key.IndexOf("_") - 1))
                        If Match_Count > Counter Then
                            Counter = Match_Count
                        End If
                    End If
                Next

                ' And binds tighter than Or, so this reads (Source > -1 And Target > -1) Or
                ' GRU_Count < 12. Moving an existing column is always allowed. Appending a new
                ' column is refused once 12 GRUs exist.
                If Source > -1 And Target > -1 Or GRU_Count < 12 Then
                    If Not Obj_Key.Contains(":STOP") Then
                        Try
                            'This segment of code allows the interfacing application to communicate 
                            'directly with the related application when MoveBound() procedure is 
                            'invoked.
                            Dim File_Assembly As Assembly = System.Reflection.Assembly.LoadFrom(System.IO.Directory.GetCurrentDirectory & "\mesh_2\subroutines\ClassINI.dll")
                            Dim FileType As Type = File_Assembly.GetType("File.IO")
                            If Not IsNothing(FileType) Then
                                Dim FileMethod As MethodInfo = FileType.GetMethod("MoveBound")
                                If Not IsNothing(FileMethod) Then
                                    Dim FileObject As Object = Activator.CreateInstance(FileType)
                                    ' The object key carries ":STOP", the same mark this class
                                    ' uses to skip its own call into the library.
                                    Dim Parameters As Object() = {"mesh_2[4]", "GRU_COUNT:STOP", ParameterID, Value, BackupValue, _
                                    Modified, Optimize, Verify, ShowWarn, Name, DefaultValue, -1, -1}
                                    Try
                                        Dim A_Message_2 As List(Of SortedList) = _
                                        FileMethod.Invoke(FileObject, Parameters)
                                    Catch ex As Exception
                                        SaveMessage("00A22", "Calling: " & File_Assembly.ManifestModule.Name & ", " & ex.Message, A_Message)
                                    End Try
                                End If
                            End If
                        Catch ex As Exception
                            SaveMessage("00A31", "Calling: ClassINI.dll, " & ex.Message, A_Message)
                        End Try
                        Obj_Key = Obj_Key & ":STOP"
                    End If

                    For Filter As Integer = 1 To Counter
                        'IF FOUND, MOVE THE BOUND
                        If Key_Value.ContainsKey("DEPEN_" & Filter.ToString & "[" & (Source + 1).ToString & "]") And Target > -1 Then
                            ' Copies column Source + 1 into column Target + 1 for every parameter.
                            SaveValue(File_ID, "DEPEN_" & Filter.ToString, Key_Value("DEPEN_" & Filter.ToString & "[" & (Source + 1).ToString & "]"), ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, Target)

                            'IF NOT FOUND, ADD A NEW TRACE
                        Else
                            ' GRU_Count is the highest one-based index and SaveValue adds one to
                            ' it, so the blank column lands just past the last one: with 3 GRUs it
                            ' creates DEPEN_n[4].
                            SaveValue(File_ID, "DEPEN_" & Filter.ToString, "", ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, GRU_Count)
                        End If
                    Next
                Else
                    SaveMessage("00A28", "Maximum number of GRU-Dependent Hydrologic Parameters allowed: 12", A_Message)
                End If


                '==========================================================================================================
                ' GRU-Dependent Hydrologic Parameters (Part 2/2: Object Definition)
                '==========================================================================================================
            Case "DEPEN_COUNTY"
                Dim Filter_First As Integer = 0

                'Retrieve the existing number of GRUs.
                For Each Key As String In Key_Value.Keys
                    If Key.Contains("DEPEN_") Then
                        Dim Match_Count As Integer = Convert.ToInt32(Key.Substring(Key.IndexOf("[") + 1, Key.IndexOf("]") - Key.IndexOf("[") - 1))
                        If Match_Count > Counter Then
                            Counter = Match_Count
                        End If
                    End If
                Next

                'Retrieve the existing number of hydrologic parameters.
                For Each Key As String In Key_Value.Keys
                    If Key.Contains("DEPEN_") Then
                        Dim Match_Count As Integer = Convert.ToInt32(Key.Substring(Key.IndexOf("_") + 1, Key.LastIndexOf("[") - Key.IndexOf("_") - 1))
                        If Match_Count > Filter_First Then
                            Filter_First = Match_Count
                        End If
                    End If
                Next

                ' The new parameter number is one past the highest; with DEPEN_1 to DEPEN_3
                ' present it is 4.
                Filter_First += 1
                If Not Key_Name.ContainsKey("DEPEN_" & Filter_First.ToString) Then
                    SaveMessage("00A29", "ID: DEPEN_" & Filter_First.ToString, A_Message)
                End If

                For Filter As Integer = 0 To Counter - 1
                    If Key_Value.ContainsKey("DEPEN_" & (Source + 1).ToString & "[" & (Filter + 1).ToString & "]") And Target > -1 Then
                        ' Copies row DEPEN_(Source + 1) onto row DEPEN_(Target + 1) in every GRU
                        ' column.
                        SaveValue(File_ID, "DEPEN_" & (Target + 1).ToString, Key_Value("DEPEN_" & (Source + 1).ToString & "[" & (Filter + 1).ToString & "]"), ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, Filter)
                    Else
                        SaveValue(File_ID, "DEPEN_" & Filter_First.ToString, "", ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, Filter)
                    End If
                Next

        End Select

        Return A_Message
    End Function

    Public Sub RemoveValue(ByVal File_ID As String, ByVal Obj_ID As String, _
    ByRef ParameterID As Dictionary(Of String, String), _
    ByRef Value As Dictionary(Of String, String), _
    ByRef BackupValue As Dictionary(Of String, String), _
    ByRef Modified As Dictionary(Of String, Boolean), _
    ByRef Optimize As Dictionary(Of String, Boolean), _
    ByRef Verify As Dictionary(Of String, Boolean), _
    ByRef ShowWarn As Dictionary(Of String, Boolean), _
    Optional ByVal Obj_Count As Integer = -1, _
    Optional ByVal Obj_Field As Integer = -1)

        '''''''''''''''''''''''
        'Removes multiple file sections from memory.
        'Input(s)
        '   1) File_ID: ID of the file.
        '   2) Obj_ID: ID of the object.
        '   3) ParameterID: Collection containing the full ID of the object.
        '   4) Value: Collection containing the value of the object.
        '   5) BackupValue: Collection containing the value of the object before being modified.
        '   6) Modified: Collection containing a flag if the object is modified.
        '   7) Optimize: Collection containing a flag if the object is optimized.
        '   8) Verify: Collection containing a flag if the object is verified.
        '   9) ShowWarn: Collection containing a flag if the object would display a warning.
        '   10) Obj_Count: Counter for multiple file sections.
        '   11) Obj_Field: Counter for multiple fields in a line.
        'Local(s)
        '   1) Key: ID key in search of.
        '''''''''''''''''''''''
        Dim Key As String = BuildKey(File_ID, Obj_ID, Obj_Count, Obj_Field)

        If ParameterID.ContainsKey(Key) Then ParameterID.Remove(Key)
        If Value.ContainsKey(Key) Then Value.Remove(Key)
        If BackupValue.ContainsKey(Key) Then BackupValue.Remove(Key)
        If Modified.ContainsKey(Key) Then Modified.Remove(Key)
        If Optimize.ContainsKey(Key) Then Optimize.Remove(Key)
        If Verify.ContainsKey(Key) Then Verify.Remove(Key)
        If ShowWarn.ContainsKey(Key) Then ShowWarn.Remove(Key)
    End Sub

    Public Function RemoveBound(ByVal File_ID As String, ByVal Obj_Key As String, _
    ByRef ParameterID As Dictionary(Of String, String), _
    ByRef Value As Dictionary(Of String, String), _
    ByRef BackupValue As Dictionary(Of String, String), _
    ByRef Modified As Dictionary(Of String, Boolean), _
    ByRef Optimize As Dictionary(Of String, Boolean), _
    ByRef Verify As Dictionary(Of String, Boolean), _
    ByRef ShowWarn As Dictionary(Of String, Boolean), _
    ByVal Name As Dictionary(Of String, String), _
    ByVal DefaultValue As Dictionary(Of String, String), _
    ByVal Obj_Remove As Integer) As List(Of SortedList)

        '''''''''''''''''''''''
        'Removes the upper-bound fields of GRU-dependent parameters and dimensions of GRU-dependent 
        'parameters.
        'Input(s)
        '   1) File_ID: ID of the file.
        '   2) Obj_Key: ID of the user-specified object.
        '   3) ParameterID: Collection containing the full ID of the object.
        '   4) Value: Collection containing the value of the object.
        '   5) BackupValue: Collection containing the value of the object before being modified.
        '   6) Modified: Collection containing a flag if the object is modified.
        '   7) Optimize: Collection containing a flag if the object is optimized.
        '   8) Verify: Collection containing a flag if the object is verified.
        '   9) ShowWarn: Collection containing a flag if the object would display a warning.
        '   10) Name: Collection containing a full list of the file's object names.
        '   11) DefaultValue: Collection containing the list of default values.
        '   12) Obj_Remove: Index of the object to be removed (-1 to let the user choose).
        'Local(s)
        '   1) A_Message: Collection of warning message(s).
        '   2) Key_Value: Collection containing the ID key and its value.
        '   3) Key_Name: Collection containing the ID key and its name.
        '   4) Obj_ID: ID of the user-specified object without the keyword ":STOP".
        '   5) Counter: Loop variable for iteration.
        'Returns
        '   1) An updated list of warning message(s).
        '''''''''''''''''''''''
        Dim A_Message As New List(Of SortedList)
        Dim Key_Value As New Dictionary(Of String, String), Key_Name As New Dictionary(Of String, String)
        Dim Counter As Integer = 0

        'FIND ALL RECORD OF VALUE/NAME HAVING THE SAME FILE ID
        For Each Key As String In Value.Keys
            If Key.Contains(File_ID.Substring(0, File_ID.Length - 1)) Then
                Key_Value.Add(ReturnKey(File_ID, Key), Value(Key))
            End If
        Next

        For Each Key As String In Name.Keys
            If Key.Contains(File_ID.Substring(0, File_ID.Length - 1)) Then
                Key_Name.Add(ReturnKey(File_ID, Key), Name(Key))
            End If
        Next

        'REMOVES THE KEYWORD ":STOP" FROM THE ID
        Dim Obj_ID As String = Obj_Key
        With Obj_ID
            If .Contains(":STOP") Then
                Obj_ID = .Remove(.LastIndexOf(":"))
            End If
        End With

        Select Case Obj_ID

            '==========================================================================================================
            ' Options
            '==========================================================================================================
            Case "OPTION_COUNT"
                Dim Obj_List As New List(Of String)

                'Retrieve the existing number of option flag, the sum of all traces with the identified string.
                For Each Key As String In Key_Value.Keys
                    If Key.Contains("OPTION_") Then
                        Counter += 1
                    End If
                Next

                'Assemble the options to choose from.
                For A As Integer = 1 To Counter
                    Obj_List.Add("Option Flag " & A.ToString)
                Next

                'A user-interactive form to help the user choose an object to be removed.
                If Obj_List.Count > 0 Then
                    Dim Box As Form = ShowChoose()
                    Dim Box_Numbers As New ComboBox
                    Dim Opt_RemoveAll As New CheckBox

                    With Box

                        With CType(CType(.Controls("Container"), SplitContainer).Panel1.Controls("Top_Panel"), TableLayoutPanel)
                            CType(.Controls("Box_Message"), Label).Text = "Please select which option flag to remove from the collection..."
                            Box_Numbers = CType(.Controls("Box_Choose"), ComboBox)
                        End With

                        Box_Numbers.Items.AddRange(Obj_List.ToArray)

                        With CType(CType(.Controls("Container"), SplitContainer).Panel2.Controls("Cmd_Panel"), TableLayoutPanel)
                            Opt_RemoveAll = CType(.Controls("Opt_RemoveAll"), CheckBox)
                        End With

                        Opt_RemoveAll.Visible = True
                        .ShowDialog()
                    End With

                    If Opt_RemoveAll.Checked Then
                        ' RemoveValue edits the caller's dictionaries while this loop walks the
                        ' local copy Key_Value, so the enumeration is not disturbed. RemoveValue
                        ' rebuilds the full key from the short one.
                        For Each Key As String In Key_Value.Keys
                            If Key.Contains("OPTION_") Then
                                RemoveValue(File_ID, Key, ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn)
                            End If
                        Next
                    Else
                        ' Any index passed in by the caller is replaced by the dialog selection. A
                        ' selection of -1 leaves everything unchanged.
                        Obj_Remove = Box_Numbers.SelectedIndex

                        ' Counter becomes the last zero-based index. Example with 4 options,
                        ' removing index 1: OPTION_3 is copied to OPTION_2, OPTION_4 to OPTION_3,
                        ' and then OPTION_4 is removed.
                        Counter -= 1
                        If Obj_Remove > -1 Then
                            For Filter As Integer = Obj_Remove To Counter - 1
                                MoveBound(File_ID, Obj_ID, ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, Name, DefaultValue, Filter + 1, Filter)
                            Next

                            RemoveValue(File_ID, "OPTION_" & (Counter + 1).ToString, ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn)
                        End If
                    End If

                    ' Ending ShowDialog does not dispose the form, so it is disposed here.
                    Box.Dispose()
                    Box = Nothing
                End If


                '==========================================================================================================
                ' GRU-Independent Hydrologic Parameters
                '==========================================================================================================
            Case "INDEP_COUNT"
                Dim Obj_List As New List(Of String)

                For Each Key As String In Key_Value.Keys
                    If Key.Contains("INDEP_") Then
                        Counter += 1
                    End If
                Next

                'Assemble the objects to choose from.
                For A As Integer = 1 To Counter
                    Obj_List.Add("GRU-Independent Hydrologic Parameter " & A.ToString)
                Next

                'A user-interactive form to help the user choose an object to be removed.
                If Obj_List.Count > 0 Then
                    Dim Box As Form = ShowChoose()
                    Dim Box_Numbers As New ComboBox
                    Dim Opt_RemoveAll As New CheckBox

                    With Box
                        With CType(CType(.Controls("Container"), SplitContainer).Panel1.Controls("Top_Panel"), TableLayoutPanel)
                            CType(.Controls("Box_Message"), Label).Text = "Please select which GRU-independent hydrologic parameter to remove from the collection..."
                            Box_Numbers = CType(.Controls("Box_Choose"), ComboBox)
                        End With

                        Box_Numbers.Items.AddRange(Obj_List.ToArray)

                        With CType(CType(.Controls("Container"), SplitContainer).Panel2.Controls("Cmd_Panel"), TableLayoutPanel)
                            Opt_RemoveAll = CType(.Controls("Opt_RemoveAll"), CheckBox)
                        End With

                        Opt_RemoveAll.Visible = True
                        .ShowDialog()
                    End With

                    If Opt_RemoveAll.Checked Then
                        For Each Key As String In Key_Value.Keys
                            If Key.Contains("INDEP_") Then
                                RemoveValue(File_ID, Key, ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn)
                            End If
                        Next
                    Else
                        Obj_Remove = Box_Numbers.SelectedIndex

                        Counter -= 1
                        If Obj_Remove > -1 Then
                            For Filter As Integer = Obj_Remove To Counter - 1
                                MoveBound(File_ID, Obj_ID, ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, Name, DefaultValue, Filter + 1, Filter)
                            Next

                            RemoveValue(File_ID, "INDEP_" & (Counter + 1).ToString, ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn)
                        End If
                    End If

                    Box.Dispose()
                    Box = Nothing
                End If


                '==========================================================================================================
                ' GRU-Dependent Hydrologic Parameters (Part 1/2: Unit Definition)
                '==========================================================================================================
            Case "DEPEN_COUNTX"
                Dim GRU_Total As Integer = 0, Filter_Total As Integer = 0, Obj_List As New List(Of String)

                'Retrieve the existing number of GRUs.
                For Each Key As String In Key_Value.Keys
                    If Key.Contains("DEPEN_") Then
                        Dim Match_Count As Integer = Convert.ToInt32(Key.Substring(Key.IndexOf("[") + 1, Key.IndexOf("]") - Key.IndexOf("[") - 1))
                        If Match_Count > GRU_Total Then
                            GRU_Total = Match_Count
                        End If
                    End If
                Next

                'Retrieve the existing number of hydrologic parameters.
                For Each Key As String In Key_Value.Keys
                    If Key.Contains("DEPEN_") Then
                        Dim Match_Count As Integer = Convert.ToInt32(Key.Substring(Key.IndexOf("_") + 1, Key.LastIndexOf("[") - Key.IndexOf("_") - 1))
                        If Match_Count > Filter_Total Then
                            Filter_Total = Match_Count
                        End If
                    End If
                Next

                'Assemble the objects to choose from.
                For A As Integer = 1 To GRU_Total
                    Obj_List.Add("Grouped Response Unit (GRU) " & A.ToString)
                Next

                'A user-interactive form to help the user choose an object to be removed.
                If Obj_List.Count > 0 Then
                    ' Only this case honours an index supplied by the caller; a value other than
                    ' -1 skips the dialog. The call into the library below passes the chosen index
                    ' in this same position.
                    If Obj_Remove = -1 Then
                        Dim Box As Form = ShowChoose()
                        Dim Box_Numbers As New ComboBox

                        With Box
                            With CType(CType(.Controls("Container"), SplitContainer).Panel1.Controls("Top_Panel"), TableLayoutPanel)
                                CType(.Controls("Box_Message"), Label).Text = "Please select which Grouped Response Unit (GRU) to remove from the collection..."
                                Box_Numbers = CType(.Controls("Box_Choose"), ComboBox)
                            End With

                            Box_Numbers.Items.AddRange(Obj_List.ToArray)
                            .ShowDialog()
                        End With

                        Obj_Remove = Box_Numbers.SelectedIndex

                        Box.Dispose()
                        Box = Nothing
                    End If

                    ' GRU_Total becomes the last zero-based column. Example with 5 GRUs, removing
                    ' index 1: columns 3, 4 and 5 are copied to 2, 3 and 4, and then column 5 is
                    ' removed from every parameter.
                    GRU_Total -= 1
                    If Obj_Remove > -1 Then

                        'This segment of code allows the interfacing application to communicate directly with the
                        'related application when RemoveBound() procedure is invoked.
                        If Not Obj_Key.Contains(":STOP") Then
                            Try
                                Dim File_Assembly As Assembly = System.Reflection.Assembly.LoadFrom(System.IO.Directory.GetCurrentDirectory & "\mesh_2\subroutines\ClassINI.dll")
                                Dim FileType As Type = File_Assembly.GetType("File.IO")
                                If Not IsNothing(FileType) Then
                                    Dim FileMethod As MethodInfo = FileType.GetMethod("RemoveBound")
                                    If Not IsNothing(FileMethod) Then
                                        Dim FileObject As Object = Activator.CreateInstance(FileType)
                                        Dim Parameters As Object() = {"mesh_2[4]", "GRU_COUNT:STOP", ParameterID, Value, BackupValue, _
                                        Modified, Optimize, Verify, ShowWarn, Name, Obj_Remove}
                                        Try
                                            Dim A_Message_2 As List(Of SortedList) = _
                                            FileMethod.Invoke(FileObject, Parameters)
                                        Catch ex As Exception
                                            SaveMessage("00A22", "Calling: " & File_Assembly.ManifestModule.Name & ", " & ex.Message, A_Message)
                                        End Try
                                    End If
                                End If
                                ' From here the key ends in ":STOP", so the MoveBound calls below
                                ' skip their own call into the library.
                                Obj_Key = Obj_Key & ":STOP"
                            Catch ex As Exception
                                SaveMessage("00A31", "Calling: ClassINI.dll, " & ex.Message, A_Message)
                            End Try
                        End If

                        For Filter As Integer = Obj_Remove To GRU_Total - 1
                            MoveBound(File_ID, Obj_Key, ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, Name, DefaultValue, Filter + 1, Filter)
                        Next

                        For Filter As Integer = 1 To Filter_Total
                            ' Passing the zero-based GRU_Total builds the one-based key of the
                            ' last column.
                            RemoveValue(File_ID, "DEPEN_" & Filter.ToString, ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, GRU_Total)
                        Next
                    End If
                End If


                '==========================================================================================================
                ' GRU-Dependent Hydrologic Parameters (Part 2/2: Object Definition)
                '==========================================================================================================
            Case "DEPEN_COUNTY"
                Dim Obj_Total As Integer = 0, Filter_Total As Integer = 0, Obj_List As New List(Of String)

                'Retrieve the existing number of GRUs.
                For Each Key As String In Key_Value.Keys
                    If Key.Contains("DEPEN_") Then
                        Dim Match_Count As Integer = Convert.ToInt32(Key.Substring(Key.IndexOf("[") + 1, Key.IndexOf("]") - Key.IndexOf("[") - 1))
                        If Match_Count > Obj_Total Then
                            Obj_Total = Match_Count
                        End If
                    End If
                Next

                'Retrieve the existing number of hydrologic parameters.
                For Each Key As String In Key_Value.Keys
                    If Key.Contains("DEPEN_") Then
                        Dim Match_Count As Integer = Convert.ToInt32(Key.Substring(Key.IndexOf("_") + 1, Key.LastIndexOf("[") - Key.IndexOf("_") - 1))
                        If Match_Count > Filter_Total Then
                            Filter_Total = Match_Count
                        End If
                    End If
                Next

                'Assemble the objects to choose from.
                For A As Integer = 1 To Filter_Total
                    ' The parameter's name is added to the label when Name defines one, so rows
                    ' can be told apart.
                    Dim Obj As String = "GRU-Dependent Parameter " & A.ToString
                    If Key_Name.ContainsKey("DEPEN_" & A.ToString) Then
                        Obj = Obj & " (" & Key_Name("DEPEN_" & A.ToString) & ")"
                    End If
                    Obj_List.Add(Obj)
                Next

                'A user-interactive form to help the user choose an object to be removed.
                If Obj_List.Count > 0 Then
                    Dim Box As Form = ShowChoose()
                    Dim Box_Numbers As New ComboBox

                    With Box
                        With CType(CType(.Controls("Container"), SplitContainer).Panel1.Controls("Top_Panel"), TableLayoutPanel)
                            CType(.Controls("Box_Message"), Label).Text = "Please select which GRU-dependent hydrologic parameter to remove from the collection..."
                            Box_Numbers = CType(.Controls("Box_Choose"), ComboBox)
                        End With

                        Box_Numbers.Items.AddRange(Obj_List.ToArray)
                        .ShowDialog()
                    End With

                    Obj_Remove = Box_Numbers.SelectedIndex

                    Box.Dispose()
                    Box = Nothing

                    ' Filter_Total becomes the last zero-based row. With 4 parameters, removing
                    ' index 0 copies rows 2 to 4 up one and removes DEPEN_4 from every GRU column.
                    Filter_Total -= 1
                    If Obj_Remove > -1 Then
                        For Filter As Integer = Obj_Remove To Filter_Total - 1
                            MoveBound(File_ID, Obj_ID, ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, Name, DefaultValue, Filter + 1, Filter)
                        Next

                        For Filter As Integer = 0 To Obj_Total - 1
                            ' Filter_Total + 1 is the original parameter count, i.e. the last row.
                            RemoveValue(File_ID, "DEPEN_" & (Filter_Total + 1).ToString, ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, Filter)
                        Next
                    End If
                End If

        End Select

        Return A_Message
    End Function

    Public Sub On_Click(ByVal sender As Object, ByVal e As System.EventArgs)

        '''''''''''''''''''''''
        'End the modal form after the user clicks a command button (Cmd_Choose).
        '''''''''''''''''''''''
        CType(CType(sender, Control).TopLevelControl, Form).DialogResult = DialogResult.OK
    End Sub

    ''' <summary>
    ''' Clicking the CheckBox toggles it before Click fires, so both answers set Checked explicitly.
    ''' When the dialog ends, Checked is True only if the user confirmed.
    ''' </summary>
    Public Sub On_Remove(ByVal sender As Object, ByVal e As System.EventArgs)

        '''''''''''''''''''''''
        'End the modal form after the user clicks a command button (Opt_RemoveAll).
        '''''''''''''''''''''''
        If TypeOf sender Is CheckBox Then
            Dim Result As MsgBoxResult = Nothing

            'Prompt the user to confirm the the process of removing all instances.
            Result = MsgBox("The bounds cannot be recovered once they are removed.  Do you wish to continue?", MsgBoxStyle.YesNo, "ParaMESH")
            If Result = MsgBoxResult.Yes Then
                With CType(sender, CheckBox)
                    .Checked = True : CType(.TopLevelControl, Form).DialogResult = DialogResult.OK
                End With
            Else
                CType(sender, CheckBox).Checked = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Reverses BuildKey by taking the text after the first ";" up to the last "]". For example,
    ''' "mesh_2[4;DEPEN_2[3]]" gives "DEPEN_2[3]". A string lacking either mark is returned
    ''' unchanged.
    ''' </summary>
    Public Function ReturnKey(ByVal File_ID As String, ByRef Obj_ID As String) As String

        '''''''''''''''''''''''
        'Extracts the object ID (with its counters) from a full ID key.
        '''''''''''''''''''''''
        If Obj_ID.Contains(";") And Obj_ID.Contains("]") Then
            ReturnKey = Obj_ID.Substring(Obj_ID.IndexOf(";") + 1, (Obj_ID.LastIndexOf("]") - Obj_ID.IndexOf(";") - 1))
        Else
            ReturnKey = Obj_ID
        End If
    End Function

#End Region
#Region "Read(ConfigurationFile) - Public"
    ''' <summary>
    ''' Sections are found by header text, not by position, and only the first matching header of
    ''' each is read. Values are stored as trimmed text. Only keys the file supplies are written
    ''' into the dictionaries.
    ''' </summary>
    Public Function Read(ByVal File_ID As String, ByVal Path As String, _
    ByRef ParameterID As Dictionary(Of String, String), _
    ByRef Value As Dictionary(Of String, String), _
    ByRef BackupValue As Dictionary(Of String, String), _
    ByRef Modified As Dictionary(Of String, Boolean), _
    ByRef Optimize As Dictionary(Of String, Boolean), _
    ByRef Verify As Dictionary(Of String, Boolean), _
    ByRef ShowWarn As Dictionary(Of String, Boolean)) As List(Of SortedList)

        '''''''''''''''''''''''
        'A method of reading the Hydrology Initialization file.
        'Input(s)
        '   1) File_ID: ID of the file.
        '   2) Path: Path of the file in hard disk.
        '   3) ParameterID: Collection containing the full ID of the object.
        '   4) Value: Collection containing the value of the object.
        '   5) BackupValue: Collection containing the value of the object before being modified.
        '   6) Modified: Collection containing a flag if the object is modified.
        '   7) Optimize: Collection containing a flag if the object is optimized.
        '   8) Verify: Collection containing a flag if the object is verified.
        '   9) ShowWarn: Collection containing a flag if the object would display a warning.
        'Output(s)
        '   1) Message: Shows if the file opens without processing error or unpredictable results.
        'Local(s)
        '   1) A_Message: Collection of warning message(s).
        '   2) Data: Collection containing all lines in the file.
        '   3) Message(s) encounters while accessing the file system.
        'Returns
        '   1) An updated list of warning message(s).
        '''''''''''''''''''''''
        Dim A_Message As New List(Of SortedList)
        Dim Data As New ArrayList()

        'VALIDATES THE FILE
        If Not System.IO.File.Exists(Path) Then
            SaveMessage("00A09", "Path: " & Path, A_Message)
        Else
            Try
                Using Reader As New StreamReader(Path)
                With Reader
                    Do While .Peek() > -1
                        ' Padding every line to 24 characters lets the 5- and 8-character count
                        ' and value fields be cut from short or empty lines without throwing.
                        ' Wider fields, such as roughness and GRU columns, can still run past the
                        ' end. Those failures are caught one field at a time.
                        Data.Add(.ReadLine.PadRight(24))
                    Loop
                    .Close()
                End With
                End Using
            Catch ex As Exception
                SaveMessage("00A18", "Path: " & Path, A_Message)
            End Try
        End If

        If Data.Count < 1 Then SaveMessage("00A17", "Path: " & Path, A_Message)

        ' Any file-level problem (missing, unreadable or empty) skips parsing entirely, even if
        ' some lines were read before a read error.
        If A_Message.Count = 0 Then

            'READS ALL RECORDED OF OPTION FLAGS
            '=====================================================================================================================
            For A As Integer = 0 To Data.Count - 1
                If Data(A).ToString.Contains("#####") And Data(A).ToString.ToUpper.Contains("OPTION") Then
                    Try
                        ' Layout of a counted section: the header is at A and a dashed line at A +
                        ' 1. The count sits in the first 5 characters of A + 2, with one entry per
                        ' line from A + 3. If the count line is missing or not a number, the outer
                        ' Catch records 00M06 and no option is read.
                        Dim Count As Integer = Convert.ToInt32(Data(A + 2).ToString.Substring(0, 5).Trim)
                        For Filter As Integer = 0 To Count - 1
                            Try
                                SaveValue(File_ID, "OPTION_" & (Filter + 1).ToString, Data(A + 3 + Filter).ToString.Substring(0, 5).Trim, _
                                ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn)
                            Catch ex As Exception
                                ' A failed entry is still saved as an empty value under its key,
                                ' so the number of entries matches the count in the file.
                                SaveValue(File_ID, "OPTION_" & (Filter + 1).ToString, "", ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn)
                            End Try
                        Next
                    Catch ex As Exception
                        ' A is zero-based, so the count line A + 2 is reported as line A + 3 in
                        ' one-based numbering.
                        SaveMessage("00M06", "Column 1 in Line " & (A + 3).ToString & " of: " & System.IO.Path.GetFileName(Path), A_Message)
                    End Try
                    Exit For
                ElseIf A = Data.Count - 1 Then
                    SaveMessage("00A19", "Section: Option Flags", A_Message)
                End If
            Next

            'READS THE CHANNEL ROUGHNESS FACTORS
            '=====================================================================================================================
            For A As Integer = 0 To Data.Count - 1
                If Data(A).ToString.Contains("#####") And Data(A).ToString.ToUpper.Contains("ROUGH") Then

                    For Filter As Integer = 0 To 4
                        Try
                            ' Line A + 2 holds five 6-character fields. Field 4 (Filter = 3) is
                            ' characters 18 to 23.
                            SaveValue(File_ID, "WF_R2", Data(A + 2).ToString.Substring(0 + (6 * Filter), 6).Trim, _
                            ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, Filter)
                        Catch ex As Exception
                            SaveValue(File_ID, "WF_R2", "", ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, Filter)
                        End Try
                    Next
                    Exit For

                ElseIf A = Data.Count - 1 Then
                    SaveMessage("00A19", "Section: Channel River Roughness Factors (WF_R2)", A_Message)
                End If
            Next

            'READS THE GRU-INDEPENDANT HYDROLOGIC PARAMETERS
            '=====================================================================================================================
            For A As Integer = 0 To Data.Count - 1
                If Data(A).ToString.Contains("#####") And Data(A).ToString.ToUpper.Contains("INDEP") Then
                    Try
                        Dim Count As Integer = Convert.ToInt32(Data(A + 2).ToString.Substring(0, 8).Trim)
                        For Filter As Integer = 0 To Count - 1
                            Try
                                SaveValue(File_ID, "INDEP_" & (Filter + 1).ToString, Data(A + 3 + Filter).ToString.Substring(0, 8).Trim, _
                                ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn)
                            Catch ex As Exception
                                SaveValue(File_ID, "INDEP_" & (Filter + 1).ToString, "", ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn)
                            End Try
                        Next
                    Catch ex As Exception
                        SaveMessage("00M07", "Column 1 in Line " & (A + 3).ToString & " of: " & System.IO.Path.GetFileName(Path), A_Message)
                    End Try
                    Exit For

                ElseIf A = Data.Count - 1 Then
                    SaveMessage("00A19", "Section: GRU-Independent Hydrologic Parameters", A_Message)
                End If
            Next

            'READS THE GRU-DEPENDENT HYDROLOGIC PARAMETERS (Part 1/2)
            '=====================================================================================================================
            For A As Integer = 0 To Data.Count - 1
                ' The header must have a space or a hyphen before DEP. "INDEPENDENT" also contains
                ' "DEP", so without this the GRU-independent header would match here too.
                If Data(A).ToString.Contains("#####") And (Data(A).ToString.ToUpper.Contains(" DEP") Or Data(A).ToString.ToUpper.Contains("-DEP")) Then
                    Try
                        ' Line A + 2 holds the GRU count and line A + 3 the parameter count, each
                        ' in the first 8 characters.
                        Dim GRU_Count As Integer = Convert.ToInt32(Data(A + 2).ToString.Substring(0, 8).Trim)
                        Try
                            Dim Filter_Count As Integer = Convert.ToInt32(Data(A + 3).ToString.Substring(0, 8).Trim)
                            For Filter_1 As Integer = 0 To GRU_Count - 1
                                For Filter_2 As Integer = 0 To Filter_Count - 1
                                    Try
                                        ' Each GRU is a 10-character column on the parameter line.
                                        ' GRU 3 (Filter_1 = 2) is read from characters 20 to 29.
                                        ' Rows start at A + 5, after the two count lines and the
                                        ' dashed line.
                                        SaveValue(File_ID, "DEPEN_" & (Filter_2 + 1).ToString, Data(A + 5 + Filter_2).ToString.Substring(0 + (10 * Filter_1), 10).Trim, _
                                        ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, Filter_1)
                                    Catch ex As Exception
                                        SaveValue(File_ID, "DEPEN_" & (Filter_2 + 1).ToString, "", ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, Filter_1)
                                    End Try
                                Next
                            Next
                        Catch ex As Exception
                            ' Line A + 3 is zero-based, so it is reported as one-based line A + 4.
                            SaveMessage("00M08", "Column 1 in Line " & (A + 4).ToString & " of: " & System.IO.Path.GetFileName(Path), A_Message)
                        End Try
                    Catch ex As Exception
                        SaveMessage("00M08", "Column 1 in Line " & (A + 3).ToString & " of: " & System.IO.Path.GetFileName(Path), A_Message)
                    End Try
                    Exit For
                ElseIf A = Data.Count - 1 Then
                    SaveMessage("00A19", "Section: GRU-Dependent Hydrologic Parameters", A_Message)
                End If
            Next
        End If

        Return A_Message
    End Function
#End Region
#Region "Write(ConfigurationFile) - Public"
    ''' <summary>
    ''' Writes the fixed-column layout Read expects. The widths 5, 6, 8 and 10 used here must match
    ''' the Substring widths in Read.
    ''' </summary>
    Public Function Write(ByVal File_ID As String, ByVal Path As String, _
    ByVal Value As Dictionary(Of String, String), _
    ByVal Name As Dictionary(Of String, String)) As List(Of SortedList)

        '''''''''''''''''''''''
        'A method of writing the Hydrology Initialization file.
        'Input(s)
        '   1) File_ID: ID of the file.
        '   2) Path: Path of the file in hard disk.
        '   3) Value: Collection containing the value of the object.
        '   4) Name: Collection containing a full list of the file's object names.
        'Output(s)
        '   1) Message: Shows if the file saves without processing error or unpredictable results.
        'Local(s)
        '   1) A_Message: Collection of warning message(s).
        '   2) Key_Value: Collection containing the ID key and its value.
        '   3) Key_Name: Collection containing the ID key and its name.
        '   4) Obj_Line: Line of data to be written.
        '   5) Obj_Combine: Combination of one or more records to be written.
        '   6) Counter: Loop variable for iteration.
        '   7) Record: Collection of record(s) to be written.
        '   8) Message(s) encounters while accessing the file system.
        'Returns
        '   1) An updated list of warning message(s).
        '''''''''''''''''''''''
        Dim A_Message As New List(Of SortedList)
        Dim Key_Value As New Dictionary(Of String, String), Key_Name As New Dictionary(Of String, String)

        Dim Obj_Line As String = ""
        Dim Obj_Combine As String = ""
        Dim Counter As Integer = 0
        Dim Record As New ArrayList

        'VALIDATES THE FILE DIRECTORY
        If Not System.IO.Directory.Exists(System.IO.Path.GetDirectoryName(Path)) Then SaveMessage("00A12", "Path: " & Path, A_Message)

        'GATHER ALL THE INFORMATION BEFORE SAVING TO DISK
        If A_Message.Count = 0 Then

            'FIND ALL RECORD OF VALUE/NAME HAVING THE SAME FILE ID
            For Each Key As String In Value.Keys
                ' Matching uses the File_ID without its closing bracket, so "mesh_2[4]" picks up
                ' full keys such as "mesh_2[4;OPTION_1]". ReturnKey then reduces these to
                ' "OPTION_1".
                If Key.Contains(File_ID.Substring(0, File_ID.Length - 1)) Then
                    Key_Value.Add(ReturnKey(File_ID, Key), Value(Key))
                End If
            Next

            For Each Key As String In Name.Keys
                If Key.Contains(File_ID.Substring(0, File_ID.Length - 1)) Then
                    Key_Name.Add(ReturnKey(File_ID, Key), Name(Key))
                End If
            Next
        End If

        'WRITES ALL INFORMATION TO THE DISK
        If A_Message.Count = 0 Then

            'ASSEMBLE ALL THE GATHERED DATA
            Record.Add("1.1.a04: MESH Parameters, Hydrology Input File")
            Record.Add("##### Option Flags #####")
            Record.Add("#".PadLeft(5, CChar("-")))
            For Each Key As String In Key_Value.Keys
                If Key.Contains("OPTION_") Then Counter += 1
            Next
            ' Values are right-aligned in the 5-character field Read cuts back out. A value wider
            ' than the field shifts the rest of the line, and Read would keep only its first 5
            ' characters.
            Record.Add(Counter.ToString.PadLeft(5) & " # Number of Option Flags")
            ' The count is the number of OPTION_ keys, so entries are expected to be numbered 1 to
            ' N with no gaps. RemoveBound keeps them so by shifting later entries down before
            ' dropping the last.
            For Filter As Integer = 0 To Counter - 1
                If Key_Value.ContainsKey("OPTION_" & (Filter + 1).ToString) Then
                    Obj_Combine = Key_Value("OPTION_" & (Filter + 1).ToString).PadLeft(5)
                Else
                    ' A listed number with no value is written as 0, so the line still carries a
                    ' field for Read.
                    Obj_Combine = "0".PadLeft(5)
                End If
                Obj_Combine = Obj_Combine & " #" & (Filter + 1).ToString & " "
                If Key_Name.ContainsKey("OPTION_" & (Filter + 1).ToString) Then Obj_Combine = Obj_Combine & Key_Name("OPTION_" & (Filter + 1).ToString)
                Record.Add(Obj_Combine)
            Next
            Record.Add("##### Channel River Roughness Factors (WF_R2) #####")
            Obj_Combine = "" : For A As Integer = 0 To 4 : Obj_Combine = Obj_Combine & "#".PadLeft(6, CChar("-")) : Next
            Record.Add(Obj_Combine)
            Obj_Combine = ""
            For Filter As Integer = 0 To 4
                If Key_Value.ContainsKey("WF_R2[" & (Filter + 1).ToString & "]") Then
                    Obj_Combine = Obj_Combine & Key_Value("WF_R2[" & (Filter + 1).ToString & "]").PadLeft(6)
                Else
                    ' Missing roughness factors are written as 0.0 in the same 6-character width
                    ' Read uses.
                    Obj_Combine = Obj_Combine & "0.0".PadLeft(6)
                End If
            Next
            Record.Add(Obj_Combine)
            Record.Add("##### GRU-Independent Hydrologic Parameters #####")
            Record.Add("#".PadLeft(8, CChar("-"))) : Counter = 0
            For Each Key As String In Key_Value.Keys
                If Key.Contains("INDEP_") Then Counter += 1
            Next
            Record.Add(Counter.ToString.PadLeft(8) & " # Number of GRU-Independent Hydrologic Parameters")
            For Filter As Integer = 0 To Counter - 1
                If Key_Value.ContainsKey("INDEP_" & (Filter + 1).ToString) Then
                    Obj_Combine = Key_Value("INDEP_" & (Filter + 1).ToString).PadLeft(8)
                Else
                    Obj_Combine = "0.0".PadLeft(8)
                End If
                Obj_Combine = Obj_Combine & " #" & (Filter + 1).ToString & " "
                If Key_Name.ContainsKey("INDEP_" & (Filter + 1).ToString) Then
                    Obj_Combine = Obj_Combine & Key_Name("INDEP_" & (Filter + 1).ToString)
                End If
                Record.Add(Obj_Combine)
            Next
            Record.Add("##### GRU-Dependent Hydrologic Parameters #####")
            Record.Add("#".PadLeft(8, CChar("-")))

            'Retrieve the existing number of GRUs.
            Dim GRU_Counter As Integer = 0
            For Each Key As String In Key_Value.Keys
                If Key.Contains("DEPEN_") Then
                    ' The GRU count is the highest bracket index among DEPEN_ keys, not the number
                    ' of keys; a gap in the numbering is written as a 0.0 column. Keys DEPEN_1[1]
                    ' and DEPEN_1[3] give 3 GRUs.
                    Counter = Convert.ToInt32(Key.Substring(Key.IndexOf("[") + 1, Key.IndexOf("]") - Key.IndexOf("[") - 1))
                    If Counter > GRU_Counter Then
                        GRU_Counter = Counter
                    End If
                End If
            Next
            Record.Add(GRU_Counter.ToString.PadLeft(8) & " # Number of GRUs")

            'Retrieve the existing number of GRU-Dependent parameters.
            Dim Filter_Counter As Integer = 0
            For Each Key As String In Key_Value.Keys
                If Key.Contains("DEPEN_") Then
                    Counter = Convert.ToInt32(Key.Substring(Key.IndexOf("_") + 1, Key.LastIndexOf("[") - Key.IndexOf("_") - 1))
                    If Counter > Filter_Counter Then
                        Filter_Counter = Counter
                    End If
                End If
            Next
            Record.Add(Filter_Counter.ToString.PadLeft(8) & " # Number of GRU-Dependent Hydrologic Parameters")

            '-------------------------------------------------------------------------------------------------------------------------
            Obj_Combine = ""
            For Filter_1 As Integer = 0 To GRU_Counter - 1
                ' One 10-character marker per GRU; 3 GRUs give a 30-character line, in step with
                ' the 10-character columns below.
                Obj_Combine = Obj_Combine & "#".PadLeft(10, CChar("-"))
            Next
            Record.Add(Obj_Combine)
            For Filter_2 As Integer = 0 To Filter_Counter - 1
                Obj_Combine = ""
                For Filter_1 As Integer = 0 To GRU_Counter - 1
                    If Key_Value.ContainsKey("DEPEN_" & (Filter_2 + 1).ToString & "[" & (Filter_1 + 1).ToString & "]") Then
                        Obj_Combine = Obj_Combine & Key_Value("DEPEN_" & (Filter_2 + 1).ToString & "[" & (Filter_1 + 1).ToString & "]").PadLeft(10)
                    Else
                        Obj_Combine = Obj_Combine & "0.0".PadLeft(10)
                    End If
                Next
                Obj_Combine = Obj_Combine & " #" & (Filter_2 + 1).ToString & " "
                If Key_Name.ContainsKey("DEPEN_" & (Filter_2 + 1).ToString) Then
                    Obj_Combine = Obj_Combine & Key_Name("DEPEN_" & (Filter_2 + 1).ToString)
                End If
                Record.Add(Obj_Combine)
            Next

            ' Finished! Ensure that the version is correct. 
            Record.Add("123456789012345678901234567890  ParaMESH_1.2")

            'WRITES THE GATHERED DATA TO DISK
            If Not IsNothing(Record) Then
                Try
                    ' StreamWriter(Path) replaces any existing file at that path.
                    Using OutputFile As New StreamWriter(Path)
                    With OutputFile
                        For Each Obj_Line In Record
                            .WriteLine(Obj_Line)
                        Next
                        .Close()
                    End With
                    End Using
                Catch ex As Exception
                    SaveMessage("00A18", "Path: " & Path, A_Message)
                End Try
            End If
        End If

        Return A_Message
    End Function
#End Region
End Class
