''' <summary>
''' Lays out an editable, fixed-width view of the hydrology file on a panel, built from borderless
''' monospace TextBoxes placed by character column (7 px) and text row (13 px). View first copies
''' the entries of Value and Name whose keys contain this file's prefix into local dictionaries,
''' keyed by the short ID that ReturnKey extracts. It uses those short keys to count the option,
''' independent and dependent entries, then places each section from top to bottom, keeping the next
''' free row in Row. Editable cells are filled through SetField, which reads the full-keyed Value
''' dictionary and names each control with that full key. Counting failures are collected as "00A26"
''' messages and returned.
''' </summary>
Class Developer

    ''' <summary>
    ''' Builds messages in the same one-entry SortedList shape as Define.SaveMessage does.
    ''' </summary>
    Public Sub SaveMessage(ByVal Obj_ID As String, ByVal Obj_Detail As String, ByRef Obj_Message As List(Of SortedList))
        Dim str_Message As New SortedList
        str_Message.Add(Obj_ID, Obj_Detail)
        Obj_Message.Add(str_Message)
    End Sub

    ''' <summary>
    ''' The box is borderless, margin-free and monospace at 9 points, so adjacent boxes join into
    ''' continuous text; View sizes every box at 7 pixels per character for this font.
    ''' </summary>
    Public Sub Normal(ByRef Obj_Control As TextBox)
        With Obj_Control
            .BackColor = SystemColors.Window
            .BorderStyle = BorderStyle.None
            .Font = New Font(FontFamily.GenericMonospace, 9)
            .Margin = Padding.Empty
        End With
    End Sub

    ''' <summary>
    ''' Used for labels and count boxes: they are read-only and skipped by Tab, so keyboard focus
    ''' moves only among the editable cells.
    ''' </summary>
    Public Sub Fixed(ByRef Obj_Control As TextBox)
        Normal(Obj_Control)
        With Obj_Control
            .ReadOnly = True
            .TabStop = False
        End With
    End Sub

    Public Sub SetField(ByRef Obj_Control As TextBox, ByVal File_ID As String, ByVal Obj_ID As String, ByVal Value As Dictionary(Of String, String), ByVal MaxLength As Dictionary(Of String, Integer), Optional ByVal Obj_Count As Integer = -1, Optional ByVal Obj_Field As Integer = -1)
        '
        Dim str_Key As String = File_ID.Insert(File_ID.Length - 1, ";" & Obj_ID)
        ' str_Key is built the same way as Define.Key builds it. str_ID then adds a one-based
        ' index just before the key's last character, so "[H;DEPEN_2]" with Obj_Count 2 becomes
        ' "[H;DEPEN_2[3]]", and with Obj_Field 0 as well it becomes "[H;DEPEN_2[3:1]]".
        Dim str_ID As String = str_Key
        If Obj_Count > -1 And Obj_Field > -1 Then
            str_ID = str_ID.Insert(str_Key.Length - 1, "[" & (Obj_Count + 1).ToString & ":" & (Obj_Field + 1).ToString & "]")
        ElseIf Obj_Count > -1 Then
            str_ID = str_ID.Insert(str_Key.Length - 1, "[" & (Obj_Count + 1).ToString & "]")
        End If
        '
        With Obj_Control
            ' Nothing is set when the indexed key is absent, so the box stays empty and unnamed.
            ' MaxLength is looked up by the unindexed key, so every column of one parameter shares
            ' one length, for example 10 for each DEPEN column.
            If Value.ContainsKey(str_ID) Then
                .Name = str_ID
                .Text = Value(str_ID)
                If MaxLength.ContainsKey(str_Key) Then
                    .MaxLength = MaxLength(str_Key)
                End If
            End If
        End With
        '
    End Sub

    ''' <summary>
    ''' Returns the text between the first ';' and the last ']', which drops the file part:
    ''' "[H;DEPEN_2[3]]" gives "DEPEN_2[3]" and "[H;OPTION_1]" gives "OPTION_1". A key that lacks
    ''' either character comes back unchanged.
    ''' </summary>
    Public Function ReturnKey(ByVal File_ID As String, ByRef Obj_ID As String) As String
        If Obj_ID.Contains(";") And Obj_ID.Contains("]") Then
            Return Obj_ID.Substring(Obj_ID.IndexOf(";") + 1, Obj_ID.LastIndexOf("]") - Obj_ID.IndexOf(";") - 1)
        Else
            Return Obj_ID
        End If
    End Function

    Public Function View(ByRef Obj_Panel As Panel, ByVal File_ID As String, ByVal Value As Dictionary(Of String, String), ByVal Name As Dictionary(Of String, String), ByVal MaxLength As Dictionary(Of String, Integer)) As List(Of SortedList)
        'SUBROUTINE: CREATES AND SETS THE GRID FOR THIS FILE
        '
        'LOCAL VARIABLE DECLARATION
        Dim Message As New List(Of SortedList)                  'OBJECT: FACILITATES ERROR MESSAGING
        Dim RowIndex As Integer                                 'VARIABLE: INDEX FOR STEPPING THROUGH EACH ROW IN THE GRID
        Dim ColIndex As Integer                                 'VARIABLE: INDEX FOR STEPPING THROUGH EACH COLUMN IN THE GRID
        Dim CountX As Integer                                   'VARIABLE: NUMBER OF GRUS
        Dim CountY As Integer                                   'VARIABLE: NUMBER OF GRU-DEPENDENT PARAMETERS
        '
        Dim Val As New Dictionary(Of String, String)            'DICTIONARY: VALUES KEYED FOR THIS FILE
        Dim Names As New Dictionary(Of String, String)            'DICTIONARY: NAMES KEYED FOR THIS FILE
        '
        'INITIALIZE VALUES
        Dim RowHeight As Integer = 13                           'INITIALIZE VALUE: DEFINES THE ROW HEIGHT OF THE GRID
        ' Every width is a character count times 7 px and every top is a row number times 13 px,
        ' so a 24-character label on row 1 is 168 px wide at y = 13.
        Dim ColWidth As Integer = 7                             'INITIALIZE VALUE: DEFINES THE MONOSPACE COLUMN WIDTH OF THE GRID
        Dim Count As Integer = 0                                'INITIALIZE VALUE: DEFINES THE CURRENT OBJECT COUNT OF THE GRID
        Dim Row As Integer = 0                                  'INITALLIZE VALUE: DEFINES THE CURRENT ROW OF THE GRID
        '
        'POPULATE RESPECTIVE DICTIONARIES
        For Each KeyValue As String In Value.Keys               'HASH: FOR EACH KEY IN VALUE DICTIONARY
            ' The filter drops only the file ID's last character, so "[H]" matches any key
            ' containing "[H". Add throws if two matched keys reduce to the same short key.
            If KeyValue.Contains(File_ID.Substring(0, File_ID.Length - 1)) Then
                Val.Add(ReturnKey(File_ID, KeyValue), Value.Item(KeyValue))
            End If
        Next
        '
        For Each KeyName As String In Name.Keys                 'HASH: FOR EACH KEY IN NAME DICTIONARY
            If KeyName.Contains(File_ID.Substring(0, File_ID.Length - 1)) Then
                ' Names is read only for the " #n name" titles beside option, independent and
                ' dependent rows.
                Names.Add(ReturnKey(File_ID, KeyName), Name.Item(KeyName))
            End If
        Next
        '
        'GENERATE OBJECTS AND ADD THEM TO THE PANEL'S CONTROL COLLECTION
        With Obj_Panel.Controls
            'GENERATE OPTION FLAGS
            Dim TextBox_Title As New TextBox
            ' Titles, templates and counts are read-only labels; only the option, WF_R2, INDEP and
            ' DEPEN value boxes are editable.
            Fixed(TextBox_Title)
            With TextBox_Title
                .Text = "1.1.a04: MESH Parameters, Hydrology Input File"
                .SetBounds(0 * ColWidth, 0 * RowHeight, .Text.Length * ColWidth, RowHeight)
            End With
            .Add(TextBox_Title)
            '
            Dim TextBox_Option As New TextBox
            Fixed(TextBox_Option)
            With TextBox_Option
                .Text = "##### Option Flags #####"
                .SetBounds(0 * ColWidth, 1 * RowHeight, .Text.Length * ColWidth, RowHeight)
            End With
            .Add(TextBox_Option)
            '
            Dim TextBox_Template As New TextBox
            Fixed(TextBox_Template)
            With TextBox_Template
                .Text = "----#"
                .SetBounds(0 * ColWidth, 2 * RowHeight, .Text.Length * ColWidth, RowHeight)
            End With
            .Add(TextBox_Template)
            '
            'GENERATE MESH OPTION FLAGS
            Count = 0
            ' The count is the highest number after '_' among OPTION_ keys, not how many keys
            ' there are. OPTION_1 and OPTION_3 give 3, and the absent OPTION_2 still gets an empty
            ' cell. A suffix that is not an integer is logged as 00A26 and ignored.
            For Each KEY In Val.Keys
                If KEY.Contains("OPTION_") Then
                    Try
                        Dim int_Temp As Integer = Convert.ToInt32(KEY.Substring(KEY.IndexOf("_") + 1))
                        If int_Temp > Count Then Count = int_Temp
                    Catch ex As Exception
                        SaveMessage("00A26", "ID: " & KEY, Message)
                    End Try
                End If
            Next
            '
            Dim TextBox_Count As New TextBox
            Fixed(TextBox_Count)
            With TextBox_Count
                .ForeColor = SystemColors.Highlight
                ' Count boxes get fixed names, while value cells are named by their full indexed
                ' key in SetField.
                .Name = "OPTION_COUNT"
                .TextAlign = HorizontalAlignment.Right
                .Text = Count.ToString
                .SetBounds(0 * ColWidth, 3 * RowHeight, 5 * ColWidth, RowHeight)
            End With
            .Add(TextBox_Count)
            '
            Dim TextBox_Option_Title As New TextBox
            Fixed(TextBox_Option_Title)
            With TextBox_Option_Title
                .Text = " # Number of Option Flags"
                .SetBounds(5 * ColWidth, 3 * RowHeight, .Text.Length * ColWidth, RowHeight)
            End With
            .Add(TextBox_Option_Title)
            '
            'Generate MESH Option Flags ;OPTION_{1..i}
            For i As Integer = 0 To Count - 1
                '
                Dim TextBox_Option_Flag As New TextBox
                Dim TextBox_Option_Flag_Title As New TextBox
                '
                Normal(TextBox_Option_Flag)
                With TextBox_Option_Flag
                    ' Cells are styled by Normal before SetField and positioned after it, because
                    ' SetField only sets Name, Text and MaxLength.
                    SetField(TextBox_Option_Flag, File_ID, "OPTION_" & (i + 1).ToString, Value, MaxLength)
                    .TextAlign = HorizontalAlignment.Right
                    ' Option rows start at row 4, below the title, header, template and count rows
                    ' 0 to 3.
                    .SetBounds(0 * ColWidth, (4 * RowHeight) + (i * RowHeight), 5 * ColWidth, RowHeight)
                End With
                .Add(TextBox_Option_Flag)
                '
                '
                Fixed(TextBox_Option_Flag_Title)
                With TextBox_Option_Flag_Title
                    .Text = " #" & (i + 1).ToString & " "  'Use coefficient
                    If Names.ContainsKey("OPTION_" & (i + 1).ToString) Then
                        .Text &= Names.Item("OPTION_" & (i + 1).ToString)
                    End If
                    .SetBounds(5 * ColWidth, (4 * RowHeight) + (i * RowHeight), .Text.Length * ColWidth, RowHeight)
                End With
                .Add(TextBox_Option_Flag_Title)
                '
            Next i
            ' Row now points past the last option row: with Count 3, rows 4 to 6 are used and Row
            ' becomes 7.
            Row = Row + (4 + Count)
            '
            'GENERATE MESH CHANNEL RIVER ROUGHNESS FACTORS ;WF_R2{1..5}
            Dim TextBox_River_Title As New TextBox
            Fixed(TextBox_River_Title)
            With TextBox_River_Title
                .Text = "##### Channel River Roughness Factors (WF_R2) #####"
                .SetBounds(0, Row * RowHeight, .Text.Length * ColWidth, RowHeight)
            End With
            .Add(TextBox_River_Title)
            '
            For i As Integer = 0 To 4
                '
                'Generate field titles
                Dim TextBox_River_Flag_Title As New TextBox
                Fixed(TextBox_River_Flag_Title)
                With TextBox_River_Flag_Title
                    .Text = "-----#"
                    .SetBounds(6 * ColWidth * i, (Row + 1) * RowHeight, .Text.Length * ColWidth, RowHeight)
                End With
                .Add(TextBox_River_Flag_Title)
                '
                'Generate field column for factor
                Dim TextBox_River_Flag As New TextBox
                Normal(TextBox_River_Flag)
                With TextBox_River_Flag
                    ' There are five fixed columns, keyed WF_R2[1] to WF_R2[5]. Each is 6
                    ' characters (42 px) wide and sits at x = 42*i, which matches the
                    ' six-character maximum set for WF_R2.
                    SetField(TextBox_River_Flag, File_ID, "WF_R2", Value, MaxLength, i)
                    .TextAlign = HorizontalAlignment.Right
                    .SetBounds(6 * ColWidth * i, (Row + 2) * RowHeight, 6 * ColWidth, RowHeight)
                End With
                .Add(TextBox_River_Flag)
                '
            Next i
            ' The WF_R2 block takes three rows: title, templates and values.
            Row = Row + 3
            '
            'GENERATE MESH GRU-INDEPEDENT HYDROLOGIC PARAMETERS ;INDEP_{1..i}
            Dim TextBox_Indep_Title As New TextBox
            Fixed(TextBox_Indep_Title)
            With TextBox_Indep_Title
                .Text = "##### GRU-Independent Hydrologic Parameters #####"
                .SetBounds(0, Row * RowHeight, .Text.Length * ColWidth, RowHeight)
            End With
            .Add(TextBox_Indep_Title)
            '
            Dim TextBox_Indep_Field As New TextBox
            Fixed(TextBox_Indep_Field)
            With TextBox_Indep_Field
                .Text = "-------#"
                .SetBounds(0, (Row + 1) * RowHeight, .Text.Length * ColWidth, RowHeight)
            End With
            .Add(TextBox_Indep_Field)
            '
            Count = 0
            ' Counted the same way as the options, using the highest INDEP_ suffix, so gaps become
            ' empty cells.
            For Each KEY In Val.Keys
                If KEY.Contains("INDEP_") Then
                    Try
                        Dim int_Temp As Integer = Convert.ToInt32(KEY.Substring(KEY.IndexOf("_") + 1))
                        If int_Temp > Count Then Count = int_Temp
                    Catch ex As Exception
                        SaveMessage("00A26", "ID: " & KEY, Message)
                    End Try
                End If
            Next
            '
            Dim TextBox_Indep_Count As New TextBox
            Fixed(TextBox_Indep_Count)
            With TextBox_Indep_Count
                .ForeColor = SystemColors.Highlight
                .Name = "INDEP_COUNT"
                .TextAlign = HorizontalAlignment.Right
                .Text = Count.ToString
                .SetBounds(0 * ColWidth, (Row + 2) * RowHeight, 8 * ColWidth, RowHeight)
            End With
            .Add(TextBox_Indep_Count)
            '
            Dim TextBox_Indep_Count_Title As New TextBox
            Fixed(TextBox_Indep_Count_Title)
            With TextBox_Indep_Count_Title
                .Text = " # Number of GRU-Independent Hydrologic Parameters"
                .SetBounds(8 * ColWidth, (Row + 2) * RowHeight, .Text.Length * ColWidth, RowHeight)
            End With
            .Add(TextBox_Indep_Count_Title)
            '
            'Generate MESH GRU-Independent Hydrologic Parameters ;INDEP_{1..i}
            For i As Integer = 0 To Count - 1
                '
                Dim TextBox_Indep_Flag As New TextBox
                Dim TextBox_Indep_Flag_Title As New TextBox
                '
                Normal(TextBox_Indep_Flag)
                With TextBox_Indep_Flag
                    SetField(TextBox_Indep_Flag, File_ID, "INDEP_" & (i + 1).ToString, Value, MaxLength)
                    .TextAlign = HorizontalAlignment.Right
                    ' Values start three rows below the section title, after the template and
                    ' count rows, and each is 8 characters wide.
                    .SetBounds(0 * ColWidth, (Row + 3) * RowHeight + (i * RowHeight), 8 * ColWidth, RowHeight)
                End With
                .Add(TextBox_Indep_Flag)
                '
                Fixed(TextBox_Indep_Flag_Title)
                With TextBox_Indep_Flag_Title
                    .Text = " #" & (i + 1).ToString & " "  'Use coefficient
                    If Names.ContainsKey("INDEP_" & (i + 1).ToString) Then
                        .Text &= Names.Item("INDEP_" & (i + 1).ToString)
                    End If
                    .SetBounds(8 * ColWidth, (Row + 3) * RowHeight + (i * RowHeight), .Text.Length * ColWidth, RowHeight)
                End With
                .Add(TextBox_Indep_Flag_Title)
                '
            Next i
            ' For example, Row 10 with an INDEP count of 2 becomes 15.
            Row = Row + (3 + Count)
            '
            ' #DEP_{i}_{J} 1#GRU_LIST 2#snow_gru 3#pwp_gru
            Dim TextBox_Dep_Title As New TextBox
            Fixed(TextBox_Dep_Title)
            With TextBox_Dep_Title
                .Text = "##### GRU-Dependent Hydrologic Parameters #####"
                .SetBounds(0, Row * RowHeight, .Text.Length * ColWidth, RowHeight)
            End With
            .Add(TextBox_Dep_Title)
            '
            Dim TextBox_Dep_Field As New TextBox
            Fixed(TextBox_Dep_Field)
            With TextBox_Dep_Field
                .Text = "-------#"
                .SetBounds(0, (Row + 1) * RowHeight, .Text.Length * ColWidth, RowHeight)
            End With
            .Add(TextBox_Dep_Field)
            '
            'Calculates NM
            CountX = 0
            For Each KEY In Val.Keys
                If KEY.Contains("DEPEN_") Then
                    Try
                        ' CountX is the highest one-based GRU index inside the brackets of any
                        ' DEPEN_ key, so "DEPEN_2[3]" yields 3. A DEPEN_ key without brackets
                        ' makes Substring throw, and that is caught and logged as 00A26.
                        Dim int_Temp As Integer = Convert.ToInt32(KEY.Substring(KEY.IndexOf("[") + 1, KEY.IndexOf("]") - KEY.IndexOf("[") - 1))
                        If int_Temp > CountX Then CountX = int_Temp
                    Catch ex As Exception
                        SaveMessage("00A26", "ID: " & KEY, Message)
                    End Try
                End If
            Next
            '
            Dim TextBox_Dep_Count_X As New TextBox
            Fixed(TextBox_Dep_Count_X)
            With TextBox_Dep_Count_X
                .ForeColor = SystemColors.Highlight
                .Name = "DEPEN_COUNTX"
                .TextAlign = HorizontalAlignment.Right
                .Text = CountX.ToString
                .SetBounds(0 * ColWidth, (Row + 2) * RowHeight, 8 * ColWidth, RowHeight)
            End With
            .Add(TextBox_Dep_Count_X)
            '
            Dim TextBox_Dep_Count_Title As New TextBox
            Fixed(TextBox_Dep_Count_Title)
            With TextBox_Dep_Count_Title
                .Text = " # Number of GRUs"
                .SetBounds(8 * ColWidth, (Row + 2) * RowHeight, .Text.Length * ColWidth, RowHeight)
            End With
            .Add(TextBox_Dep_Count_Title)
            '
            'Calculates NX
            CountY = 0
            For Each KEY In Val.Keys
                If KEY.Contains("DEPEN_") Then
                    Try
                        ' CountY is the highest parameter number between the first '_' and the
                        ' last '[', so "DEPEN_2[3]" yields 2. Each DEPEN key is therefore parsed
                        ' twice, once for each dimension.
                        Dim int_Temp As Integer = Convert.ToInt32(KEY.Substring(KEY.IndexOf("_") + 1, KEY.LastIndexOf("[") - KEY.IndexOf("_") - 1))
                        If int_Temp > CountY Then CountY = int_Temp
                    Catch ex As Exception
                        SaveMessage("00A26", "ID: " & KEY, Message)
                    End Try
                End If
            Next
            '
            Dim TextBox_Dep_Count_Y As New TextBox
            Fixed(TextBox_Dep_Count_Y)
            With TextBox_Dep_Count_Y
                .ForeColor = SystemColors.Highlight
                .Name = "DEPEN_COUNTY"
                .TextAlign = HorizontalAlignment.Right
                .Text = CountY.ToString
                .SetBounds(0 * ColWidth, (Row + 3) * RowHeight, 8 * ColWidth, RowHeight)
            End With
            .Add(TextBox_Dep_Count_Y)
            '
            Dim TextBox_Dep_Count_Y_Title As New TextBox
            Fixed(TextBox_Dep_Count_Y_Title)
            With TextBox_Dep_Count_Y_Title
                .Text = " # Number of GRU-Dependent Hydrologic Parameters"
                .SetBounds(8 * ColWidth, (Row + 3) * RowHeight, .Text.Length * ColWidth, RowHeight)
            End With
            .Add(TextBox_Dep_Count_Y_Title)
            '
            'Generate MESH GRU-Dependent Hydrologic Parameters ;DEPEN_{1..i}
            ColIndex = 0
            ' Places one ten-character template per GRU column on row Row+4. A CountX of 0 skips
            ' this loop and leaves the value grid below with no cells.
            Do Until ColIndex > CountX - 1
                '
                Dim TextBox_Dep_Flag_Title As New TextBox
                Fixed(TextBox_Dep_Flag_Title)
                With TextBox_Dep_Flag_Title
                    .Text = "---------#"
                    .SetBounds(10 * ColWidth * ColIndex, (Row + 4) * RowHeight, .Text.Length * ColWidth, RowHeight)
                End With
                .Add(TextBox_Dep_Flag_Title)
                '
                ColIndex = ColIndex + 1
            Loop
            '
            RowIndex = 0
            Do Until RowIndex > CountY - 1
                ColIndex = 0
                Do Until ColIndex > CountX - 1
                    '
                    Dim TextBox_Dep_Value As New TextBox
                    Normal(TextBox_Dep_Value)
                    With TextBox_Dep_Value
                        ' Rows are parameters and columns are GRUs, so row 2, column 3 reads the
                        ' key DEPEN_2[3]. The grid spans the full CountY by CountX rectangle, so
                        ' any missing pair shows as an empty cell.
                        SetField(TextBox_Dep_Value, File_ID, "DEPEN_" & (RowIndex + 1).ToString, Value, MaxLength, ColIndex)
                        .TextAlign = HorizontalAlignment.Right
                        .SetBounds(10 * ColWidth * ColIndex, (Row + 5) * RowHeight + (RowIndex * RowHeight), 10 * ColWidth, RowHeight)
                    End With
                    .Add(TextBox_Dep_Value)
                    '
                    ColIndex = ColIndex + 1
                Loop
                '
                Dim TextBox_Dep_Row_Title As New TextBox
                Fixed(TextBox_Dep_Row_Title)
                With TextBox_Dep_Row_Title
                    .Text = " #" & (RowIndex + 1).ToString & " "  'Use coefficient
                    If Names.ContainsKey("DEPEN_" & (RowIndex + 1).ToString) Then
                        .Text &= Names.Item("DEPEN_" & (RowIndex + 1).ToString)
                    End If
                    ' The row title sits to the right of the last GRU column, at x = 70*CountX,
                    ' which is 210 px for three GRUs.
                    .SetBounds(10 * ColWidth * CountX, (Row + 5) * RowHeight + (RowIndex * RowHeight), .Text.Length * ColWidth, RowHeight)
                End With
                .Add(TextBox_Dep_Row_Title)
                '
                RowIndex = RowIndex + 1
            Loop
            ' The section uses a title, a template, two count rows and the column templates before
            ' its CountY value rows, hence 5 plus CountY.
            Row = Row + (5 + CountY)
            '
            'Defaults to: 13 Variable Flag
            Dim TextBox_Type As New TextBox
            Fixed(TextBox_Type)
            With TextBox_Type
                .Text = "123456789012345678901234567890  ParaMESH_1.2"
                ' The footer line goes on the first row below the dependent-parameter section.
                .SetBounds(0, Row * RowHeight, .Text.Length * ColWidth, RowHeight)
            End With
            .Add(TextBox_Type)
            '
        End With
        '
        'RETURN ERROR MESSAGE
        Return Message
        '
    End Function

End Class
