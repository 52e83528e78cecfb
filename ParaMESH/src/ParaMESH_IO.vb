Imports System.IO
Imports System.Reflection

Module ParaMESH_IO

    ''' <summary>
    ''' Classic keeps one shared list of ParaMESH_Classic forms. Because the field is Shared, the
    ''' same list is seen by every caller for as long as the application runs.
    ''' </summary>
    Public Class Classic
        Public Shared Forms As New List(Of ParaMESH_Classic)
    End Class

    ''' <summary>
    ''' Developer holds the shared list of control forms and one editing panel per file ID. Load
    ''' builds each panel by handing an empty panel to the plug-in's File.Developer.View, and then
    ''' wires menus and handlers onto whatever View put in it.
    ''' </summary>
    Public Class Developer
        ''' <summary>
        ''' This is a shared list of ParaMESH_Control forms, one list for the whole application.
        ''' </summary>
        Public Shared Forms As New List(Of ParaMESH_Control)
        ''' <summary>
        ''' This holds one panel per file ID. Load replaces any earlier panel for the same ID.
        ''' </summary>
        Public Shared Panels As New Dictionary(Of String, Panel)

        ''' <summary>
        ''' This builds the editing panel for a file from its plug-in's File.Developer.View. The
        ''' panel starts with a message label, which stays when the plug-in, the type, the method or
        ''' the call is missing or fails.
        ''' </summary>
        Public Shared Sub Load(ByVal File_ID As String)
            ' The panel and its label are built before any plug-in is loaded. Panels(File_ID)
            ' therefore receives a panel in every outcome, including a failed load, a missing View
            ' and an exception thrown by View.
            Dim File_Panel As New Panel
            ' A new menu is created on every call. Its Ext_ContextMenu is attached to the panel
            ' and to each control only after View has returned, so a failed View leaves the panel
            ' with no context menu.
            Dim File_Menu As New ParaMESH_Menu
            Dim File_Label As New Label
            '
            With File_Label
                ' If message 00A23 is not loaded, fixed text is used instead.
                If Not Message.ContainsKey("00A23") Then
                    .Text = "File does not exist."
                Else
                    .Text = Message.List("00A23")
                End If
                .Dock = DockStyle.Fill
            End With
            With File_Panel
                .BackColor = SystemColors.Window
                .Controls.Add(File_Label)
                .Dock = DockStyle.Fill
                .Name = "Pnl_File"
                .AutoScroll = True
            End With
            '
            Dim Assem_IO As Assembly = Nothing
            ' Both variables start as Nothing. An exception in LoadFrom or GetType leaves Asmb_IO
            ' as Nothing, and the rest is skipped. Assembly.GetType returns Nothing for a type
            ' that does not exist, so a plug-in without File.Developer gives no warning and keeps
            ' the label.
            Dim Asmb_IO As Type = Nothing
            Try
                ' LoadFrom accepts the path as File.Source stores it, and a relative path resolves
                ' against the current directory. StartDefinitions converts to a full path first
                ' because it uses LoadFile.
                Assem_IO = Assembly.LoadFrom(File.Source(File_ID))
                Asmb_IO = Assem_IO.GetType("File.Developer")
            Catch ex As Exception
                ParaMESH_Main.CallWarning("00A22", File.Source(File_ID) & ": " & ex.Message)
            End Try
            '
            If Not IsNothing(Asmb_IO) Then
                ' Lookup by name finds only public methods. The plug-in type needs exactly one
                ' public method named View, because several overloads with that name make
                ' GetMethod throw instead of returning Nothing.
                Dim Constructor As MethodInfo = Asmb_IO.GetMethod("View")
                '
                If Not IsNothing(Constructor) Then
                    ' Activator.CreateInstance needs a public parameterless constructor on the
                    ' plug-in type.
                    Dim instance As Object = Activator.CreateInstance(Asmb_IO)
                    ' The array order has to match View's parameter list: the panel to fill, the
                    ' file key, then the field value store, the parameter name store and the
                    ' parameter max-length store. Invoke throws inside the Try below if the count
                    ' or the types do not match.
                    Dim param As Object() = {File_Panel, File_ID, Store.Field_Value, Store.Parameter_Name, Store.Parameter_MaxLength}
                    '
                    Try
                        ' Assigning the result requires the method to return List(Of SortedList).
                        ' Any other return type fails the conversion inside the Try and is
                        ' reported as 00A22.
                        Dim Returns As List(Of SortedList) = Constructor.Invoke(instance, param)
                        '
                        ParaMESH_Main.CallWarnList(Returns)
                        '
                        With File_Panel
                            ' The panel itself gets the menu first, so a right-click on empty
                            ' panel space shows the same menu as a right-click on a control.
                            .ContextMenuStrip = File_Menu.Ext_ContextMenu
                            '
                            For Each ENT As Control In .Controls
                                With ENT
                                    ' Clearing ContextMenu keeps Mono's own edit menu of a text box
                                    ' from showing in place of this one.
                                    .ContextMenu = Nothing
                                    .ContextMenuStrip = File_Menu.Ext_ContextMenu
                                    ' Only named TextBoxes are wired. Enter, KeyDown and Leave are
                                    ' added only to tab stops, while the mouse and focus handlers
                                    ' go on every named TextBox.
                                    If TypeOf ENT Is TextBox And .Name.Length > 0 Then
                                        If .TabStop Then
                                            AddHandler .Enter, AddressOf ParaMESH_Forms.On_Enter
                                            AddHandler .KeyDown, AddressOf ParaMESH_Forms.On_KeyDown
                                            AddHandler .Leave, AddressOf ParaMESH_Forms.On_Leave
                                        End If
                                        AddHandler .MouseDown, AddressOf ParaMESH_Forms.On_MouseDown
                                        ' MouseEnter is routed to On_GotFocus, and both MouseLeave
                                        ' and LostFocus go to On_LostFocus. Pointer movement over
                                        ' a text box therefore drives the same handlers as
                                        ' keyboard focus does.
                                        AddHandler .MouseEnter, AddressOf ParaMESH_Forms.On_GotFocus
                                        AddHandler .MouseLeave, AddressOf ParaMESH_Forms.On_LostFocus
                                        AddHandler .LostFocus, AddressOf ParaMESH_Forms.On_LostFocus
                                    End If
                                End With
                            Next
                            '
                            With .Controls
                                ' The placeholder label is removed only after View succeeded.
                                If .Contains(File_Label) Then
                                    .Remove(File_Label)
                                End If
                            End With
                        End With
                    Catch ex As Exception
                        ' A failure in View, in the conversion of its result, or in the wiring
                        ' loop lands here. Removing the label is the last step of the Try, so the
                        ' stored panel still shows the message, next to any controls View had
                        ' added before it failed.
                        ParaMESH_Main.CallWarning("00A22", Assem_IO.ManifestModule.Name & ": " & ex.Message)
                    End Try
                End If
            End If
            '
            Panels(File_ID) = File_Panel
        End Sub

    End Class

    ''' <summary>
    ''' Configuration reads and writes the configuration text files (PARAMESH settings, ENVIRONMENT,
    ''' FILE and SESSION) and asks plug-ins for definitions and defaults. The stores fill in a fixed
    ''' order of data. Start defines environments through DEFINE:ENVIRONMENT, LoadEnvironments reads
    ''' each environment file and defines its files, and StartDefinitions builds parameters,
    ''' collections, counters and fields for the files of the selected environment. LoadDefault and
    ''' LoadSession then fill field values. Calling a step before the one that fills its keys finds
    ''' nothing to loop over.
    ''' </summary>
    Public Class Configuration

        ''' <summary>
        ''' This clears environments, messages and settings, then loads message texts through
        ''' ParaMESH.IO.Messages in ParaMESH_IO.dll, and then reads ParaMESH_IO.txt. The settings
        ''' file is read even when the library failed, and a START entry in it reassigns
        ''' Setting.Start after the False set below.
        ''' </summary>
        Public Shared Sub Start()
            Dim Assem_IO As Assembly
            Dim Asmb_IO As Type
            '
            Environment.Clear()
            ' These stores are cleared before anything is loaded, so Start replaces the earlier
            ' configuration instead of merging with it. Calling it a second time drops every
            ' environment and message defined before.
            Message.Clear()
            Setting.Clear()
            '
            Try
                ' A relative path resolves against the current working directory.
                Assem_IO = Assembly.LoadFrom("ParaMESH_IO.dll")
                ' GetType returns Nothing for a missing type, and GetMethod does the same for a
                ' missing method. A library without ParaMESH.IO or without Messages is therefore
                ' passed over silently: no warning, no messages loaded, and Setting.Start
                ' untouched.
                Asmb_IO = Assem_IO.GetType("ParaMESH.IO")
                '
                If Not IsNothing(Asmb_IO) Then
                    Dim Constructor As MethodInfo = Asmb_IO.GetMethod("Messages")
                    '
                    If Not IsNothing(Constructor) Then
                        ' CreateInstance sits outside the inner Try. If the type has no usable
                        ' constructor, the exception goes to the outer catch, which shows the
                        ' "does not exist" message rather than the "corrupt" one.
                        Dim instance As Object = Activator.CreateInstance(Asmb_IO)
                        ' The order must match the parameters of Messages: the message list store
                        ' first, then the message preference store.
                        Dim param As Object() = {Store.Message_List, Store.Message_Preference}
                        '
                        Try
                            Constructor.Invoke(instance, param)
                        Catch ex As Exception
                            ' This catch covers a failure inside Messages. Loading the library or
                            ' finding the type fails in the outer catch instead.
                            Using Warning As New ParaMESH_Warning
                                With Warning
                                    .Box_Message.Text = "The ParaMESH reference library is corrupt.  The application cannot start.  Please re-install ParaMESH or contact your ParaMESH system administrator."
                                    .Box_Details.Text = "ParaMESH_IO.dll: " & ex.Message
                                    .ShowDialog()
                                    Setting.Start = False
                                End With
                            End Using
                        End Try
                    End If
                End If

            Catch ex As Exception
                ' Any failure to load the library or get its type lands here.
                Using Warning As New ParaMESH_Warning
                    With Warning
                        .Box_Message.Text = "The ParaMESH reference library does not exist in the directory.  The application cannot start.  Please re-install ParaMESH or contact your ParaMESH system administrator."
                        .Box_Details.Text = "Path: ParaMESH_IO.dll"
                        .ShowDialog()
                        Setting.Start = False
                    End With
                End Using
            End Try
            '
            Read("PARAMESH", "ParaMESH_IO.txt")
            '
        End Sub

        ''' <summary>
        ''' This iterates the environments that DEFINE:ENVIRONMENT lines added during Start, so
        ''' Start must run first. Otherwise the count is zero and only warning 00A02 is shown.
        ''' </summary>
        Public Shared Sub LoadEnvironments()
            ' With no environments defined there is nothing to read, and the selected environment
            ' is left as it is.
            If Environment.Count = 0 Then
                ParaMESH_Main.CallWarning("00A02", "")
                Exit Sub
            End If
            '
            For Each ID As String In Environment.Keys
                ' Each environment file is read with its own ID. DEFINE:FILE lines in it therefore
                ' key their files under that ID, and ENVIRONMENT: lines land on that environment.
                ' A file that is missing or of the wrong type only warns, and the loop carries on
                ' with the next ID.
                Read("ENVIRONMENT", Environment.Source(ID), ID)
            Next
            ' A selected environment that no longer exists is cleared, so the file loops that
            ' follow match no files.
            If Setting.EnvironmentID.Length > 0 And Not Environment.ContainsKey(Setting.EnvironmentID) Then
                Setting.EnvironmentID = ""
            End If
        End Sub

        ''' <summary>
        ''' The four per-file stores are cleared here, but File's own keys are kept. The loop
        ''' therefore still sees every file that LoadEnvironments defined, and it needs FILE:FORMAT
        ''' lines read already to pick a path.
        ''' </summary>
        Public Shared Sub StartDefinitions()
            Dim Assem_IO As Assembly
            Dim Asmb_IO As Type
            '
            File.Field.Clear()
            File.Counter.Clear()
            File.Collection.Clear()
            File.Parameter.Clear()
            '
            For Each ID As String In File.Keys
                ' Only files of the selected environment are defined. Format is compared in upper
                ' case, and an unknown format is skipped.
                If File.EnvironmentID(ID) = Setting.EnvironmentID Then
                    Select Case File.Format(ID).ToUpper
                        Case "ASCII"
                            ' For an ASCII file, Source is a FILE definition text. Read checks
                            ' that its first line says FILE and then adds the parameter,
                            ' collection, counter and field keys under this file's key.
                            Read("FILE", File.Source(ID), Setting.EnvironmentID, ID)
                        Case "DLL"
                            ' This is reset for every file. A LoadFile failure for this file then
                            ' leaves Nothing, instead of the type found for the previous DLL file,
                            ' and the plug-in call is skipped.
                            Asmb_IO = Nothing
                            Try
                                ' Assembly.LoadFile needs an absolute path, hence the conversion.
                                Assem_IO = Assembly.LoadFile(Path.GetFullPath(File.Source(ID)))
                                ' Definitions come from the type File.Define. LoadDefault and the
                                ' DLL Read and Write use File.IO, and Developer.Load uses
                                ' File.Developer, so one plug-in assembly can serve all of these
                                ' calls through different types.
                                Asmb_IO = Assem_IO.GetType("File.Define")
                            Catch ex As Exception
                                ParaMESH_Main.CallWarning("00A22", File.Source(ID) & ": " & ex.Message)
                            End Try
                            '
                            If Not IsNothing(Asmb_IO) Then
                                Dim Constructor As MethodInfo = Nothing
                                Constructor = Asmb_IO.GetMethod("Parameters")
                                '
                                If Not IsNothing(Constructor) Then
                                    Dim instance As Object = Activator.CreateInstance(Asmb_IO)
                                    ' Parameters receives the file key and then every parameter
                                    ' store, in this exact order. No collection, counter or field
                                    ' store is passed, so a DLL file gets parameters here but none
                                    ' of the slot layout that ASCII definitions add.
                                    Dim param As Object() = {ID, Store.Parameter_Name, Store.Parameter_Description, Store.Parameter_Units, Store.Parameter_MaxLength, Store.Parameter_DefaultValue, Store.Parameter_Type, Store.Parameter_Range, Store.Parameter_RangeSet, Store.Parameter_Bound, Store.Parameter_Field}
                                    '
                                    Try
                                        Dim Returns As List(Of SortedList) = Constructor.Invoke(instance, param)
                                        '
                                        ParaMESH_Main.CallWarnList(Returns)
                                        '
                                    Catch ex As Exception
                                        ' This warning names the type, the method and the module
                                        ' but not the exception text. Load failures at the top of
                                        ' this branch report the exception message instead.
                                        ParaMESH_Main.CallWarning("00A22", "Process: " & Asmb_IO.FullName & ", " & Constructor.Name & " in " & Assem_IO.ManifestModule.Name)
                                    End Try
                                End If
                            End If
                        ' XML definitions are accepted and produce no definitions.
                        Case "XML"

                    End Select
                End If
            Next
        End Sub

        ''' <summary>
        ''' This asks the file's plug-in, through File.IO.Start, to fill the field stores and
        ''' parameter defaults. A missing type or method does nothing. An ASCII file has no plug-in:
        ''' its fields and defaults are read again from its FILE definition.
        ''' </summary>
        Public Shared Sub LoadDefault(ByVal File_ID As String)
            ' The format is compared in upper case, so "ascii" and "Ascii" take this branch. Any
            ' other text, an empty one included, goes to the plug-in path. Reading the FILE
            ' definition again sets every value, flag and parameter default that its lines name
            ' back to the defined text.
            If File.Format(File_ID).ToUpper = "ASCII" Then
                Read("FILE", File.Source(File_ID), File.EnvironmentID(File_ID), File_ID)
                Exit Sub
            End If
            Dim Assem_IO As Assembly = Nothing
            Dim Asmb_IO As Type = Nothing
            Try
                Assem_IO = Assembly.LoadFrom(File.Source(File_ID))
                Asmb_IO = Assem_IO.GetType("File.IO")
            Catch ex As Exception
                ParaMESH_Main.CallWarning("00A22", File.Source(File_ID) & ": " & ex.Message)
            End Try
            '
            If Not IsNothing(Asmb_IO) Then
                Dim Constructor As MethodInfo = Nothing
                Constructor = Asmb_IO.GetMethod("Start")
                '
                If Not IsNothing(Constructor) Then
                    Dim instance As Object = Activator.CreateInstance(Asmb_IO)
                    ' Start receives the file key, then the field stores (parameter ID, value,
                    ' backup value, modified, optimize, verify, show-warn), then the parameter
                    ' default store, in this order.
                    Dim param As Object() = {File_ID, Store.Field_ParameterID, Store.Field_Value, Store.Field_BackupValue, Store.Field_Modified, Store.Field_Optimize, Store.Field_Verify, Store.Field_ShowWarn, Store.Parameter_DefaultValue}
                    '
                    Try
                        Dim Returns As List(Of SortedList) = Constructor.Invoke(instance, param)
                        '
                        ParaMESH_Main.CallWarnList(Returns)
                        '
                    Catch ex As Exception
                        ' As in StartDefinitions, a failure inside Start is reported by type,
                        ' method and module, without the exception message.
                        ParaMESH_Main.CallWarning("00A22", "Process: " & Asmb_IO.FullName & ", " & Constructor.Name & " in " & Assem_IO.ManifestModule.Name)
                    End Try
                End If
            End If
        End Sub

        Public Shared Sub LoadSession()
            ' The session file always lives in the working directory. With an empty directory the
            ' path becomes "\session.txt" at the root of the current drive.
            Read("SESSION", Setting.Directory & "\session.txt")
        End Sub

        ''' <summary>
        ''' The path is built the same way as in LoadSession. Setting.Directory must be unchanged
        ''' between saving and loading for a session to come back.
        ''' </summary>
        Public Shared Sub SaveSession()
            Write("SESSION", Setting.Directory & "\session.txt")
        End Sub

        ''' <summary>
        ''' The settings file is written to a relative path, like the one Start reads, so both
        ''' resolve against whatever the current directory is at that moment.
        ''' </summary>
        Public Shared Sub Close()
            ' Save is forced to True before writing, and a True Save is never written. The next
            ' start therefore reads no SAVE entry.
            Setting.Save = True
            '
            Write("PARAMESH", "ParaMESH_IO.txt")
        End Sub

        ''' <summary>
        ''' This parses a configuration text file of the given type into the shared stores. Each
        ''' line is "SECTION:KEY[...]", and the text before the first ":" picks the section. Lines
        ''' without ":" are skipped.
        ''' </summary>
        Private Shared Sub Read(ByVal Type As String, ByVal Path As String, Optional ByVal Environment_ID As String = Nothing, Optional ByVal File_ID As String = Nothing)
            Dim ID As String
            ' Lines keeps every line up to and including the first END_FILE line. The first entry
            ' carries the type tag that is checked below.
            Dim Lines As New ArrayList
            Dim Check As String
            '
            If Not IO.File.Exists(Path) Then
                ParaMESH_Main.CallWarning("00A06", "File: " & Path)
                Exit Sub
            End If
            '
            Try
                ' Reading stops at the first line containing END_FILE in any case, or at the end
                ' of a file without one. Anything after END_FILE is ignored.
                Using objReader As New StreamReader(Path)
                Do Until objReader.EndOfStream
                    Lines.Add(objReader.ReadLine())
                    If Lines(Lines.Count - 1).ToString.ToUpper.Contains("END_FILE") Then
                        objReader.Close()
                        Exit Do
                    End If
                Loop
                End Using
            Catch ex As Exception
                ' A read error warns but does not return. Any lines read before the error are
                ' still parsed, and if none were read, the type check below reports 00A07.
                ParaMESH_Main.CallWarning("00A18", "Path: " & Path)
            End Try
            '
            If Lines.Count = 0 OrElse ParaMESH_Utilities.ReturnValue(Lines(0).ToString, False) <> Type Then
                ' Write begins every file with a line like "CONFIGURATION_FILE:[SESSION]". The
                ' value in that line must equal the requested type, so reading a session file as
                ' "FILE" gives 00A07 and loads nothing.
                ParaMESH_Main.CallWarning("00A07", "File: " & Path)
                Exit Sub
            End If
            '
            If Type = "SESSION" Then
                ' Session lines carry full field keys such as "ENV1[INPUT;2_1]" rather than names
                ' inside one file, so they need their own parser. No File_ID or Environment_ID is
                ' used here.
                For Each ENT As String In Lines
                    If ENT.Contains(":") Then
                        ' The section is the text before the first ":", in upper case. Only FIELD
                        ' is handled, and lines of any other section are passed over.
                        Select Case ENT.Substring(0, ENT.IndexOf(":")).ToUpper
                            Case "FIELD"
                                If ENT.Contains("[") And ENT.Contains(";") Then
                                    With ENT
                                        ' Session lines look like
                                        ' FIELD:VALUE[ENV1[INPUT;2_1];3.5]. The key runs from the
                                        ' first "[" to the second ";", and the value runs from
                                        ' there to the closing "]". Here that gives ID
                                        ' "ENV1[INPUT;2_1]" and Check "3.5". This only works while
                                        ' a field key holds exactly one ";". The value itself may
                                        ' hold more.
                                        ID = .Substring(.IndexOf("[") + 1, .IndexOf(";", .IndexOf(";") + 1) - .IndexOf("[") - 1)
                                        Check = .Remove(.Length - 1).Substring(.IndexOf(";", .IndexOf(";") + 1) + 1)
                                    End With
                                    With ID
                                        ' The saved environment prefix is swapped for the current
                                        ' one, so "OLD[INPUT;2_1]" loads as "ENV1[INPUT;2_1]".
                                        ' With no current environment the key is kept as written.
                                        If Setting.EnvironmentID.Length > 0 And .Contains("[") Then ID = Setting.EnvironmentID & .Substring(.IndexOf("["))
                                    End With
                                    ' Field keys not yet defined are added, so a session can
                                    ' restore fields that are missing from the current
                                    ' definitions.
                                    If Not File.Field.ContainsKey(ID) Then File.Field.Append(ID)
                                    '
                                    If File.Field.ContainsKey(ID) Then
                                        ' Tags are found with Contains on the whole line, value
                                        ' included. The first branch whose tag appears anywhere in
                                        ' the line wins, so a value holding text like ":VALUE["
                                        ' can send the line to the wrong branch.
                                        If ENT.Contains(":FILEID[") Then
                                            ' The file reference is stored as written, with no
                                            ' environment swap, unlike the parameter reference
                                            ' below.
                                            File.Field.FileID(ID) = Check
                                        ElseIf ENT.Contains(":PARAMETERID[") Then
                                            With Check
                                                ' The parameter reference gets the same prefix swap
                                                ' as the field key, so "OLD[INPUT;3]" becomes
                                                ' "ENV1[INPUT;3]" and matches the current
                                                ' environment's keys in File.Parameter. The
                                                ' DEFAULTVALUE line below then finds that parameter.
                                                If Setting.EnvironmentID.Length > 0 And .Contains("[") Then Check = Setting.EnvironmentID & .Substring(.IndexOf("["))
                                            End With
                                            File.Field.ParameterID(ID) = Check
                                        ElseIf ENT.Contains(":VALUE[") Then
                                            File.Field.Value(ID) = Check
                                        ElseIf ENT.Contains(":BACKUPVALUE[") Then
                                            File.Field.BackupValue(ID) = Check
                                        ElseIf ENT.Contains(":MODIFIED[") Then
                                            Try
                                                ' Write emits booleans as True or False, which
                                                ' Convert.ToBoolean accepts in any case. Other text
                                                ' reports a read error at the zero-based index of
                                                ' the first line with identical text.
                                                File.Field.Modified(ID) = Convert.ToBoolean(Check)
                                            Catch ex As Exception
                                                ParaMESH_Main.CallReadError(Lines.IndexOf(ENT), Path)
                                            End Try
                                        ElseIf ENT.Contains(":OPTIMIZE[") Then
                                            Try
                                                File.Field.Optimize(ID) = Convert.ToBoolean(Check)
                                            Catch ex As Exception
                                                ParaMESH_Main.CallReadError(Lines.IndexOf(ENT), Path)
                                            End Try
                                        ElseIf ENT.Contains(":VERIFY[") Then
                                            Try
                                                File.Field.Verify(ID) = Convert.ToBoolean(Check)
                                            Catch ex As Exception
                                                ParaMESH_Main.CallReadError(Lines.IndexOf(ENT), Path)
                                            End Try
                                        ElseIf ENT.Contains(":SHOWWARN[") Then
                                            Try
                                                File.Field.ShowWarn(ID) = Convert.ToBoolean(Check)
                                            Catch ex As Exception
                                                ParaMESH_Main.CallReadError(Lines.IndexOf(ENT), Path)
                                            End Try
                                        ElseIf ENT.Contains(":DEFAULTVALUE") Then
                                            ' The default value is stored on the field's
                                            ' parameter, so the PARAMETERID line for that field
                                            ' must come first. Write emits it first. When several
                                            ' fields share a parameter, the last line read wins.
                                            File.Parameter.DefaultValue(File.Field.ParameterID(ID)) = Check
                                        End If
                                    End If
                                End If
                        End Select
                    End If
                Next
            Else
                ' Every type other than SESSION gets a first pass over PARAMESH, MESSAGE,
                ' ENVIRONMENT and DEFINE lines. Entries that describe files and file items are
                ' left to later passes, which run once the DEFINE lines have created their keys.
                For Each ENT As String In Lines
                    If ENT.Contains(":") Then
                        Select Case ENT.Substring(0, ENT.IndexOf(":")).ToUpper 'Identify the definition type
                            Case "PARAMESH"
                                If ENT.Contains(":VERSION[") Then
                                    ' Write emits single values as "PARAMESH:VERSION[text]", and
                                    ' the bracket content is taken back with ReturnValue(…,
                                    ' False). Version, Admin, Lock, Order, EnvironmentID,
                                    ' Directory, History and View are stored as text without
                                    ' checks.
                                    Setting.Version = ParaMESH_Utilities.ReturnValue(ENT, False)
                                ElseIf ENT.Contains(":ADMIN[") Then
                                    Setting.Admin = ParaMESH_Utilities.ReturnValue(ENT, False)
                                ElseIf ENT.Contains(":LOCK[") Then
                                    Setting.Lock = ParaMESH_Utilities.ReturnValue(ENT, False)
                                ElseIf ENT.Contains(":ORDER[") Then
                                    Setting.Order = ParaMESH_Utilities.ReturnValue(ENT, False)
                                ElseIf ENT.Contains(":ENVIRONMENT[") Then
                                    ' This selects the environment whose files StartDefinitions,
                                    ' Files.Open and LoadEnvironments' clean-up act on. An ID that
                                    ' no environment defines is cleared later by LoadEnvironments.
                                    Setting.EnvironmentID = ParaMESH_Utilities.ReturnValue(ENT, False)
                                ElseIf ENT.Contains(":DIRECTORY[") Then
                                    Setting.Directory = ParaMESH_Utilities.ReturnValue(ENT, False)
                                ElseIf ENT.Contains(":HISTORY[") Then
                                    Setting.History = ParaMESH_Utilities.ReturnValue(ENT, False)
                                ElseIf ENT.Contains(":LOGSCRIPT[") Then
                                    Try
                                        ' Convert.ToBoolean accepts "True" or "False" in any case.
                                        ' Text such as "yes" throws, and the read error is
                                        ' reported while the setting keeps the value it already
                                        ' had.
                                        Setting.LogScript = Convert.ToBoolean(ParaMESH_Utilities.ReturnValue(ENT, False))
                                    Catch ex As Exception
                                        ParaMESH_Main.CallReadError(Lines.IndexOf(ENT), Path)
                                    End Try
                                ElseIf ENT.Contains(":VERIFY[") Then
                                    Try
                                        Setting.Verify = Convert.ToBoolean(ParaMESH_Utilities.ReturnValue(ENT, False))
                                    Catch ex As Exception
                                        ParaMESH_Main.CallReadError(Lines.IndexOf(ENT), Path)
                                    End Try
                                ElseIf ENT.Contains(":OPTIMIZE[") Then
                                    Try
                                        Setting.Optimize = Convert.ToBoolean(ParaMESH_Utilities.ReturnValue(ENT, False))
                                    Catch ex As Exception
                                        ParaMESH_Main.CallReadError(Lines.IndexOf(ENT), Path)
                                    End Try
                                ElseIf ENT.Contains(":START[") Then
                                    Try
                                        Setting.Start = Convert.ToBoolean(ParaMESH_Utilities.ReturnValue(ENT, False))
                                    Catch ex As Exception
                                        ParaMESH_Main.CallReadError(Lines.IndexOf(ENT), Path)
                                    End Try
                                ElseIf ENT.Contains(":DETAILS[") Then
                                    Try
                                        Setting.Details = Convert.ToBoolean(ParaMESH_Utilities.ReturnValue(ENT, False))
                                    Catch ex As Exception
                                        ParaMESH_Main.CallReadError(Lines.IndexOf(ENT), Path)
                                    End Try
                                ElseIf ENT.Contains(":SAVE[") Then
                                    Try
                                        Setting.Save = Convert.ToBoolean(ParaMESH_Utilities.ReturnValue(ENT, False))
                                    Catch ex As Exception
                                        ParaMESH_Main.CallReadError(Lines.IndexOf(ENT), Path)
                                    End Try
                                ElseIf ENT.Contains(":SHOWHELP[") Then
                                    Try
                                        Setting.ShowHelp = Convert.ToBoolean(ParaMESH_Utilities.ReturnValue(ENT, False))
                                    Catch ex As Exception
                                        ParaMESH_Main.CallReadError(Lines.IndexOf(ENT), Path)
                                    End Try
                                ElseIf ENT.Contains(":VIEW[") Then
                                    Setting.View = ParaMESH_Utilities.ReturnValue(ENT, False)
                                End If
                            Case "MESSAGE"
                                ' Write emits these as MESSAGE:PREFERENCE[ID;text]. ReturnVariable
                                ' gives the ID part and ReturnValue(…, True) gives the text.
                                ' MESSAGE lines with any other tag are ignored.
                                ID = ParaMESH_Utilities.ReturnVariable(ENT)
                                If ENT.Contains(":PREFERENCE[") Then
                                    Message.Preference(ID) = ParaMESH_Utilities.ReturnValue(ENT, True)
                                End If
                            Case "ENVIRONMENT"
                                ' Environment entries are accepted only for an environment already
                                ' defined through DEFINE:ENVIRONMENT. Otherwise the rest of the
                                ' file is abandoned after the warning.
                                If Environment.ContainsKey(Environment_ID) Then
                                    If ENT.Contains(":NAME[") Then
                                        Environment.Name(Environment_ID) = ParaMESH_Utilities.ReturnValue(ENT, False)
                                    ElseIf ENT.Contains(":VERSION[") Then
                                        Environment.Version(Environment_ID) = ParaMESH_Utilities.ReturnValue(ENT, False)
                                    ElseIf ENT.Contains(":EXECUTABLE[") Then
                                        Environment.Executable(Environment_ID) = ParaMESH_Utilities.ReturnValue(ENT, False)
                                    ElseIf ENT.Contains(":SAMPLE[") Then
                                        Environment.Sample(Environment_ID) = ParaMESH_Utilities.ReturnValue(ENT, False)
                                    ElseIf ENT.Contains(":RESTORE[") Then
                                        Environment.Restore(Environment_ID) = ParaMESH_Utilities.ReturnValue(ENT, False)
                                    ElseIf ENT.Contains(":HELP[") Then
                                        Environment.Help(Environment_ID) = ParaMESH_Utilities.ReturnValue(ENT, False)
                                    ElseIf ENT.Contains(":VERIFY[") Then
                                        Environment.Verify(Environment_ID) = ParaMESH_Utilities.ReturnValue(ENT, False)
                                    ElseIf ENT.Contains("OPTIMIZE[") Then
                                        Environment.Optimize(Environment_ID) = ParaMESH_Utilities.ReturnValue(ENT, False)
                                    ElseIf ENT.Contains(":SELECTED[") Then
                                        Try
                                            Environment.Selected(Environment_ID) = Convert.ToBoolean(ParaMESH_Utilities.ReturnValue(ENT, False))
                                        Catch ex As Exception
                                            ParaMESH_Main.CallReadError(Lines.IndexOf(ENT), Path)
                                        End Try
                                    End If
                                Else
                                    ParaMESH_Main.CallWarning("00A05", "File: " & Path)
                                    Exit Sub
                                End If
                            Case "DEFINE"
                                ' Each DEFINE line first adds its key and then stores its value
                                ' under that key, so the value assignment always targets a key the
                                ' line has just created.
                                If ENT.Contains(":MESSAGE[") Then
                                    ID = ParaMESH_Utilities.ReturnVariable(ENT)
                                    Message.Append(ID)
                                    Message.List(ID) = ParaMESH_Utilities.ReturnValue(ENT, True)
                                ElseIf ENT.Contains(":ENVIRONMENT[") Then
                                    ID = ParaMESH_Utilities.ReturnVariable(ENT)
                                    Environment.Append(ID)
                                    ' An environment's Source is the path of its own ENVIRONMENT
                                    ' file. LoadEnvironments later passes it to Read together with
                                    ' this ID.
                                    Environment.Source(ID) = ParaMESH_Utilities.ReturnValue(ENT, True)
                                ElseIf ENT.Contains(":FILE[") Then
                                    ' File keys are the environment ID followed by the file's name
                                    ' in brackets, for example "ENV1[INPUT]". Both file-level
                                    ' passes rely on that shape.
                                    ID = Environment_ID & "[" & ParaMESH_Utilities.ReturnVariable(ENT) & "]"
                                    File.Append(ID)
                                    File.EnvironmentID(ID) = Environment_ID
                                    ' File.Source is the definition path. It is a FILE definition
                                    ' text for ASCII files and a plug-in assembly for DLL files,
                                    ' as StartDefinitions and LoadDefault use it.
                                    File.Source(ID) = ParaMESH_Utilities.ReturnValue(ENT, True)
                                ElseIf ENT.Contains(":PARAMETER[") Then
                                    ' Definitions are keyed under their file by inserting ";name"
                                    ' before the file key's closing bracket. For example,
                                    ' "ENV1[INPUT]" with name "3" becomes "ENV1[INPUT;3]".
                                    ' LoadDefault reads the definition again after READ has cleared
                                    ' only the fields, so what is defined already is kept.
                                    ID = File_ID.Insert(File_ID.Length - 1, ";" & ParaMESH_Utilities.ReturnValue(ENT, False))
                                    If Not File.Parameter.ContainsKey(ID) Then File.Parameter.Append(ID)
                                ElseIf ENT.Contains(":COLLECTION[") Then
                                    ID = File_ID.Insert(File_ID.Length - 1, ";" & ParaMESH_Utilities.ReturnValue(ENT, False))
                                    If Not File.Collection.ContainsKey(ID) Then File.Collection.Append(ID)
                                ElseIf ENT.Contains(":COUNTER[") Then
                                    ID = File_ID.Insert(File_ID.Length - 1, ";" & ParaMESH_Utilities.ReturnValue(ENT, False))
                                    If Not File.Counter.ContainsKey(ID) Then File.Counter.Append(ID)
                                ElseIf ENT.Contains(":FIELD[") Then
                                    ID = File_ID.Insert(File_ID.Length - 1, ";" & ParaMESH_Utilities.ReturnValue(ENT, False))
                                    File.Field.Append(ID)
                                End If
                        End Select
                    End If
                Next
                ' This runs after the whole first pass, so every DEFINE:FILE line has already
                ' added its file, whatever the order of lines in the environment file.
                If Type = "ENVIRONMENT" Then
                    ' Only lines that contain ";" can name a file here. The Select keeps just the
                    ' FILE section, so DEFINE:FILE lines, which also contain ";", are passed over
                    ' in this pass.
                    For Each ENT As String In Lines
                        If ENT.Contains(";") Then
                            Check = ParaMESH_Utilities.ReturnValue(ENT, True)
                            ' For "FILE:NAME[INPUT;input.dat]" read with environment "ENV1", this
                            ' gives ID "ENV1[INPUT]" and Check "input.dat", matching the key built
                            ' by DEFINE:FILE.
                            ID = Environment_ID & "[" & ParaMESH_Utilities.ReturnVariable(ENT) & "]"
                            Select Case ENT.Substring(0, ENT.IndexOf(":")).ToUpper
                                Case "FILE"
                                    If ENT.Contains(":NAME[") Then
                                        ' File.Name is the data file's name within
                                        ' Setting.Directory. Files.Open and the ASCII and DLL
                                        ' readers and writers join the two to build the path they
                                        ' use.
                                        File.Name(ID) = Check
                                    ElseIf ENT.Contains(":HEADER[") Then
                                        File.Header(ID) = Check
                                    ElseIf ENT.Contains(":SUBROUTINE[") Then
                                        File.Subroutine(ID) = Check
                                    ElseIf ENT.Contains(":FORMAT[") Then
                                        ' The format stored here picks the route used later.
                                        ' StartDefinitions accepts ASCII, DLL or XML, and
                                        ' LoadDefault treats ASCII specially. Case does not matter
                                        ' in either.
                                        File.Format(ID) = Check
                                    ElseIf ENT.Contains(":READ[") Then
                                        Try
                                            ' Read, Write and Strict are booleans. A value other
                                            ' than True or False reports a read error and keeps
                                            ' the earlier flag.
                                            File.Read(ID) = Convert.ToBoolean(Check)
                                        Catch ex As Exception
                                            ParaMESH_Main.CallReadError(Lines.IndexOf(ENT), Path)
                                        End Try
                                    ElseIf ENT.Contains(":WRITE[") Then
                                        Try
                                            File.Write(ID) = Convert.ToBoolean(Check)
                                        Catch ex As Exception
                                            ParaMESH_Main.CallReadError(Lines.IndexOf(ENT), Path)
                                        End Try
                                    ElseIf ENT.Contains(":STRICT[") Then
                                        Try
                                            File.Strict(ID) = Convert.ToBoolean(Check)
                                        Catch ex As Exception
                                            ParaMESH_Main.CallReadError(Lines.IndexOf(ENT), Path)
                                        End Try
                                    End If
                            End Select
                        End If
                    Next
                End If

                ' This runs after the first pass has added every parameter, collection, counter
                ' and field key named by DEFINE lines, whatever their position in the file.
                If Type = "FILE" Then
                    ' This pass applies item entries once every key exists. It handles the
                    ' PARAMETER, COLLECTION, COUNTER and FIELD sections, and any other section
                    ' name is ignored.
                    For Each ENT As String In Lines
                        If ENT.Contains(";") Then
                            Check = ParaMESH_Utilities.ReturnValue(ENT, True)
                            ' For "FIELD:VALUE[2_1;3.5]" read for "ENV1[INPUT]", this gives ID
                            ' "ENV1[INPUT;2_1]" and Check "3.5".
                            ID = File_ID.Insert(File_ID.Length - 1, ";" & ParaMESH_Utilities.ReturnVariable(ENT))
                            Select Case ENT.Substring(0, ENT.IndexOf(":")).ToUpper
                                Case "PARAMETER"
                                    If ENT.Contains(":NAME[") Then
                                        File.Parameter.Name(ID) = Check
                                    ElseIf ENT.Contains(":DESCRIPTION[") Then
                                        File.Parameter.Description(ID) = Check
                                    ElseIf ENT.Contains(":UNITS[") Then
                                        File.Parameter.Units(ID) = Check
                                    ElseIf ENT.Contains(":MAXLENGTH[") Then
                                        Try
                                            ' The width must be a 32-bit integer. Text such as
                                            ' "ten" or a number beyond Int32 reports a read error
                                            ' and keeps the earlier value.
                                            File.Parameter.MaxLength(ID) = Convert.ToInt32(Check)
                                        Catch ex As Exception
                                            ParaMESH_Main.CallReadError(Lines.IndexOf(ENT), Path)
                                        End Try
                                    ElseIf ENT.Contains(":DEFAULTVALUE[") Then
                                        File.Parameter.DefaultValue(ID) = Check
                                    ElseIf ENT.Contains(":TYPE[") Then
                                        File.Parameter.Type(ID) = Check
                                    ElseIf ENT.Contains(":RANGE[") Then
                                        File.Parameter.Range(ID) = Check
                                    ElseIf ENT.Contains(":RANGESET[") Then
                                        File.Parameter.RangeSet(ID) = Check
                                    ElseIf ENT.Contains(":BOUND[") Then
                                        File.Parameter.Bound(ID) = Check
                                    ElseIf ENT.Contains(":FIELD[") Then
                                        File.Parameter.Field(ID) = Check
                                    End If
                                Case "COLLECTION"
                                    If ENT.Contains(":SORTED[") Then
                                        Try
                                            File.Collection.Sorted(ID) = Convert.ToBoolean(Check)
                                        Catch ex As Exception
                                            ParaMESH_Main.CallReadError(Lines.IndexOf(ENT), Path)
                                        End Try
                                    ElseIf ENT.Contains(":UPPERBOUND[") Then
                                        Try
                                            ' UpperBound is an integer. Write only emits it when
                                            ' it is above 1, so values of 1 or less come back as
                                            ' the store's starting value.
                                            File.Collection.UpperBound(ID) = Convert.ToInt32(Check)
                                        Catch ex As Exception
                                            ParaMESH_Main.CallReadError(Lines.IndexOf(ENT), Path)
                                        End Try
                                    ElseIf ENT.Contains(":HEADER[") Then
                                        File.Collection.Header(ID) = Check
                                    ElseIf ENT.Contains(":SEEK[") Then
                                        Try
                                            File.Collection.Seek(ID) = Convert.ToBoolean(Check)
                                        Catch ex As Exception
                                            ParaMESH_Main.CallReadError(Lines.IndexOf(ENT), Path)
                                        End Try
                                    End If
                                Case "COUNTER"
                                    If ENT.Contains(":COLLECTION[") Then
                                        File.Counter.Collection(ID) = Check
                                    ElseIf ENT.Contains(":FRONT[") Then
                                        File.Counter.Front(ID) = Check
                                    ElseIf ENT.Contains(":PADLEFT[") Then
                                        Try
                                            File.Counter.PadLeft(ID) = Convert.ToInt32(Check)
                                        Catch ex As Exception
                                            ParaMESH_Main.CallReadError(Lines.IndexOf(ENT), Path)
                                        End Try
                                    ElseIf ENT.Contains(":PADRIGHT[") Then
                                        Try
                                            File.Counter.PadRight(ID) = Convert.ToInt32(Check)
                                        Catch ex As Exception
                                            ParaMESH_Main.CallReadError(Lines.IndexOf(ENT), Path)
                                        End Try
                                    ElseIf ENT.Contains(":LASTCHAR[") Then
                                        Try
                                            ' Convert.ToChar needs exactly one character. An empty
                                            ' value or "ab" throws and reports a read error. Write
                                            ' never emits a space here, so a space delimiter
                                            ' always comes from the store's starting value.
                                            File.Counter.LastChar(ID) = Convert.ToChar(Check)
                                        Catch ex As Exception
                                            ParaMESH_Main.CallReadError(Lines.IndexOf(ENT), Path)
                                        End Try
                                    ElseIf ENT.Contains(":TAIL[") Then
                                        File.Counter.Tail(ID) = Check
                                    ElseIf ENT.Contains(":ENDLINE[") Then
                                        Try
                                            File.Counter.EndLine(ID) = Convert.ToBoolean(Check)
                                        Catch ex As Exception
                                            ParaMESH_Main.CallReadError(Lines.IndexOf(ENT), Path)
                                        End Try
                                    End If
                                Case "FIELD"
                                    If ENT.Contains(":PARAMETERID[") Then
                                        ' The parameter reference is stored in full key form,
                                        ' "ENV1[" & "INPUT;P1" & "]", so it matches the keys in
                                        ' File.Parameter.
                                        File.Field.ParameterID(ID) = Environment_ID & "[" & Check & "]"
                                    ElseIf ENT.Contains(":VALUE[") Then
                                        File.Field.Value(ID) = Check
                                    ElseIf ENT.Contains(":BACKUPVALUE[") Then
                                        File.Field.BackupValue(ID) = Check
                                    ElseIf ENT.Contains(":MODIFIED[") Then
                                        Try
                                            File.Field.Modified(ID) = Convert.ToBoolean(Check)
                                        Catch ex As Exception
                                            ParaMESH_Main.CallReadError(Lines.IndexOf(ENT), Path)
                                        End Try
                                    ElseIf ENT.Contains(":OPTIMIZE[") Then
                                        Try
                                            File.Field.Optimize(ID) = Convert.ToBoolean(Check)
                                        Catch ex As Exception
                                            ParaMESH_Main.CallReadError(Lines.IndexOf(ENT), Path)
                                        End Try
                                    ElseIf ENT.Contains(":VERIFY[") Then
                                        Try
                                            File.Field.Verify(ID) = Convert.ToBoolean(Check)
                                        Catch ex As Exception
                                            ParaMESH_Main.CallReadError(Lines.IndexOf(ENT), Path)
                                        End Try
                                    ElseIf ENT.Contains(":SHOWWARN[") Then
                                        Try
                                            File.Field.ShowWarn(ID) = Convert.ToBoolean(Check)
                                        Catch ex As Exception
                                            ParaMESH_Main.CallReadError(Lines.IndexOf(ENT), Path)
                                        End Try
                                    ElseIf ENT.Contains(":FRONT[") Then
                                        File.Field.Front(ID) = Check
                                    ElseIf ENT.Contains(":PADLEFT[") Then
                                        Try
                                            File.Field.PadLeft(ID) = Convert.ToInt32(Check)
                                        Catch ex As Exception
                                            ParaMESH_Main.CallReadError(Lines.IndexOf(ENT), Path)
                                        End Try
                                    ElseIf ENT.Contains(":PADRIGHT[") Then
                                        Try
                                            File.Field.PadRight(ID) = Convert.ToInt32(Check)
                                        Catch ex As Exception
                                            ParaMESH_Main.CallReadError(Lines.IndexOf(ENT), Path)
                                        End Try
                                    ElseIf ENT.Contains(":LASTCHAR[") Then
                                        Try
                                            ' The same one-character rule holds for a field
                                            ' delimiter. In the ASCII files it ends a delimited
                                            ' value on read and is appended after the value on
                                            ' write.
                                            File.Field.LastChar(ID) = Convert.ToChar(Check)
                                        Catch ex As Exception
                                            ParaMESH_Main.CallReadError(Lines.IndexOf(ENT), Path)
                                        End Try
                                    ElseIf ENT.Contains(":TAIL[") Then
                                        File.Field.Tail(ID) = Check
                                    ElseIf ENT.Contains(":ENDLINE[") Then
                                        Try
                                            File.Field.EndLine(ID) = Convert.ToBoolean(Check)
                                        Catch ex As Exception
                                            ParaMESH_Main.CallReadError(Lines.IndexOf(ENT), Path)
                                        End Try
                                    End If
                            End Select
                        End If
                    Next
                End If

            End If
        End Sub

        ''' <summary>
        ''' This writes one configuration file of the given type. An entry whose value equals the
        ''' one skipped by its condition is not written, so on reading it keeps whatever the store
        ''' starts with. Changing a skip condition changes what a missing entry means.
        ''' </summary>
        Private Shared Sub Write(ByVal Type As String, ByVal Path As String, Optional ByVal Environment_ID As String = Nothing, Optional ByVal File_ID As String = Nothing)
            ' Title is "PARAMESH" for settings lines and, in the file sections, the item's name
            ' inside its key. It is set before each group of lines.
            Dim Title As String
            Dim Values As New ArrayList
            '
            Values.Add("CONFIGURATION_FILE:[" & Type & "]")
            '
            Dim SubType As String = Type
            '
            If SubType = "PARAMESH" Then
                Title = "PARAMESH"
                If Setting.Version <> "" Then
                    Values.Add(Title & ":VERSION[" & Setting.Version & "]")
                End If
                ' Admin is compared in upper case against the built-in default address. Any value
                ' equal to it, whatever its case, is left out, and on reading it keeps the store's
                ' starting value.
                If Setting.Admin.ToUpper <> "ADMIN@SITE.EXAMPLE" Then    'default
                    Values.Add(Title & ":ADMIN[" & Setting.Admin & "]")
                End If
                If Setting.Lock <> "" Then
                    Values.Add(Title & ":LOCK[" & Setting.Lock & "]")
                End If
                If Setting.Order <> "" Then
                    Values.Add(Title & ":ORDER[" & Setting.Order & "]")
                End If
                If Setting.EnvironmentID <> "" Then
                    Values.Add(Title & ":ENVIRONMENT[" & Setting.EnvironmentID & "]")
                End If
                If Setting.Directory <> "" Then
                    Values.Add(Title & ":DIRECTORY[" & Setting.Directory & "]")
                End If
                If Setting.History <> "" Then
                    Values.Add(Title & ":HISTORY[" & Setting.History & "]")
                End If
                ' Boolean settings are written only when False. Selected, Read, Write, Strict,
                ' Sorted, Seek and EndLine are written only when True.
                If Not Setting.LogScript Then
                    ' Joining a Boolean to a string gives "True" or "False", the text
                    ' Convert.ToBoolean reads back.
                    Values.Add(Title & ":LOGSCRIPT[" & Setting.LogScript & "]")
                End If
                If Not Setting.Verify Then
                    Values.Add(Title & ":VERIFY[" & Setting.Verify & "]")
                End If
                If Not Setting.Optimize Then
                    Values.Add(Title & ":OPTIMIZE[" & Setting.Optimize & "]")
                End If
                If Not Setting.Start Then
                    Values.Add(Title & ":START[" & Setting.Start & "]")
                End If
                If Not Setting.Details Then
                    Values.Add(Title & ":DETAILS[" & Setting.Details & "]")
                End If
                If Not Setting.Save Then
                    Values.Add(Title & ":SAVE[" & Setting.Save & "]")
                End If
                If Not Setting.ShowHelp Then
                    Values.Add(Title & ":SHOWHELP[" & Setting.ShowHelp & "]")
                End If
                If Setting.View <> "" Then
                    Values.Add(Title & ":VIEW[" & Setting.View & "]")
                End If
                ' Only each environment's DEFINE line with its source path goes into the settings
                ' file. The environment's own name, version and flags are written in the
                ' ENVIRONMENT branch, into that environment's own file.
                For Each ENT As String In Environment.Keys
                    If Not IsNothing(ENT) Then
                        ' From here Type is reused as the prefix for each line. The branch tests
                        ' SubType, which still holds the requested type.
                        Type = "ENVIRONMENT"
                        If Environment.Source(ENT) <> "" Then
                            Values.Add("DEFINE:" & Type & "[" & ENT & ";" & Environment.Source(ENT) & "]")
                        End If
                    End If
                Next
                For Each ENT As String In Message.Keys
                    If Not IsNothing(ENT) Then
                        Type = "MESSAGE"
                        ' Only non-empty preferences are written. Message texts themselves get no
                        ' DEFINE:MESSAGE line here.
                        If Message.Preference(ENT) <> "" Then
                            Values.Add(Type & ":PREFERENCE[" & ENT & ";" & Message.Preference(ENT) & "]")
                        End If
                    End If
                Next
            ElseIf SubType = "ENVIRONMENT" Then
                ' Type still holds "ENVIRONMENT" at this point, because only the PARAMESH branch
                ' reassigns it before this, so these lines read back through the ENVIRONMENT
                ' section.
                If Environment.Name(Environment_ID) <> "" Then
                    Values.Add(Type & ":NAME[" & Environment.Name(Environment_ID) & "]")
                End If
                If Environment.Version(Environment_ID) <> "" Then
                    Values.Add(Type & ":VERSION[" & Environment.Version(Environment_ID) & "]")
                End If
                If Environment.Executable(Environment_ID) <> "" Then
                    Values.Add(Type & ":EXECUTABLE[" & Environment.Executable(Environment_ID) & "]")
                End If
                If Environment.Sample(Environment_ID) <> "" Then
                    Values.Add(Type & ":SAMPLE[" & Environment.Sample(Environment_ID) & "]")
                End If
                If Environment.Restore(Environment_ID) <> "" Then
                    Values.Add(Type & ":RESTORE[" & Environment.Restore(Environment_ID) & "]")
                End If
                If Environment.Help(Environment_ID) <> "" Then
                    Values.Add(Type & ":HELP[" & Environment.Help(Environment_ID) & "]")
                End If
                If Environment.Verify(Environment_ID) <> "" Then
                    Values.Add(Type & ":VERIFY[" & Environment.Verify(Environment_ID) & "]")
                End If
                If Environment.Optimize(Environment_ID) <> "" Then
                    Values.Add(Type & ":OPTIMIZE[" & Environment.Optimize(Environment_ID) & "]")
                End If
                If Environment.Selected(Environment_ID) Then
                    Values.Add(Type & ":SELECTED[" & Environment.Selected(Environment_ID) & "]")
                End If
                For Each ENT As String In File.Keys
                    If Not IsNothing(ENT) And File.EnvironmentID(ENT) = Environment_ID Then
                        Type = "FILE"
                        ' For key "ENV1[INPUT]" this gives "INPUT", the name that DEFINE:FILE
                        ' reads and wraps again in the environment ID.
                        Title = ParaMESH_Utilities.ReturnValue(ENT, False)
                        ' A file without a source is left out completely, attributes included.
                        ' DEFINE:FILE is written before its attributes, though Read's second pass
                        ' would accept them in any order.
                        If File.Source(ENT) <> "" Then
                            Values.Add("DEFINE:" & Type & "[" & Title & ";" & File.Source(ENT) & "]")
                            If File.Name(ENT) <> "" Then
                                Values.Add(Type & ":NAME[" & Title & ";" & File.Name(ENT) & "]")
                            End If
                            If File.Header(ENT) <> "" Then
                                Values.Add(Type & ":HEADER[" & Title & ";" & File.Header(ENT) & "]")
                            End If
                            ' The default subroutine and the ASCII format are compared in upper
                            ' case and left out, so "ascii" writes no FORMAT line either.
                            If File.Subroutine(ENT).ToUpper <> "PARAMESH_READ" Then
                                Values.Add(Type & ":SUBROUTINE[" & Title & ";" & File.Subroutine(ENT) & "]")
                            End If
                            If File.Format(ENT).ToUpper <> "ASCII" Then
                                Values.Add(Type & ":FORMAT[" & Title & ";" & File.Format(ENT) & "]")
                            End If
                            If File.Read(ENT) Then
                                Values.Add(Type & ":READ[" & Title & ";" & File.Read(ENT) & "]")
                            End If
                            If File.Write(ENT) Then
                                Values.Add(Type & ":WRITE[" & Title & ";" & File.Write(ENT) & "]")
                            End If
                            If File.Strict(ENT) Then
                                Values.Add(Type & ":STRICT[" & Title & ";" & File.Strict(ENT) & "]")
                            End If
                        End If
                    End If
                Next
            ElseIf SubType = "FILE" Then
                For Each ENT As String In File.Parameter.Keys
                    ' The prefix is the file key without its closing bracket, so "ENV1[INPUT"
                    ' matches "ENV1[INPUT;3]".
                    If Not IsNothing(ENT) And ENT.Contains(File_ID.Substring(0, File_ID.Length - 1)) Then
                        Type = "PARAMETER"
                        ' For key "ENV1[INPUT;3]" this gives "3", which DEFINE:PARAMETER inserts
                        ' back before the file key's bracket on reading.
                        Title = ParaMESH_Utilities.ReturnValue(ENT, True)
                        Values.Add("DEFINE:" & Type & "[" & Title & "]")
                        If File.Parameter.Name(ENT) <> "" Then
                            Values.Add(Type & ":NAME[" & Title & ";" & File.Parameter.Name(ENT) & "]")
                        End If
                        If File.Parameter.Description(ENT) <> "" Then
                            Values.Add(Type & ":DESCRIPTION[" & Title & ";" & File.Parameter.Description(ENT) & "]")
                        End If
                        If File.Parameter.Units(ENT) <> "" Then
                            Values.Add(Type & ":UNITS[" & Title & ";" & File.Parameter.Units(ENT) & "]")
                        End If
                        ' Only a MaxLength above 1 is written. A value of 0 or 1 comes back as the
                        ' store's starting value.
                        If File.Parameter.MaxLength(ENT) > 1 Then
                            Values.Add(Type & ":MAXLENGTH[" & Title & ";" & File.Parameter.MaxLength(ENT) & "]")
                        End If
                        If File.Parameter.DefaultValue(ENT) <> "" Then
                            Values.Add(Type & ":DEFAULTVALUE[" & Title & ";" & File.Parameter.DefaultValue(ENT) & "]")
                        End If
                        ' Type, RangeSet, Bound and Field are compared in upper case against their
                        ' default texts and left out when equal.
                        If File.Parameter.Type(ENT).ToUpper <> "STRING" Then
                            Values.Add(Type & ":TYPE[" & Title & ";" & File.Parameter.Type(ENT) & "]")
                        End If
                        If File.Parameter.Range(ENT) <> "" Then
                            Values.Add(Type & ":RANGE[" & Title & ";" & File.Parameter.Range(ENT) & "]")
                        End If
                        If File.Parameter.RangeSet(ENT).ToUpper <> "NO RANGE SET" Then
                            Values.Add(Type & ":RANGESET[" & Title & ";" & File.Parameter.RangeSet(ENT) & "]")
                        End If
                        If File.Parameter.Bound(ENT).ToUpper <> "BOUND" Then
                            Values.Add(Type & ":BOUND[" & Title & ";" & File.Parameter.Bound(ENT) & "]")
                        End If
                        If File.Parameter.Field(ENT).ToUpper <> "FIELD" Then
                            Values.Add(Type & ":FIELD[" & Title & ";" & File.Parameter.Field(ENT) & "]")
                        End If
                    End If
                Next
                For Each ENT As String In File.Collection.Keys
                    If Not IsNothing(ENT) And ENT.Contains(File_ID.Substring(0, File_ID.Length - 1)) Then
                        Type = "COLLECTION"
                        Title = ParaMESH_Utilities.ReturnValue(ENT, True)
                        Values.Add("DEFINE:" & Type & "[" & Title & "]")
                        If File.Collection.Sorted(ENT) Then
                            Values.Add(Type & ":SORTED[" & Title & ";" & File.Collection.Sorted(ENT) & "]")
                        End If
                        If File.Collection.UpperBound(ENT) > 1 Then
                            Values.Add(Type & ":UPPERBOUND[" & Title & ";" & File.Collection.UpperBound(ENT) & "]")
                        End If
                        If File.Collection.Header(ENT) <> "" Then
                            Values.Add(Type & ":HEADER[" & Title & ";" & File.Collection.Header(ENT) & "]")
                        End If
                        If File.Collection.Seek(ENT) Then
                            Values.Add(Type & ":SEEK[" & Title & ";" & File.Collection.Seek(ENT) & "]")
                        End If
                    End If
                Next
                For Each ENT As String In File.Counter.Keys
                    If Not IsNothing(ENT) And ENT.Contains(File_ID.Substring(0, File_ID.Length - 1)) Then
                        Type = "COUNTER"
                        Title = ParaMESH_Utilities.ReturnValue(ENT, True)
                        Values.Add("DEFINE:" & Type & "[" & Title & "]")
                        If File.Counter.Collection(ENT) <> "" Then
                            Values.Add(Type & ":COLLECTION[" & Title & ";" & File.Counter.Collection(ENT) & "]")
                        End If
                        If File.Counter.Front(ENT) <> "" Then
                            Values.Add(Type & ":FRONT[" & Title & ";" & File.Counter.Front(ENT) & "]")
                        End If
                        ' Widths above 0 are written, but the ASCII reader and writer treat only
                        ' widths above 1 as fixed. A width of 1 therefore survives a round trip
                        ' and still behaves like 0, as a delimited value.
                        If File.Counter.PadLeft(ENT) > 0 Then
                            Values.Add(Type & ":PADLEFT[" & Title & ";" & File.Counter.PadLeft(ENT) & "]")
                        End If
                        If File.Counter.PadRight(ENT) > 0 Then
                            Values.Add(Type & ":PADRIGHT[" & Title & ";" & File.Counter.PadRight(ENT) & "]")
                        End If
                        ' A space delimiter is not written. Reading then leaves LastChar at
                        ' whatever the store starts with.
                        If File.Counter.LastChar(ENT).ToString <> " " Then
                            Values.Add(Type & ":LASTCHAR[" & Title & ";" & File.Counter.LastChar(ENT).ToString & "]")
                        End If
                        If File.Counter.Tail(ENT) <> "" Then
                            Values.Add(Type & ":TAIL[" & Title & ";" & File.Counter.Tail(ENT) & "]")
                        End If
                        If File.Counter.EndLine(ENT) Then
                            Values.Add(Type & ":ENDLINE[" & Title & ";" & File.Counter.EndLine(ENT) & "]")
                        End If
                    End If
                Next
                For Each ENT As String In File.Field.Keys
                    If Not IsNothing(ENT) And ENT.Contains(File_ID.Substring(0, File_ID.Length - 1)) Then
                        Type = "FIELD"
                        Title = ParaMESH_Utilities.ReturnValue(ENT, True)
                        Values.Add("DEFINE:" & Type & "[" & Title & "]")
                        If File.Field.ParameterID(ENT) <> "" Then
                            ' The stored reference is written back in its bracket-free form, which
                            ' the read above wraps in the environment prefix again.
                            Values.Add(Type & ":PARAMETERID[" & Title & ";" & ParaMESH_Utilities.ReturnValue(File.Field.ParameterID(ENT), False) & "]")
                        End If
                        If File.Field.Value(ENT) <> "" Then
                            Values.Add(Type & ":VALUE[" & Title & ";" & File.Field.Value(ENT) & "]")
                        End If
                        If File.Field.BackupValue(ENT) <> "" Then
                            Values.Add(Type & ":BACKUPVALUE[" & Title & ";" & File.Field.BackupValue(ENT) & "]")
                        End If
                        If Not File.Field.Modified(ENT) Then
                            Values.Add(Type & ":MODIFIED[" & Title & ";" & File.Field.Modified(ENT) & "]")
                        End If
                        If Not File.Field.Optimize(ENT) Then
                            Values.Add(Type & ":OPTIMIZE[" & Title & ";" & File.Field.Optimize(ENT) & "]")
                        End If
                        If Not File.Field.Verify(ENT) Then
                            Values.Add(Type & ":VERIFY[" & Title & ";" & File.Field.Verify(ENT) & "]")
                        End If
                        If Not File.Field.ShowWarn(ENT) Then
                            Values.Add(Type & ":SHOWWARN[" & Title & ";" & File.Field.ShowWarn(ENT) & "]")
                        End If
                        If File.Field.Front(ENT) <> "" Then
                            Values.Add(Type & ":FRONT[" & Title & ";" & File.Field.Front(ENT) & "]")
                        End If
                        If File.Field.PadLeft(ENT) > 0 Then
                            Values.Add(Type & ":PADLEFT[" & Title & ";" & File.Field.PadLeft(ENT) & "]")
                        End If
                        If File.Field.PadRight(ENT) > 0 Then
                            Values.Add(Type & ":PADRIGHT[" & Title & ";" & File.Field.PadRight(ENT) & "]")
                        End If
                        If File.Field.LastChar(ENT).ToString <> " " Then
                            Values.Add(Type & ":LASTCHAR[" & Title & ";" & File.Field.LastChar(ENT).ToString & "]")
                        End If
                        If File.Field.Tail(ENT) <> "" Then
                            Values.Add(Type & ":TAIL[" & Title & ";" & File.Field.Tail(ENT) & "]")
                        End If
                        If File.Field.EndLine(ENT) Then
                            Values.Add(Type & ":ENDLINE[" & Title & ";" & File.Field.EndLine(ENT) & "]")
                        End If
                    End If
                Next
            ElseIf SubType = "SESSION" Then
                ' Only fields whose parameter is currently defined are saved. Keys are written in
                ' full with the environment prefix, which the session reader replaces.
                For Each ENT As String In File.Field.Keys
                    If Not IsNothing(ENT) And File.Parameter.ContainsKey(File.Field.ParameterID(ENT)) Then
                        Type = "FIELD"
                        ' Session keys are written in full, for example
                        ' "FIELD:VALUE[ENV1[INPUT;2_1];3.5]". Read parses them by the first "["
                        ' and the second ";".
                        If File.Field.FileID(ENT) <> "" Then
                            Values.Add(Type & ":FILEID[" & ENT & ";" & File.Field.FileID(ENT) & "]")
                        End If
                        If File.Field.ParameterID(ENT) <> "" Then
                            ' The parameter reference keeps its full key form here, prefix
                            ' included, unlike the FILE branch, which strips the prefix. The
                            ' session reader swaps that prefix for the current environment.
                            Values.Add(Type & ":PARAMETERID[" & ENT & ";" & File.Field.ParameterID(ENT) & "]")
                        End If
                        If File.Field.Value(ENT) <> "" Then
                            Values.Add(Type & ":VALUE[" & ENT & ";" & File.Field.Value(ENT) & "]")
                        End If
                        If File.Field.BackupValue(ENT) <> "" Then
                            Values.Add(Type & ":BACKUPVALUE[" & ENT & ";" & File.Field.BackupValue(ENT) & "]")
                        End If
                        If Not File.Field.Modified(ENT) Then
                            Values.Add(Type & ":MODIFIED[" & ENT & ";" & File.Field.Modified(ENT) & "]")
                        End If
                        If Not File.Field.Optimize(ENT) Then
                            Values.Add(Type & ":OPTIMIZE[" & ENT & ";" & File.Field.Optimize(ENT) & "]")
                        End If
                        If Not File.Field.Verify(ENT) Then
                            Values.Add(Type & ":VERIFY[" & ENT & ";" & File.Field.Verify(ENT) & "]")
                        End If
                        If Not File.Field.ShowWarn(ENT) Then
                            Values.Add(Type & ":SHOWWARN[" & ENT & ";" & File.Field.ShowWarn(ENT) & "]")
                        End If
                        ' The default value belongs to the parameter, but it is saved once per
                        ' field that refers to it.
                        If File.Parameter.DefaultValue(File.Field.ParameterID(ENT)) <> "" Then
                            Values.Add(Type & ":DEFAULTVALUE[" & ENT & ";" & File.Parameter.DefaultValue(File.Field.ParameterID(ENT)) & "]")
                        End If
                    End If
                Next
            End If
            '
            Values.Add("END_FILE")
            '
            If Not IsNothing(Values) Then
                Try
                    ' Opening a StreamWriter on the path replaces any existing contents.
                    Using objWriter As New StreamWriter(Path)
                    With objWriter
                        For Each ENT As String In Values
                            .WriteLine(ENT)
                        Next
                        .Close()
                    End With
                    End Using
                Catch ex As Exception
                    ' A write error gives 00A18, the same code as a read error, with the path as
                    ' details.
                    ParaMESH_Main.CallWarning("00A18", "Path: " & Path)
                End Try
            End If
            '
        End Sub

    End Class

    ''' <summary>
    ''' Files handles the data files themselves, found at Setting.Directory joined with File.Name.
    ''' Open shows them, ASCII reads and writes them through the slot layout of the definitions, and
    ''' DLL hands them to a plug-in.
    ''' </summary>
    Public Class Files

        ''' <summary>
        ''' This opens each file of the selected environment that exists in the working directory
        ''' with its default program. Missing files are skipped without a warning.
        ''' </summary>
        Public Shared Sub Open()
            Dim Path As String
            '
            For Each ENT As String In File.Keys
                If File.EnvironmentID(ENT) = Setting.EnvironmentID Then
                    ' The path is the directory, a backslash and the file name. An empty directory
                    ' gives "\input.dat" at the root of the current drive.
                    Path = Setting.Directory & "\" & File.Name(ENT)
                    If IO.File.Exists(Path) Then ParaMESH_Main.CallOpen(Path)
                End If
            Next
            '
        End Sub

        Public Class ASCII

            ''' <summary>
            ''' This reads a text input file into field values following the slot layout defined for
            ''' File_ID. It needs a working directory and an existing file.
            ''' </summary>
            Public Shared Sub Read(ByVal Environment_ID As String, ByVal File_ID As String)
                Dim Reader As New ArrayList
                Dim ID As String
                '
                If Setting.Directory = "" Then
                    ParaMESH_Main.CallWarning("00A11", "Directory: " & Setting.Directory)
                    Exit Sub
                End If
                Dim Path As String = Setting.Directory & "\" & File.Name(File_ID)
                Dim Header As String = File.Header(File_ID)
                ' Row_Head is the current line index and Col_Body the character position in it.
                ' Col_Head is the slot number, Row_Body is which repeat of a collection is being
                ' read, Col_Index is the repeat count from the last counter, and Field_Index is
                ' the field within a collection.
                Dim Row_Head As Integer, Row_Body As Integer, Col_Head As Integer
                Dim Col_Body As Integer, Col_Index As Integer, Field_Index As Integer
                '
                If Not IO.File.Exists(Path) Then
                    ParaMESH_Main.CallWarning("00A09", "File: " & Path)
                    Exit Sub
                End If
                'Check if header exists in first line
                Try
                    ' Lines are read until Peek reports the end of the file. A file with no lines
                    ' still adds one entry.
                    Using objReader As New StreamReader(Path)
                    Do
                        Reader.Add(objReader.ReadLine)
                        If objReader.Peek() = -1 Then
                            objReader.Close()
                            Exit Do
                        End If
                    Loop
                    End Using
                Catch ex As Exception
                    ParaMESH_Main.CallWarning("00A18", "Path: " & Path)
                    Exit Sub
                End Try
                '
                If Header <> "" Then
                    If Not Reader(0).ToString.ToUpper.Contains(Header.ToUpper) Then
                        ' If the first line lacks the header (case ignored), the user is asked
                        ' whether to continue. Answering no leaves every field untouched.
                        If Not ParaMESH_Main.CallYesNo("00B01", False, "") Then Exit Sub
                    End If
                End If
                '
                Col_Body = 0
                ' A header line found above is not data, as Write puts it on a line of its own.
                Row_Head = If(Header <> "" AndAlso Reader(0).ToString.ToUpper.Contains(Header.ToUpper), 1, 0)
                ' Slots and their fields are numbered from 1, matching the numbers that ASCII
                ' Write counts from.
                Col_Head = 1
                Row_Body = 1
                Col_Index = 1
                '
                Do
                    ' The layout is a chain of numbered slots, "ENV1[INPUT;1]", "ENV1[INPUT;2]"
                    ' and so on. Each slot is a collection or a counter. Reading stops at the
                    ' first number that is neither.
                    ID = File_ID.Insert(File_ID.Length - 1, ";" & Col_Head)
                    If File.Collection.ContainsKey(ID) Then
                        Field_Index = 1
                        Do
                            ' The fields of a collection are numbered from 1, as in
                            ' "ENV1[INPUT;2_1]" and "ENV1[INPUT;2_2]". The first missing number
                            ' ends the collection.
                            ID = File_ID.Insert(File_ID.Length - 1, ";" & Col_Head & "_" & Field_Index)
                            If File.Field.ContainsKey(ID) Then
                                If Row_Body > 1 Then '2+ entries at this location
                                    ' On a second repeat ":" is added before the new value, so "a"
                                    ' becomes "a:b", and a third repeat gives "a:b:c".
                                    File.Field.Value(ID) &= ":"
                                Else
                                    ' On the first pass of a collection the old value is dropped,
                                    ' so a field ends up holding only what this file supplies.
                                    File.Field.Value(ID) = Nothing
                                End If
                                '
                                If File.Field.Front(ID) <> "" Then
                                    ' Front and Tail are skipped by length only. Their text is not
                                    ' compared with the file.
                                    Col_Body += File.Field.Front(ID).Length
                                End If
                                ' A width above 1 means fixed width. When both widths are set,
                                ' PadLeft wins. A width of 0 or 1 falls through to reading up to
                                ' the LastChar delimiter. Write uses the same thresholds.
                                If File.Field.PadLeft(ID) > 1 Then
                                    ' For a fixed-width field, line "  12.5abc" with PadLeft 6
                                    ' read from column 0 gives "12.5", and Col_Body moves to 6.
                                    File.Field.Value(ID) &= ParaMESH_Utilities.FormatValue(Reader(Row_Head).ToString.Substring(Col_Body, File.Field.PadLeft(ID)).Trim, ID)
                                    Col_Body += File.Field.PadLeft(ID)
                                ElseIf File.Field.PadRight(ID) > 1 Then
                                    File.Field.Value(ID) &= ParaMESH_Utilities.FormatValue(Reader(Row_Head).ToString.Substring(Col_Body, File.Field.PadRight(ID)).Trim, ID)
                                    Col_Body += File.Field.PadRight(ID)
                                Else
                                    ' A delimited value runs from Col_Body to the next LastChar.
                                    ' For the line "1.5,2.5," with "," read from column 0, IndexOf
                                    ' gives 3, the value is "1.5" and Col_Body moves to 4. A
                                    ' delimiter right at Col_Body gives an empty value.
                                    File.Field.Value(ID) &= ParaMESH_Utilities.FormatValue(Reader(Row_Head).ToString.Substring(Col_Body, Reader(Row_Head).ToString.IndexOf(File.Field.LastChar(ID), Col_Body) - Col_Body).Trim, ID)
                                    Col_Body = Reader(Row_Head).ToString.IndexOf(File.Field.LastChar(ID), Col_Body) + File.Field.LastChar(ID).ToString.Length
                                End If
                                If File.Field.Tail(ID) <> "" Then
                                    Col_Body += File.Field.Tail(ID).Length
                                End If
                                '
                                File.Field.BackupValue(ID) = File.Field.Value(ID)
                                ' The backup copy above keeps the value as read. An EndLine entry
                                ' then moves reading to column 0 of the next line.
                                If File.Field.EndLine(ID) Then
                                    Row_Head += 1
                                    Col_Body = 0
                                End If
                                ' Running out of lines ends the read. Fields in later slots keep
                                ' whatever values they held before.
                                If Row_Head > Reader.Count - 1 Then Exit Sub
                            Else
                                Exit Do
                            End If
                            Field_Index += 1
                        Loop
                        ' Col_Index holds the count read by the last counter. A collection slot is
                        ' read that many times, joining repeats as "a:b:c", before moving on.
                        ' Col_Index then returns to 1, so a collection with no counter before it
                        ' is read once, as is one after a count of 0.
                        If Row_Body >= Col_Index Then
                            Col_Index = 1
                            Row_Body = 1
                            Col_Head += 1
                        Else
                            ' Row_Body counts the passes over the slot. With a count of 3 the slot
                            ' is read on passes 1, 2 and 3, and only then moves on.
                            Row_Body += 1
                        End If
                    ElseIf File.Counter.ContainsKey(ID) Then
                        If File.Counter.Front(ID) <> "" Then
                            Col_Body += File.Counter.Front(ID).Length
                        End If
                        If File.Counter.PadLeft(ID) > 1 Then
                            ' The number read here is how many times the next collection slot
                            ' repeats. It is the inverse of the count that Write produces.
                            Col_Index = Convert.ToInt32(Reader(Row_Head).ToString.Substring(Col_Body, File.Counter.PadLeft(ID)).Trim)
                            Col_Body += File.Counter.PadLeft(ID)
                        ElseIf File.Counter.PadRight(ID) > 1 Then
                            Col_Index = Convert.ToInt32(Reader(Row_Head).ToString.Substring(Col_Body, File.Counter.PadRight(ID)).Trim)
                            Col_Body += File.Counter.PadRight(ID)
                        Else
                            ' Unlike a field, a counter's delimiter is searched from Col_Body + 1.
                            ' For " 3;" read from column 0 with ";", IndexOf gives 2, the count is
                            ' "3" after trimming, and Col_Body moves to 3.
                            Col_Index = Convert.ToInt32(Reader(Row_Head).ToString.Substring(Col_Body, Reader(Row_Head).ToString.IndexOf(File.Counter.LastChar(ID), Col_Body + 1) - Col_Body).Trim)
                            Col_Body = Reader(Row_Head).ToString.IndexOf(File.Counter.LastChar(ID), Col_Body + 1) + File.Counter.LastChar(ID).ToString.Length
                        End If
                        If File.Counter.Tail(ID) <> "" Then
                            Col_Body += File.Counter.Tail(ID).Length
                        End If
                        If File.Counter.EndLine(ID) Then
                            Row_Head += 1
                            Col_Body = 0
                        End If
                        If Row_Head > Reader.Count - 1 Then Exit Sub
                        ' A counter slot is read once and the next slot follows at once. The count
                        ' it read applies to the next collection slot.
                        Col_Head += 1
                    Else
                        ' The first slot number with neither a collection nor a counter ends the
                        ' read. Fields of later slots keep their values.
                        Exit Do
                    End If
                Loop
            End Sub

            ''' <summary>
            ''' This writes field values back in the layout that Read parses, replacing the file.
            ''' </summary>
            Public Shared Sub Write(ByVal Environment_ID As String, ByVal File_ID As String)
                ' Row is the slot number and Column the repeat being written. Length counts fields
                ' within a collection, and Line is reused first as a field key and then as the
                ' counter's field key.
                Dim Column As Integer, Row As Integer, Length As Integer
                Dim FieldID As String
                Dim Line As String
                Dim Values As ArrayList
                '
                If Setting.Directory = "" Then
                    ParaMESH_Main.CallWarning("00A12", "Directory: " & Setting.Directory)
                    Exit Sub
                End If
                Dim Path As String = Setting.Directory & "\" & File.Name(File_ID)
                ' Output builds the current text line across fields and counters. It is added to
                ' Values only at an EndLine.
                Dim Output As String = ""
                ' This starts as one element, so a collection with no fields sees an upper bound
                ' of 0 and still advances to the next slot.
                Dim Split_Dim As String() = New String(0) {}
                '
                Values = New ArrayList
                With Values
                    ' The header goes first, because Read checks for it in the first line.
                    If File.Header(File_ID) <> "" Then
                        .Add(File.Header(File_ID))
                    End If
                    Row = 1
                    Column = 1
                    Do
                        ' Row is the slot number and Column is which repeat of the current
                        ' collection is being written. The ":"-joined values are written one entry
                        ' per pass.
                        FieldID = File_ID.Insert(File_ID.Length - 1, ";" & Row)
                        If File.Collection.ContainsKey(FieldID) Then
                            Length = 1
                            Do
                                ' Field keys follow the same numbering that Read uses, for example
                                ' "ENV1[INPUT;2_1]" for the first field of slot 2.
                                Line = File_ID.Insert(File_ID.Length - 1, ";" & Row & "_" & Length)
                                If File.Field.ContainsKey(Line) Then
                                    If File.Field.Front(Line) <> "" Then
                                        Output &= File.Field.Front(Line)
                                    End If
                                    ' Repeats are stored as one ":"-separated string. A value
                                    ' containing ":" would therefore be split into extra entries.
                                    Split_Dim = File.Field.Value(Line).Split(":".ToCharArray)
                                    If File.Field.PadLeft(Line) > 1 Then
                                        ' PadLeft right-aligns and PadRight left-aligns, so "12.5"
                                        ' becomes "  12.5" or "12.5  " at width 6. A value longer
                                        ' than the width is not cut, which pushes every later
                                        ' column on that line to the right.
                                        Output &= ParaMESH_Utilities.FormatValue(Split_Dim(Column - 1), Line).PadLeft(File.Field.PadLeft(Line))
                                    ElseIf File.Field.PadRight(Line) > 1 Then
                                        Output &= ParaMESH_Utilities.FormatValue(Split_Dim(Column - 1), Line).PadRight(File.Field.PadRight(Line))
                                    Else
                                        ' A delimited field writes its value followed by LastChar,
                                        ' so "1.5" with "," becomes "1.5,". Read then scans to
                                        ' that same delimiter.
                                        Output &= ParaMESH_Utilities.FormatValue(Split_Dim(Column - 1), Line) & File.Field.LastChar(Line).ToString
                                    End If
                                    If File.Field.Tail(Line) <> "" Then
                                        Output &= File.Field.Tail(Line)
                                    End If
                                    ' Only an EndLine entry moves the built-up text into Values.
                                    ' Every output line must therefore end with a field or counter
                                    ' that has EndLine set.
                                    If File.Field.EndLine(Line) Then
                                        .Add(Output)
                                        Output = ""
                                    End If
                                Else
                                    Exit Do
                                End If
                                Length += 1
                            Loop
                            ' The number of repeats is taken from the split of the last field in
                            ' the collection. Every other field must hold at least that many
                            ' entries, or the index Column - 1 runs past the end.
                            If Column = Split_Dim.GetUpperBound(0) + 1 Then
                                Column = 1
                                Row += 1
                            Else
                                Column += 1
                            End If
                        ElseIf File.Counter.ContainsKey(FieldID) Then
                            If File.Counter.Front(FieldID) <> "" Then
                                Output &= File.Counter.Front(FieldID)
                            End If
                            ' The count is the number of entries in the first field of the named
                            ' collection. For collection "2" the field is "ENV1[INPUT;2_1]", and a
                            ' value of "a:b:c" writes "3". A missing field writes "0".
                            Line = File_ID.Insert(File_ID.Length - 1, ";" & File.Counter.Collection(FieldID) & "_1")
                            Dim Counter As String
                            If File.Field.ContainsKey(Line) Then
                                Split_Dim = File.Field.Value(Line).Split(":".ToCharArray)
                                Counter = (Split_Dim.GetUpperBound(0) + 1).ToString
                            Else
                                Counter = "0"
                            End If
                            '
                            If File.Counter.PadLeft(FieldID) > 1 Then
                                Output &= (Counter).PadLeft(File.Counter.PadLeft(FieldID))
                            ElseIf File.Counter.PadRight(FieldID) > 1 Then
                                Output &= Counter.PadRight(File.Counter.PadRight(FieldID))
                            Else
                                ' A count of "3" with ";" is written as "3;". Read finds that ";"
                                ' by searching from one past the count's start.
                                Output &= Counter & File.Counter.LastChar(FieldID).ToString
                            End If
                            If File.Counter.Tail(FieldID) <> "" Then
                                Output &= File.Counter.Tail(FieldID)
                            End If
                            If File.Counter.EndLine(FieldID) Then
                                .Add(Output)
                                Output = ""
                            End If
                            ' A counter fills its slot in one pass, so Row moves on at once, as in
                            ' Read.
                            Row += 1
                        Else
                            ' The first slot number that has neither a collection nor a counter
                            ' ends the layout, the same rule that Read follows.
                            Exit Do
                        End If
                    Loop
                End With
                '
                If Not IsNothing(Values) Then
                    Try
                        ' Opening the writer replaces the whole file, header line included, with
                        ' the lines built above.
                        Using objWriter As New System.IO.StreamWriter(Path)
                        With objWriter
                            For Each ENT As String In Values
                                .WriteLine(ENT)
                            Next
                            .Close()
                        End With
                        End Using
                    Catch ex As Exception
                        ParaMESH_Main.CallWarning("00A18", "Path: " & Path)
                    End Try
                End If
            End Sub

        End Class

        ''' <summary>
        ''' DLL passes data files to the plug-in assembly at File.Source. Both methods create an
        ''' instance of its File.IO type and call Read or Write on it with the data file path and
        ''' field stores.
        ''' </summary>
        Public Class DLL

            ''' <summary>
            ''' The plug-in File.IO.Read receives the full path and the field stores. The warnings
            ''' it returns are shown.
            ''' </summary>
            Public Shared Sub Read(ByVal File_ID As String)
                Dim Assem_IO As Assembly = Nothing
                Dim Asmb_IO As Type = Nothing
                Try
                    ' Source is the plug-in path from DEFINE:FILE. The data file's path is built
                    ' separately from the directory and the file name.
                    Assem_IO = Assembly.LoadFrom(File.Source(File_ID))
                    Asmb_IO = Assem_IO.GetType("File.IO")
                Catch ex As Exception
                    ParaMESH_Main.CallWarning("00A22", File.Source(File_ID) & ": " & ex.Message)
                End Try
                '
                If Not IsNothing(Asmb_IO) Then
                    Dim Constructor As MethodInfo = Asmb_IO.GetMethod("Read")
                    '
                    If Not IsNothing(Constructor) Then
                        Dim instance As Object = Activator.CreateInstance(Asmb_IO)
                        ' Read receives the file key, the data path, then the field stores
                        ' (parameter ID, value, backup value, modified, optimize, verify,
                        ' show-warn), in this order. No directory check is made, so an empty
                        ' directory passes "\input.dat".
                        Dim param As Object() = {File_ID, Setting.Directory & "\" & File.Name(File_ID), Store.Field_ParameterID, Store.Field_Value, Store.Field_BackupValue, Store.Field_Modified, Store.Field_Optimize, Store.Field_Verify, Store.Field_ShowWarn}
                        '
                        Try
                            Dim Returns As List(Of SortedList) = Constructor.Invoke(instance, param)
                            '
                            ParaMESH_Main.CallWarnList(Returns)
                        Catch ex As Exception
                            ' A failure inside Read is reported with the module name and the
                            ' exception message.
                            ParaMESH_Main.CallWarning("00A22", Assem_IO.ManifestModule.Name & ": " & ex.Message)
                        End Try
                    End If
                End If
            End Sub

            ''' <summary>
            ''' The plug-in File.IO.Write receives the full path, the field values and the parameter
            ''' names.
            ''' </summary>
            Public Shared Sub Write(ByVal File_ID As String)
                Dim Assem_IO As Assembly = Nothing
                Dim Asmb_IO As Type = Nothing
                Try
                    Assem_IO = Assembly.LoadFrom(File.Source(File_ID))
                    Asmb_IO = Assem_IO.GetType("File.IO")
                Catch ex As Exception
                    ParaMESH_Main.CallWarning("00A22", File.Source(File_ID) & ": " & ex.Message)
                End Try
                '
                If Not IsNothing(Asmb_IO) Then
                    Dim Constructor As MethodInfo = Asmb_IO.GetMethod("Write")
                    '
                    If Not IsNothing(Constructor) Then
                        Dim instance As Object = Activator.CreateInstance(Asmb_IO)
                        ' Write receives the file key, the data path, the field values and the
                        ' parameter names. No flags or backup values are passed.
                        Dim param As Object() = {File_ID, Setting.Directory & "\" & File.Name(File_ID), Store.Field_Value, Store.Parameter_Name}
                        '
                        Try
                            Dim Returns As List(Of SortedList) = Constructor.Invoke(instance, param)
                            '
                            ParaMESH_Main.CallWarnList(Returns)
                        Catch ex As Exception
                            ' A failure inside Write is reported by type, method and module,
                            ' without the exception message, unlike Read above.
                            ParaMESH_Main.CallWarning("00A22", "Process: " & Asmb_IO.FullName & ", " & Constructor.Name & " in " & Assem_IO.ManifestModule.Name)
                        End Try
                    End If
                End If
            End Sub

        End Class
    End Class

End Module
