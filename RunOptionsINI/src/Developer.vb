''' <summary>
''' Builds an editable text-file-style form on a Panel from flat key/value dictionaries, drawing
''' every label and field as a monospaced TextBox on a character grid. View keeps only the Value and
''' Name entries whose keys contain File_ID without its last character, and ReturnKey shortens them
''' to inner keys. View then lays out control flags, output grid points, output directory, run times
''' and a version line from top to bottom. Normal and Fixed style the boxes, SetField rebuilds each
''' full key to fill editable boxes and set their Name, and SaveMessage collects key parsing
''' problems into the list View returns.
''' </summary>
Friend Class Developer

    ''' <summary>
    ''' Wraps one code/detail pair in its own new SortedList and appends it, so each message stays a
    ''' separate list entry even when codes repeat.
    ''' </summary>
    Sub SaveMessage(
                ByVal Obj_ID As String,
                ByVal Obj_Detail As String,
                ByRef Obj_Message As List(Of SortedList))
        Dim Obj_Message_Temp As New SortedList
        Obj_Message_Temp.Add(Obj_ID, Obj_Detail)
        Obj_Message.Add(Obj_Message_Temp)
    End Sub

    ''' <summary>
    ''' Sets the shared look of every box (window background, no border, monospace 9 pt, no margin)
    ''' so adjacent boxes read as one continuous block of fixed-width text, matching the W and H
    ''' cell sizes in View.
    ''' </summary>
    Sub Normal(ByRef Obj_Control As TextBox)
        With Obj_Control
            .BackColor = SystemColors.Window
            .BorderStyle = BorderStyle.None
            .Font = New Font(FontFamily.GenericMonospace, 9)
            .Margin = Padding.Empty
        End With
    End Sub

    ''' <summary>
    ''' Label style: the Normal look plus ReadOnly and TabStop off, so the user cannot edit labels
    ''' and tabbing moves only between value fields.
    ''' </summary>
    Sub Fixed(ByRef Obj_Control As TextBox)
        Normal(Obj_Control)
        With Obj_Control
            .ReadOnly = True
            .TabStop = False
        End With
    End Sub

    ''' <summary>
    ''' Rebuilds a full Value key by inserting ";" &amp; Obj_ID before File_ID's last character,
    ''' then optionally a 1-based index before the closing character. With File_ID "[A]": Obj_ID
    ''' "GRID_2" and Obj_Count 0 give "[A;GRID_2[1]]", and adding Obj_Field 1 gives
    ''' "[A;GRID_2[1:2]]".
    ''' </summary>
    Sub SetField(
                ByRef Obj_Control As TextBox, _
                ByVal File_ID As String, _
                ByVal Obj_ID As String, _
                ByVal Value As Dictionary(Of String, String), _
                ByVal MaxLength As Dictionary(Of String, Integer), _
                Optional ByVal Obj_Count As Integer = -1, _
                Optional ByVal Obj_Field As Integer = -1)
        ' Obj_ID_Control keeps the unindexed key, so a MaxLength entry applies to every indexed
        ' column of the same field.
        Dim Obj_ID_Control = File_ID.Insert(File_ID.Length - 1, ";" & Obj_ID)
        Dim Obj_ID_Real = Obj_ID_Control
        If Obj_Count > -1 And Obj_Field > -1 Then
            Obj_ID_Real = Obj_ID_Real.Insert(Obj_ID_Real.Length - 1, "[" & (Obj_Count + 1).ToString & ":" & (Obj_Field + 1).ToString & "]")
        ElseIf Obj_Count > -1 Then
            Obj_ID_Real = Obj_ID_Real.Insert(Obj_ID_Real.Length - 1, "[" & (Obj_Count + 1).ToString & "]")
        End If
        With Obj_Control
            ' If the key is absent, the box keeps no Name, no text and the default MaxLength;
            ' nothing is reported.
            If Value.ContainsKey(Obj_ID_Real) Then
                ' The Name is the full key, so the box can be matched back to its entry in Value.
                .Name = Obj_ID_Real
                .Text = Value(Obj_ID_Real)
                If MaxLength.ContainsKey(Obj_ID_Control) Then
                    .MaxLength = MaxLength(Obj_ID_Control)
                End If
            End If
        End With
    End Sub

    ''' <summary>
    ''' Returns the text between the first ";" and the last "]", e.g. "[A;GRID_1[2]]" gives
    ''' "GRID_1[2]" and "[A;CONTROL_X]" gives "CONTROL_X". Keys lacking either character come back
    ''' unchanged.
    ''' </summary>
    Function ReturnKey(
                ByVal File_ID As String, _
                ByRef Obj_ID As String) As String
        If Obj_ID.Contains(";") And Obj_ID.Contains("]") Then
            Return Obj_ID.Substring(Obj_ID.IndexOf(";") + 1, Obj_ID.LastIndexOf("]") - Obj_ID.IndexOf(";") - 1)
        Else
            Return Obj_ID
        End If
    End Function

    Function View(
                ByRef Obj_Panel As Panel, _
                ByVal File_ID As String, _
                ByVal Value As Dictionary(Of String, String), _
                ByVal Name As Dictionary(Of String, String), _
                ByVal MaxLength As Dictionary(Of String, Integer)) As List(Of SortedList)

        Dim Obj_Message As New List(Of SortedList)
        Dim Value_List As New Dictionary(Of String, String)
        Dim Name_List As New Dictionary(Of String, String)

        For Each Obj_ID In Value.Keys
            ' The match is a substring test against File_ID minus its last character, e.g. "[A"
            ' for "[A]". Add throws if two matching keys reduce to the same short key.
            If Obj_ID.Contains(File_ID.Substring(0, File_ID.Length - 1)) Then Value_List.Add(ReturnKey(File_ID, Obj_ID), Value(Obj_ID))
        Next

        For Each Obj_ID In Name.Keys
            If Obj_ID.Contains(File_ID.Substring(0, File_ID.Length - 1)) Then Name_List.Add(ReturnKey(File_ID, Obj_ID), Name(Obj_ID))
        Next

        ' Cell size in pixels: H is one text row and W one monospace character, so every position
        ' and width below is a row or column count times these.
        Dim H As Integer = 13
        Dim W As Integer = 7

        ' Current top row of the section being drawn; each section advances it by the rows it
        ' used.
        Dim Obj_Index_Row As Integer = 0
        Dim Obj_Index_BLOCK As Integer = 0

#Region "Control"

        With Obj_Panel.Controls
            Dim Obj_0_0 As New TextBox
            Fixed(Obj_0_0)
            With Obj_0_0
                .Text = "MESH Input, Run Options"
                .SetBounds(0 * W, 0 * H, .Text.Length * W, H)
            End With
            .Add(Obj_0_0)

            Dim Obj_1_0 As New TextBox
            Fixed(Obj_1_0)
            With Obj_1_0
                .Text = "##### Control Flags #####"
                .SetBounds(0 * W, 1 * H, .Text.Length * W, H)
            End With
            .Add(Obj_1_0)

            Dim Obj_2_0 As New TextBox
            Fixed(Obj_2_0)
            With Obj_2_0
                .Text = "----#"
                .SetBounds(0 * W, 2 * H, .Text.Length * W, H)
            End With
            .Add(Obj_2_0)

            ' The number of flags is the number of short keys containing "CONTROL_"; it is shown
            ' in the count box and fixes how many rows follow.
            Dim Obj_Count As Integer = 0
            For Each Obj_ID In Value_List.Keys
                If Obj_ID.Contains("CONTROL_") Then Obj_Count += 1
            Next

            Dim Obj_3_0 As New TextBox
            Fixed(Obj_3_0)
            With Obj_3_0
                .ForeColor = SystemColors.Highlight
                .Name = "CONTROL_COUNT"
                .TextAlign = HorizontalAlignment.Right
                .Text = Obj_Count.ToString
                .SetBounds(0 * W, 3 * H, 5 * W, H)
            End With
            .Add(Obj_3_0)

            Dim Obj_3_1 As New TextBox
            Fixed(Obj_3_1)
            With Obj_3_1
                .Text = " # Number of Control Flags"
                .SetBounds(5 * W, 3 * H, .Text.Length * W, H)
            End With
            .Add(Obj_3_1)

            Obj_Count = 0
            For Each Obj_ID In Value_List.Keys
                If Obj_ID.Contains("CONTROL_") Then

                    Dim Obj_4_0 As New TextBox
                    Fixed(Obj_4_0)
                    With Obj_4_0
                        ' The label is the text after the first underscore, so "CONTROL_FLAG"
                        ' shows as "FLAG".
                        .Text = Obj_ID.Substring(Obj_ID.IndexOf("_") + 1)
                        .SetBounds(0 * W, 4 * H + Obj_Count * H, 20 * W, H)
                    End With
                    .Add(Obj_4_0)

                    Dim Obj_4_1 As New TextBox
                    Normal(Obj_4_1)
                    With Obj_4_1
                        ' The value field sits at column 20, four characters wide, on the same row
                        ' as its label.
                        SetField(Obj_4_1, File_ID, Obj_ID, _
                                Value, MaxLength)
                        .TextAlign = HorizontalAlignment.Right
                        .SetBounds(20 * W, 4 * H + Obj_Count * H, 4 * W, H)
                    End With
                    .Add(Obj_4_1)

                    Dim Obj_4_2 As New TextBox
                    Fixed(Obj_4_2)
                    With Obj_4_2
                        .Text = " # "
                        ' A flag with no Name entry still gets its " # " marker, just with no
                        ' description.
                        If Name_List.ContainsKey(Obj_ID) Then
                            .Text &= Name_List(Obj_ID)
                        End If
                        .SetBounds(24 * W, 4 * H + Obj_Count * H, .Text.Length * W, H)
                    End With
                    .Add(Obj_4_2)

                    Obj_Count += 1

                End If
            Next

            ' Four fixed rows (title, heading, dashes, count) plus one row per flag; with 3 flags
            ' the next section starts at row 7.
            Obj_Index_Row += 4 + Obj_Count

#End Region

#Region "Output Grid Points"

            Dim Obj_5_0 As New TextBox
            Fixed(Obj_5_0)
            With Obj_5_0
                .Text = "##### Output Grid Points #####"
                .SetBounds(0, Obj_Index_Row * H, .Text.Length * W, H)
            End With
            .Add(Obj_5_0)

            Dim Obj_6_0 As New TextBox
            Fixed(Obj_6_0)
            With Obj_6_0
                .Text = "----#"
                .SetBounds(0, (Obj_Index_Row + 1) * H, .Text.Length * W, H)
            End With
            .Add(Obj_6_0)

            Obj_Count = 0
            ' Finds the number of grid columns as the largest index between the first "[" and
            ' first "]" of any GRID_ key, e.g. "GRID_1[3]" gives 3. Keys with no index or a "1:2"
            ' style index fail Convert.ToInt32 and are recorded under code "00A26" rather than
            ' stopping the form.
            For Each Obj_ID In Value_List.Keys
                If Obj_ID.Contains("GRID_") Then
                    Try
                        Dim Obj_Field As Integer = _
                            Convert.ToInt32(Obj_ID.Substring( _
                                Obj_ID.IndexOf("[") + 1, _
                                Obj_ID.IndexOf("]") - Obj_ID.IndexOf("[") - 1))
                        If Obj_Field > Obj_Count Then Obj_Count = Obj_Field
                    Catch ex As Exception
                        SaveMessage("00A26", _
                        "ID: " & Obj_ID, _
                        Obj_Message)
                    End Try
                End If
            Next

            Dim Obj_7_0 As New TextBox
            Fixed(Obj_7_0)
            With Obj_7_0
                .ForeColor = SystemColors.Highlight
                .Name = "GRID_COUNTX"
                .TextAlign = HorizontalAlignment.Right
                .Text = Obj_Count.ToString
                .SetBounds(0, (Obj_Index_Row + 2) * H, 5 * W, H)
            End With
            .Add(Obj_7_0)

            Dim Obj_7_1 As New TextBox
            Fixed(Obj_7_1)
            With Obj_7_1
                .Text = " # Number of Output Grid Points"
                .SetBounds(5 * W, (Obj_Index_Row + 2) * H, .Text.Length * W, H)
            End With
            .Add(Obj_7_1)


            ' One 10-character dash header per grid column, each starting at x = 10 * W * column.
            For Obj_Count_X = 0 To Obj_Count - 1

                Dim Obj_8_0 As New TextBox
                Fixed(Obj_8_0)
                With Obj_8_0
                    .Text = "---------#"
                    .SetBounds(10 * W * Obj_Count_X, (Obj_Index_Row + 3) * H, 10 * W, H)
                End With
                .Add(Obj_8_0)

            Next

            ' Three rows, for GRID_1 to GRID_3, each with one 10-character field per column,
            ' filled from keys like "GRID_1[1]" through "GRID_1[n]".
            For Obj_Count_Y = 0 To 2
                For Obj_Count_X = 0 To Obj_Count - 1

                    Dim Obj_9_0 As New TextBox
                    Normal(Obj_9_0)
                    With Obj_9_0
                        SetField(Obj_9_0, File_ID, "GRID_" & (Obj_Count_Y + 1).ToString, _
                            Value, MaxLength, Obj_Count_X)
                        ' Only the first two rows are right-aligned; the third row's text stays
                        ' left-aligned.
                        If Obj_Count_Y < 2 Then .TextAlign = HorizontalAlignment.Right
                        .SetBounds(10 * W * Obj_Count_X, (Obj_Index_Row + 4) * H + Obj_Count_Y * H, 10 * W, H)
                    End With
                    .Add(Obj_9_0)

                Next

                Dim Obj_9_1 As New TextBox
                Fixed(Obj_9_1)
                With Obj_9_1
                    .Text = " #" & (Obj_Count_Y + 1).ToString & " "
                    If Name_List.ContainsKey("GRID_" & (Obj_Count_Y + 1).ToString) Then
                        .Text &= Name_List("GRID_" & (Obj_Count_Y + 1).ToString)
                    End If
                    ' The row description starts just past the last column, at x = 10 * W *
                    ' Obj_Count; with 4 columns that is character 40.
                    .SetBounds(10 * W * Obj_Count, (Obj_Index_Row + 4) * H + Obj_Count_Y * H, .Text.Length * W, H)
                End With
                .Add(Obj_9_1)

            Next

            ' Seven rows: title, dashes, count, column headers and the three GRID rows.
            Obj_Index_Row += 7

#End Region

#Region "Output Directory"

            Dim Obj_10_0 As New TextBox
            Fixed(Obj_10_0)
            With Obj_10_0
                .Text = "##### Output Directory #####"
                .SetBounds(0, Obj_Index_Row * H, .Text.Length * W, H)
            End With
            .Add(Obj_10_0)

            Dim Obj_11_0 As New TextBox
            Fixed(Obj_11_0)
            With Obj_11_0
                .Text = "---------#"
                .SetBounds(0, (Obj_Index_Row + 1) * H, .Text.Length * W, H)
            End With
            .Add(Obj_11_0)

            Dim Obj_12_0 As New TextBox
            Normal(Obj_12_0)
            With Obj_12_0
                ' The directory field is 10 characters wide and unindexed, so its key is just the
                ' file key plus ";DIRECTORY".
                SetField(Obj_12_0, File_ID, "DIRECTORY", _
                    Value, MaxLength)
                .SetBounds(0, (Obj_Index_Row + 2) * H, 10 * W, H)
            End With
            .Add(Obj_12_0)

            Dim Obj_12_1 As New TextBox
            Fixed(Obj_12_1)
            With Obj_12_1
                .Text = " # Output Directory for Calculated Totals"
                .SetBounds(10 * W, (Obj_Index_Row + 2) * H, .Text.Length * W, H)
            End With
            .Add(Obj_12_1)

#End Region

#Region "Simulation Run Times"

            ' Obj_Index_Row is not advanced after the directory section; this section instead uses
            ' offsets +3 to +6 from the same base, and the single += 7 below covers both sections.
            Dim Obj_13_0 As New TextBox
            Fixed(Obj_13_0)
            With Obj_13_0
                .Text = "##### Simulation Run Times #####"
                .SetBounds(0, (Obj_Index_Row + 3) * H, .Text.Length * W, H)
            End With
            .Add(Obj_13_0)

            Dim Obj_14_0 As New TextBox
            Fixed(Obj_14_0)
            With Obj_14_0
                .Text = "---#---#---#---#"
                .SetBounds(0, (Obj_Index_Row + 4) * H, .Text.Length * W, H)
            End With
            .Add(Obj_14_0)

            Dim Obj_15_0 As New TextBox
            Normal(Obj_15_0)
            With Obj_15_0
                ' Start and stop times use four 4-character fields at columns 0, 4, 8 and 12, each
                ' filled from its own SIM_ key, with the description at column 16.
                SetField(Obj_15_0, File_ID, "SIM_STARTYEAR", _
                    Value, MaxLength)
                .TextAlign = HorizontalAlignment.Right
                .SetBounds(0, (Obj_Index_Row + 5) * H, 4 * W, H)
            End With
            .Add(Obj_15_0)

            Dim Obj_15_1 As New TextBox
            Normal(Obj_15_1)
            With Obj_15_1
                SetField(Obj_15_1, File_ID, "SIM_STARTDAY", _
                    Value, MaxLength)
                .TextAlign = HorizontalAlignment.Right
                .SetBounds(4 * W, (Obj_Index_Row + 5) * H, 4 * W, H)
            End With
            .Add(Obj_15_1)

            Dim Obj_15_2 As New TextBox
            Normal(Obj_15_2)
            With Obj_15_2
                SetField(Obj_15_2, File_ID, "SIM_STARTHOUR", _
                    Value, MaxLength)
                .TextAlign = HorizontalAlignment.Right
                .SetBounds(8 * W, (Obj_Index_Row + 5) * H, 4 * W, H)
            End With
            .Add(Obj_15_2)

            Dim Obj_15_3 As New TextBox
            Normal(Obj_15_3)
            With Obj_15_3
                SetField(Obj_15_3, File_ID, "SIM_STARTMIN", _
                    Value, MaxLength)
                .TextAlign = HorizontalAlignment.Right
                .SetBounds(12 * W, (Obj_Index_Row + 5) * H, 4 * W, H)
            End With
            .Add(Obj_15_3)


            Dim Obj_15_4 As New TextBox
            Fixed(Obj_15_4)
            With Obj_15_4
                .Text = " # Sim. Start Time (Year, Julian Day, Hour, Min.)"
                .SetBounds(16 * W, (Obj_Index_Row + 5) * H, .Text.Length * W, H)
            End With
            .Add(Obj_15_4)

            Dim Obj_16_0 As New TextBox
            Normal(Obj_16_0)
            With Obj_16_0
                SetField(Obj_16_0, File_ID, "SIM_STOPYEAR", _
                    Value, MaxLength)
                .TextAlign = HorizontalAlignment.Right
                .SetBounds(0 * W, (Obj_Index_Row + 6) * H, 4 * W, H)
            End With
            .Add(Obj_16_0)

            Dim Obj_16_1 As New TextBox
            Normal(Obj_16_1)
            With Obj_16_1
                SetField(Obj_16_1, File_ID, "SIM_STOPDAY", _
                    Value, MaxLength)
                .TextAlign = HorizontalAlignment.Right
                .SetBounds(4 * W, (Obj_Index_Row + 6) * H, 4 * W, H)
            End With
            .Add(Obj_16_1)

            Dim Obj_16_2 As New TextBox
            Normal(Obj_16_2)
            With Obj_16_2
                SetField(Obj_16_2, File_ID, "SIM_STOPHOUR", _
                    Value, MaxLength)
                .TextAlign = HorizontalAlignment.Right
                .SetBounds(8 * W, (Obj_Index_Row + 6) * H, 4 * W, H)
            End With
            .Add(Obj_16_2)

            Dim Obj_16_3 As New TextBox
            Normal(Obj_16_3)
            With Obj_16_3
                SetField(Obj_16_3, File_ID, "SIM_STOPMIN", _
                    Value, MaxLength)
                .TextAlign = HorizontalAlignment.Right
                .SetBounds(12 * W, (Obj_Index_Row + 6) * H, 4 * W, H)
            End With
            .Add(Obj_16_3)

            Dim Obj_16_4 As New TextBox
            Fixed(Obj_16_4)
            With Obj_16_4
                .Text = " # Sim. Stop Time (Year, Julian Day, Hour, Min.)"
                .SetBounds(16 * W, (Obj_Index_Row + 6) * H, .Text.Length * W, H)
            End With
            .Add(Obj_16_4)

            Obj_Index_Row += 7

#End Region

#Region "Version Mark"

            ' A fixed read-only footer on the last row. It holds no field, so nothing in it is
            ' written back.
            Dim Obj_17_0 As New TextBox
            Fixed(Obj_17_0)
            With Obj_17_0
                .Text = "123456789012345678901234  ParaMESH_1.2"
                .SetBounds(0, Obj_Index_Row * H, .Text.Length * W, H)
            End With
            .Add(Obj_17_0)

#End Region

        End With

        ' Only the grid index parsing adds messages; an empty list means every GRID_ key parsed.
        Return Obj_Message

    End Function
End Class
