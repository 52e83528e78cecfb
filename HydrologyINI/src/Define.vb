''' <summary>
''' Builds the metadata for the hydrology grid's parameters. Each entry is stored under one key,
''' made by inserting ';' and a parameter ID just before the last character of the file ID, and that
''' key indexes ten caller-owned dictionaries. Parameters calls Append first, which gives every
''' dictionary a default for the key, and then overwrites only the fields that differ, so each key
''' ends up present in all ten dictionaries. SaveMessage wraps one ID and detail pair in its own
''' SortedList and adds it to the shared message list.
''' </summary>
Class Define
    '
    'SUBROUTINE: SAVES AN ERROR MESSAGE
    Public Sub SaveMessage(ByVal Obj_ID As String, ByVal Obj_Detail As String, ByRef Obj_Message As List(Of SortedList))
        '
        'LOCAL VARIABLE DECLARATIONS
        Dim str_Message As New SortedList
        '
        'SAVE MESSAGE TO COLLECTION
        str_Message.Add(Obj_ID, Obj_Detail)
        ' Each message gets its own one-entry SortedList, so the same ID can appear in any number
        ' of list items without a key clash.
        Obj_Message.Add(str_Message)
        '
    End Sub
    '
    'FUNCTION: RETURNS STANDARD KEY
    Public Function Key(ByVal File_ID As String, ByVal Obj_ID As String) As String
        ' The insert goes before the final character, so a file ID of "[H]" with "WF_R2" gives
        ' "[H;WF_R2]"; an empty File_ID makes the insert index -1, and the call throws.
        Return File_ID.Insert(File_ID.Length - 1, ";" & Obj_ID)
    End Function
    '
    'SUBROUTINE: APPENDS STANDARD PROPERTIES
    Public Sub Append(ByVal Key As String, ByRef Name As Dictionary(Of String, String), ByRef Description As Dictionary(Of String, String), ByRef Units As Dictionary(Of String, String), ByRef MaxLength As Dictionary(Of String, Integer), ByRef DefaultValue As Dictionary(Of String, String), ByRef Type As Dictionary(Of String, String), ByRef Range As Dictionary(Of String, String), ByRef RangeSet As Dictionary(Of String, String), ByVal Bound As Dictionary(Of String, String), ByVal Field As Dictionary(Of String, String))
        '
        'APPEND PARAMETER TO HASH OBJECTS
        Name.Item(Key) = ""
        ' Item assignment adds the key or overwrites it, so calling Append again resets every
        ' field to these defaults. Bound and Field are passed ByVal, but they are reference types,
        ' so these writes still reach the caller's dictionaries.
        Description.Item(Key) = ""
        Units.Item(Key) = ""
        MaxLength.Item(Key) = 1
        DefaultValue.Item(Key) = ""
        Type.Item(Key) = "String"
        Range.Item(Key) = ""
        RangeSet.Item(Key) = "No Range Set"
        Bound.Item(Key) = "Bound"
        Field.Item(Key) = "Field"
        '
    End Sub
    '
    'FUNCTION: DEFINES THE PARAMETERS OF THE GRID
    Public Function Parameters(ByVal File_ID As String, ByRef Name As Dictionary(Of String, String), ByRef Description As Dictionary(Of String, String), ByRef Units As Dictionary(Of String, String), ByRef MaxLength As Dictionary(Of String, Integer), ByRef DefaultValue As Dictionary(Of String, String), ByRef Type As Dictionary(Of String, String), ByRef Range As Dictionary(Of String, String), ByRef RangeSet As Dictionary(Of String, String), ByVal Bound As Dictionary(Of String, String), ByVal Field As Dictionary(Of String, String)) As List(Of SortedList)
        'SUBROUTINE: DEFINES THE PARAMETERS OF THE GRID
        '
        'LOCAL VARIABLE DECLARATIONS
        Dim Message As New List(Of SortedList)                  'OBJECT: DEFINES THE FACILITATES ERROR MESSAGING
        '
        'DEFINE CHANNEL RIVER ROUGHNESS FACTORS ;WF_R2
        Append(Key(File_ID, "WF_R2"), Name, Description, Units, MaxLength, DefaultValue, Type, Range, RangeSet, Bound, Field)
        ' These overrides must come after Append, which rewrites every entry for the key and would
        ' erase them.
        Name.Item(Key(File_ID, "WF_R2")) = "Channel River Roughness Factor"
        Description.Item(Key(File_ID, "WF_R2")) = "The roughness factor for a maximum of five river classes in the basin."
        ' Six characters matches the six-character-wide WF_R2 columns that the grid view lays out.
        MaxLength.Item(Key(File_ID, "WF_R2")) = 6
        DefaultValue.Item(Key(File_ID, "WF_R2")) = "0.15"
        Type.Item(Key(File_ID, "WF_R2")) = "Double"
        ' Here Range holds two values split by ':' and is paired with "Continuous", while the
        ' DEPEN entries hold the single value "0" paired with "Greater Than Or Equal To"; the form
        ' of the Range text goes with its RangeSet label.
        Range.Item(Key(File_ID, "WF_R2")) = "0.001:10"
        RangeSet.Item(Key(File_ID, "WF_R2")) = "Continuous"
        ' Only this entry replaces the default "Bound" label, and its Units stays at Append's
        ' empty value.
        Bound.Item(Key(File_ID, "WF_R2")) = "River Class"
        '
        Append(Key(File_ID, "DEPEN_1"), Name, Description, Units, MaxLength, DefaultValue, Type, Range, RangeSet, Bound, Field)
        Name.Item(Key(File_ID, "DEPEN_1")) = "Snow Limit"
        Description.Item(Key(File_ID, "DEPEN_1")) = "Snow limit per unit grid cell."
        ' 10 matches the 10-character GRU columns in the grid. The depth is in metres, as for the
        ' ponding limits.
        Units.Item(Key(File_ID, "DEPEN_1")) = "[m]"
        MaxLength.Item(Key(File_ID, "DEPEN_1")) = 10
        DefaultValue.Item(Key(File_ID, "DEPEN_1")) = "0.1"
        Type.Item(Key(File_ID, "DEPEN_1")) = "Double"
        Range.Item(Key(File_ID, "DEPEN_1")) = "0"
        RangeSet.Item(Key(File_ID, "DEPEN_1")) = "Greater Than Or Equal To"
        '
        Append(Key(File_ID, "DEPEN_2"), Name, Description, Units, MaxLength, DefaultValue, Type, Range, RangeSet, Bound, Field)
        Name.Item(Key(File_ID, "DEPEN_2")) = "Ponding Limit with Snow"
        Description.Item(Key(File_ID, "DEPEN_2")) = "The maximum ponding depth with snow per unit grid cell."
        Units.Item(Key(File_ID, "DEPEN_2")) = "[m]"
        MaxLength.Item(Key(File_ID, "DEPEN_2")) = 10
        DefaultValue.Item(Key(File_ID, "DEPEN_2")) = "0.1"
        Type.Item(Key(File_ID, "DEPEN_2")) = "Double"
        Range.Item(Key(File_ID, "DEPEN_2")) = "0"
        RangeSet.Item(Key(File_ID, "DEPEN_2")) = "Greater Than Or Equal To"
        '
        Append(Key(File_ID, "DEPEN_3"), Name, Description, Units, MaxLength, DefaultValue, Type, Range, RangeSet, Bound, Field)
        Name.Item(Key(File_ID, "DEPEN_3")) = "Ponding Limit without Snow"
        Description.Item(Key(File_ID, "DEPEN_3")) = "The maximum ponding depth without snow per unit grid cell."
        Units.Item(Key(File_ID, "DEPEN_3")) = "[m]"
        MaxLength.Item(Key(File_ID, "DEPEN_3")) = 10
        DefaultValue.Item(Key(File_ID, "DEPEN_3")) = "0.1"
        Type.Item(Key(File_ID, "DEPEN_3")) = "Double"
        Range.Item(Key(File_ID, "DEPEN_3")) = "0"
        RangeSet.Item(Key(File_ID, "DEPEN_3")) = "Greater Than Or Equal To"
        '
        'RETURN ERROR MESSAGE
        Return Message
        '
    End Function

End Class
