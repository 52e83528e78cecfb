''' <summary>
''' Store holds every value of the program in one place: the Setting_ values read through Setting,
''' and one dictionary per attribute, keyed by ID, read through Message, Environment and File. The
''' dictionaries are handed to the plug-ins by reference, so they are never replaced.
''' </summary>
Friend Module Store
    ''' <summary>
    ''' CheckVersion compares Setting_Version with the program's version as text and also parses it
    ''' with System.Version.TryParse, so a value that does not parse is handled like an older
    ''' version and is overwritten with the program's.
    ''' </summary>
    Public Setting_Version, Setting_Admin, Setting_Lock, Setting_Order, Setting_EnvironmentID As String
    Public Setting_Directory, Setting_History, Setting_View As String
    ''' <summary>
    ''' CheckConsent and CheckVersion both clear Setting_Start and Setting_Save when the start must
    ''' stop. Setting_Save also follows the Save check box of ParaMESH_Preference, so either path
    ''' keeps ParaMESH_IO.txt from being written on exit.
    ''' </summary>
    Public Setting_LogScript, Setting_Verify, Setting_Optimize, Setting_Start As Boolean
    ''' <summary>
    ''' ParaMESH_Preference sets Setting_Details and Setting_ShowHelp, like Setting_Verify and
    ''' Setting_LogScript, the moment their check box changes rather than when the dialog closes.
    ''' </summary>
    Public Setting_Details, Setting_Save, Setting_ShowHelp As Boolean

    ''' <summary>
    ''' IO.Messages gives every ID an entry in both Message_List and Message_Preference, so the two
    ''' share keys. A non-empty preference is a saved answer, such as the text of True.ToString that
    ''' CheckConsent stores for 00B18. Cmd_Clear sets it back to empty instead of removing the key,
    ''' so the ID stays in both dictionaries.
    ''' </summary>
    Public Message_List As New Dictionary(Of String, String)
    Public Message_Preference As New Dictionary(Of String, String)

    ''' <summary>
    ''' Indexing any of these dictionaries with an absent ID throws KeyNotFoundException, so code
    ''' that reads them by ID checks ContainsKey first, as Developer.SetField does with the tables
    ''' it is given.
    ''' </summary>
    Public Environment_Source As New Dictionary(Of String, String)
    Public Environment_Name As New Dictionary(Of String, String)
    Public Environment_Version As New Dictionary(Of String, String)
    Public Environment_Executable As New Dictionary(Of String, String)
    Public Environment_Sample As New Dictionary(Of String, String)
    Public Environment_Restore As New Dictionary(Of String, String)
    Public Environment_Help As New Dictionary(Of String, String)
    Public Environment_Verify As New Dictionary(Of String, String)
    Public Environment_Optimize As New Dictionary(Of String, String)
    Public Environment_Selected As New Dictionary(Of String, Boolean)

    Public File_EnvironmentID As New Dictionary(Of String, String)
    Public File_Source As New Dictionary(Of String, String)
    Public File_Name As New Dictionary(Of String, String)
    Public File_Header As New Dictionary(Of String, String)
    Public File_Subroutine As New Dictionary(Of String, String)
    Public File_Format As New Dictionary(Of String, String)
    Public File_Read As New Dictionary(Of String, Boolean)
    Public File_Write As New Dictionary(Of String, Boolean)
    Public File_Strict As New Dictionary(Of String, Boolean)

    Public Parameter_FileID As New Dictionary(Of String, String)
    Public Parameter_Name As New Dictionary(Of String, String)
    Public Parameter_Description As New Dictionary(Of String, String)
    Public Parameter_Units As New Dictionary(Of String, String)
    Public Parameter_MaxLength As New Dictionary(Of String, Integer)
    Public Parameter_DefaultValue As New Dictionary(Of String, String)
    Public Parameter_Type As New Dictionary(Of String, String)
    Public Parameter_Range As New Dictionary(Of String, String)
    Public Parameter_RangeSet As New Dictionary(Of String, String)
    Public Parameter_Bound As New Dictionary(Of String, String)
    Public Parameter_Field As New Dictionary(Of String, String)

    Public Collection_FileID As New Dictionary(Of String, String)
    Public Collection_Sorted As New Dictionary(Of String, Boolean)
    Public Collection_UpperBound As New Dictionary(Of String, Integer)
    Public Collection_Header As New Dictionary(Of String, String)
    Public Collection_Seek As New Dictionary(Of String, Boolean)

    Public Counter_FileID As New Dictionary(Of String, String)
    Public Counter_Collection As New Dictionary(Of String, String)
    Public Counter_Front As New Dictionary(Of String, String)
    Public Counter_PadLeft As New Dictionary(Of String, Integer)
    Public Counter_PadRight As New Dictionary(Of String, Integer)
    Public Counter_LastChar As New Dictionary(Of String, Char)
    Public Counter_Tail As New Dictionary(Of String, String)
    Public Counter_EndLine As New Dictionary(Of String, Boolean)

    Public Field_FileID As New Dictionary(Of String, String)
    Public Field_ParameterID As New Dictionary(Of String, String)
    Public Field_Value As New Dictionary(Of String, String)
    Public Field_BackupValue As New Dictionary(Of String, String)
    Public Field_Modified As New Dictionary(Of String, Boolean)
    Public Field_Optimize As New Dictionary(Of String, Boolean)
    Public Field_Verify As New Dictionary(Of String, Boolean)
    Public Field_ShowWarn As New Dictionary(Of String, Boolean)
    Public Field_Front As New Dictionary(Of String, String)
    Public Field_PadLeft As New Dictionary(Of String, Integer)
    Public Field_PadRight As New Dictionary(Of String, Integer)
    Public Field_LastChar As New Dictionary(Of String, Char)
    Public Field_Tail As New Dictionary(Of String, String)
    Public Field_EndLine As New Dictionary(Of String, Boolean)
End Module
