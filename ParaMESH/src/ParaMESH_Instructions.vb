''' <summary>
''' Runs the application's long jobs and keeps its directory history. Most routines share one
''' pattern: they disable every open form and show a ParaMESH_Wait window. They then start one of
''' its background workers with a command string and pump the message loop until the worker stops.
''' Finally they re-enable the forms and call SetFocus. Setting.Directory and Setting.EnvironmentID
''' are shared state that these routines read before starting a worker and sometimes change around
''' it. The history lives in Setting.History as one "&gt;"-separated string, with the most recent
''' directory first.
''' </summary>
Module ParaMESH_Instructions
    ''' <summary>
    ''' Splits the stored history on "&gt;" as it is, so an empty history yields a one-element array
    ''' holding "".
    ''' </summary>
    Public Function LoadHistory() As Object()
        Dim Obj_Collection As New ArrayList
        Obj_Collection.AddRange(Setting.History.Split(">".ToCharArray))
        Return (Obj_Collection.ToArray)
    End Function
    ''' <summary>
    ''' With no argument, or an explicit "", moves the current Setting.Directory to the front of the
    ''' history; any other argument removes that entry instead. For example, history "C:\a&gt;C:\b"
    ''' with directory "C:\b" becomes "C:\b&gt;C:\a".
    ''' </summary>
    Public Sub SaveHistory(Optional ByVal Remove As String = "")
        Dim Obj_Collection As New ArrayList
        Obj_Collection.AddRange(Setting.History.Split(">".ToCharArray))
        ' ArrayList.Remove drops only the first match, so just one empty entry is cleared, which
        ' is enough for the single "" an empty history splits into.
        If Obj_Collection.Contains("") Then
            Obj_Collection.Remove("")
        End If
        If Remove = "" Then
            Dim Str_Folder As String = Setting.Directory
            If Obj_Collection.Contains(Str_Folder) Then
                Obj_Collection.Remove(Str_Folder)
            End If
            Obj_Collection.Insert(0, Str_Folder)
        Else
            If Obj_Collection.Contains(Remove) Then
                Obj_Collection.Remove(Remove)
            End If
        End If
        Dim Str_History As String = ""
        ' Puts ">" only between entries, so the rebuilt string has no trailing separator and
        ' splits back into the same list.
        For I_Cnt As Integer = 0 To Obj_Collection.Count - 1
            Str_History = Str_History & Obj_Collection(I_Cnt).ToString
            If I_Cnt < Obj_Collection.Count - 1 Then
                Str_History = Str_History & ">"
            End If
        Next
        Setting.History = Str_History
    End Sub
    ''' <summary>
    ''' Returns True to cancel the close only for a user close that meets four conditions: a
    ''' directory is set, Setting.Save and Setting.Start are both true, and the user answers no to
    ''' prompt 00B08. Every other path falls out without a Return and gives False.
    ''' </summary>
    Public Function StopClosing(ByVal Obj_Reason As System.Windows.Forms.CloseReason) As Boolean
        ' AndAlso before CallYesNo means the prompt appears only when the cheaper conditions
        ' already hold.
        If Obj_Reason = CloseReason.UserClosing _
            AndAlso (Setting.Directory.Length > 0 _
            And Setting.Save _
            And Setting.Start) _
            AndAlso Not CallYesNo("00B08", False, "") Then
            Return (True)
        End If
    End Function
    ''' <summary>
    ''' Focuses the first Classic form and then the first Developer form, but only if each is still
    ''' among the open forms, so a closed form is never focused. When both are open, the Developer
    ''' form ends up with focus.
    ''' </summary>
    Public Sub SetFocus()
        Dim Obj_Collect As New Generic.List(Of System.Windows.Forms.Form)
        With Obj_Collect
            For Each Obj_Form As System.Windows.Forms.Form In System.Windows.Forms.Application.OpenForms
                .Add(Obj_Form)
            Next
        End With
        If ParaMESH_IO.Classic.Forms.Count > 0 Then
            If Obj_Collect.Contains(ParaMESH_IO.Classic.Forms(0)) Then
                ParaMESH_IO.Classic.Forms(0).Focus()
            End If
        End If
        If ParaMESH_IO.Developer.Forms.Count > 0 Then
            If Obj_Collect.Contains(ParaMESH_IO.Developer.Forms(0)) Then
                ParaMESH_IO.Developer.Forms(0).Focus()
            End If
        End If
        Obj_Collect = Nothing
    End Sub
#Region "Interfaces"
    ''' <summary>
    ''' Reads the sample folder of the current environment and then points the session at a target
    ''' folder, by default ParaMESH_Sample on the desktop. It quits silently if no environment is
    ''' chosen or the sample folder is missing, and warns only if the target cannot be created.
    ''' </summary>
    Public Sub CopySample(Optional ByVal ToSet As String = "")
        If Setting.EnvironmentID.Length = 0 Then
            Exit Sub
        End If
        Dim Str_Sample As String = Environment.Sample(Setting.EnvironmentID)
        If Not System.IO.Directory.Exists(Str_Sample) Then
            Exit Sub
        End If
        If ToSet = "" Then
            ToSet = System.Environment.GetFolderPath(System.Environment.SpecialFolder.DesktopDirectory) & "\ParaMESH_Sample"
        End If
        If Not System.IO.Directory.Exists(ToSet) Then
            Try
                System.IO.Directory.CreateDirectory(ToSet)
            Catch Obj_Exception As Exception
                CallWarning("00A13", "Directory: " & ToSet)
                Exit Sub
            End Try
        End If
        ' The directory points at the sample folder for the whole READ and changes to the target
        ' only after the worker finishes, so the data is read from the sample but later saves go
        ' to the target.
        Setting.Directory = Str_Sample
        With New ParaMESH_Wait
            .Box_Message.Text = Message.List("00C06")
            .Show()
            With .Ext_File
                .RunWorkerAsync("READ")
                ' Blocks the caller until the worker is done while DoEvents keeps the wait window
                ' painted; the following steps depend on the work being complete.
                While .IsBusy
                    Application.DoEvents()
                End While
            End With
            Setting.Directory = ToSet
            .Close()
        End With
        ' Records the new target folder as the most recent history entry.
        SaveHistory("")
        SetFocus()
    End Sub
    ''' <summary>
    ''' Forms are disabled first because DoEvents would otherwise let user input reach them while
    ''' the session loads.
    ''' </summary>
    Public Sub LoadSession()
        For Each Obj_Form As System.Windows.Forms.Form In System.Windows.Forms.Application.OpenForms
            Obj_Form.Enabled = False
        Next
        With New ParaMESH_Wait
            .Box_Message.Text = Message.List("00C09")
            .Show()
            With .Ext_Configuration
                .RunWorkerAsync("LOADSESSION")
                While .IsBusy
                    Application.DoEvents()
                End While
            End With
            .Close()
        End With
        For Each Obj_Form As System.Windows.Forms.Form In System.Windows.Forms.Application.OpenForms
            Obj_Form.Enabled = True
        Next
        SetFocus()
    End Sub
    ''' <summary>
    ''' Same sequence as LoadSession with the SAVESESSION command; here the forms are re-enabled
    ''' before the wait object goes out of scope.
    ''' </summary>
    Public Sub SaveSession()
        For Each Obj_Form As System.Windows.Forms.Form In System.Windows.Forms.Application.OpenForms
            Obj_Form.Enabled = False
        Next
        With New ParaMESH_Wait
            .Box_Message.Text = Message.List("00C10")
            .Show()
            With .Ext_Configuration
                .RunWorkerAsync("SAVESESSION")
                While .IsBusy
                    Application.DoEvents()
                End While
            End With
            .Close()
            For Each Obj_Form As System.Windows.Forms.Form In System.Windows.Forms.Application.OpenForms
                Obj_Form.Enabled = True
            Next
        End With
        SetFocus()
    End Sub
    ''' <summary>
    ''' Verifies everything in the background, then refreshes the forms with the results before
    ''' returning focus.
    ''' </summary>
    Public Sub VerifyAll()
        For Each Obj_Form As System.Windows.Forms.Form In System.Windows.Forms.Application.OpenForms
            Obj_Form.Enabled = False
        Next
        With New ParaMESH_Wait
            .Box_Message.Text = Message.List("00C07")
            .Show()
            With .Ext_Verify
                .RunWorkerAsync("ALL")
                While .IsBusy
                    Application.DoEvents()
                End While
            End With
            .Close()
        End With
        For Each Obj_Form As System.Windows.Forms.Form In System.Windows.Forms.Application.OpenForms
            Obj_Form.Enabled = True
        Next
        RefreshForms(False)
        SetFocus()
    End Sub
    ''' <summary>
    ''' Verification runs to completion before the WRITE starts, so the write uses verified and
    ''' refreshed data. QuietCall suppresses both the completion warning and the later prompt to
    ''' open the files.
    ''' </summary>
    Public Sub SaveFiles(Optional ByVal QuietCall As Boolean = False)
        VerifyAll()
        For Each Obj_Form As System.Windows.Forms.Form In System.Windows.Forms.Application.OpenForms
            Obj_Form.Enabled = False
        Next
        With New ParaMESH_Wait
            .Box_Message.Text = Message.List("00C04")
            .Show()
            With .Ext_File
                .RunWorkerAsync("WRITE")
                While .IsBusy
                    Application.DoEvents()
                End While
            End With
            If Not QuietCall Then
                CallWarning("00A14", "Directory: " & Setting.Directory)
            End If
            .Close()
        End With
        For Each Obj_Form As System.Windows.Forms.Form In System.Windows.Forms.Application.OpenForms
            Obj_Form.Enabled = True
        Next
        ' Builds the label shown in the prompt, such as a name plus " (Version 2.1)". The version
        ' part is left out when the environment has an empty version.
        If Setting.EnvironmentID.Length > 0 And Not QuietCall Then
            Dim Str_ID As String = Setting.EnvironmentID
            Dim Str_Name As String = Environment.Name(Str_ID)
            If Environment.Version(Str_ID) <> "" Then
                Str_Name = Str_Name & " (Version " & Environment.Version(Str_ID) & ")"
            End If
            If CallYesNo("00P12", True, "Environment: " & Str_Name) Then
                ParaMESH_IO.Files.Open()
            End If
        End If
        SetFocus()
    End Sub
    ''' <summary>
    ''' If the directory holds a session.txt and the user accepts, the session is loaded instead and
    ''' the plain file read is skipped.
    ''' </summary>
    Public Sub ReadFiles()
        If System.IO.File.Exists(Setting.Directory & "\session.txt") Then
            If CallYesNo("00B02", True, "Path: " & Setting.Directory) Then
                LoadSession()
                Exit Sub
            End If
        End If
        For Each Obj_Form As System.Windows.Forms.Form In System.Windows.Forms.Application.OpenForms
            Obj_Form.Enabled = False
        Next
        With New ParaMESH_Wait
            .Box_Message.Text = Message.List("00C03")
            .Show()
            With .Ext_File
                .RunWorkerAsync("READ")
                While .IsBusy
                    Application.DoEvents()
                End While
            End With
            .Close()
        End With
        For Each Obj_Form As System.Windows.Forms.Form In System.Windows.Forms.Application.OpenForms
            Obj_Form.Enabled = True
        Next
        SetFocus()
    End Sub
    ''' <summary>
    ''' Unlike the other routines, it leaves the open forms enabled, and Using disposes the wait
    ''' window once it closes.
    ''' </summary>
    Public Sub LoadDefinitions()
        Using Obj_Wait As New ParaMESH_Wait
            With Obj_Wait
                .Box_Message.Text = Message.List("00C08")
                .Show()
                With .Ext_Configuration
                    .RunWorkerAsync("STARTDEFINITIONS")
                    While .IsBusy
                        Application.DoEvents()
                    End While
                End With
                .Close()
            End With
        End Using
    End Sub
    ''' <summary>
    ''' Lists each environment as "Name Version (Key)" and recovers the key from between the last
    ''' "(" and the last ")". For "Model 2 (ABC)", "(" is at 8 and ")" at 12, so Substring(9, 3)
    ''' gives "ABC". Using the last pair lets names contain parentheses.
    ''' </summary>
    Public Sub SelectEnvironment()
        Dim Obj_Collection As New Generic.List(Of String)
        For Each Str_Key As String In Environment.Keys
            Obj_Collection.Add(Environment.Name(Str_Key) & " " & Environment.Version(Str_Key) & " (" & Str_Key & ")")
        Next
        Dim Str_Environment As String = CallChooseList("00D01", Obj_Collection)
        With Str_Environment
            Dim Str_Selection As String = .Substring(.LastIndexOf("(") + 1, .LastIndexOf(")") - .LastIndexOf("(") - 1)
            ' Any text that is not a known key leaves Setting.EnvironmentID unchanged.
            If Environment.ContainsKey(Str_Selection) Then
                Setting.EnvironmentID = Str_Selection
            End If
        End With
    End Sub
    ''' <summary>
    ''' From the control window it shows Classic and closes every Developer form; from Classic it
    ''' shows Developer and closes the Classic owner. Any other owner only gets focus reset.
    ''' </summary>
    Public Sub SwitchView(ByVal Obj_Owner As System.Windows.Forms.Control)
        If TypeOf Obj_Owner Is ParaMESH_Control Then
            ParaMESH_Classic.Show()
            ' Counts down so the indexes stay valid if closing a form drops it from that
            ' collection.
            For I_Cnt As Integer = ParaMESH_IO.Developer.Forms.Count - 1 To 0 Step -1
                ParaMESH_IO.Developer.Forms(I_Cnt).Close()
            Next
        ElseIf TypeOf Obj_Owner Is ParaMESH_Classic Then
            ParaMESH_Developer.Show()
            CType(Obj_Owner, ParaMESH_Classic).Close()
        End If
        SetFocus()
    End Sub
    ''' <summary>
    ''' Passes the file ID straight through as the worker argument, without disabling the open
    ''' forms.
    ''' </summary>
    Public Sub LoadDeveloper(ByVal File_ID As String)
        With New ParaMESH_Wait
            .Box_Message.Text = Message.List("00C11")
            .Show()
            With .Ext_Developer
                .RunWorkerAsync(File_ID)
                While .IsBusy
                    Application.DoEvents()
                End While
            End With
            .Close()
        End With
        SetFocus()
    End Sub
    ''' <summary>
    ''' Does nothing but refocus unless the environment's executable exists in the current
    ''' directory.
    ''' </summary>
    Public Sub RunMESH()
        Dim Str_Executable As String = Environment.Executable(Setting.EnvironmentID)
        Dim Str_Directory As String = Setting.Directory
        If System.IO.File.Exists(Str_Directory & "\" & Str_Executable) Then
            ' Saves quietly first so the executable runs on the current data without the usual
            ' save prompts.
            SaveFiles(True)
            For Each Obj_Form As System.Windows.Forms.Form In System.Windows.Forms.Application.OpenForms
                Obj_Form.Enabled = False
            Next
            With New ParaMESH_Wait
                .Box_Message.Text = Message.List("00C12")
                .Show()
                With .Ext_RunMESH
                    .RunWorkerAsync(Str_Directory & "\" & Str_Executable)
                    While .IsBusy
                        Application.DoEvents()
                    End While
                End With
                .Close()
            End With
            For Each Obj_Form As System.Windows.Forms.Form In System.Windows.Forms.Application.OpenForms
                Obj_Form.Enabled = True
            Next
            If CallYesNo("00B16", False, "Directory: " & Setting.Directory) Then
                CallOpen(Setting.Directory)
            End If
        End If
        SetFocus()
    End Sub
    ''' <summary>
    ''' Builds a dialog with one label and text box row per field string, then shows it modally.
    ''' Compact mode hides Add and Remove, lets the continue label span three columns and shrinks
    ''' the form by 40 by 170 pixels.
    ''' </summary>
    Public Sub LoadFields(ByVal Field_ID As String, ByVal Obj_Field As Generic.List(Of String), Optional ByVal Compact As Boolean = False)
        Using Obj_Form As New ParaMESH_Fields
            With Obj_Form
                If Compact Then
                    .Cmd_Add.Visible = False
                    .Cmd_Remove.Visible = False
                    CType(.Frame.Panel2.Controls("Command"), TableLayoutPanel).SetColumnSpan(Obj_Form.Lbl_Continue, 3)
                    .Height = .Height - 40
                    .Width = .Width - 170
                End If
            End With
            Dim Str_Field As String = ""
            Dim Obj_Panel As Panel = CType(Obj_Form.Frame.Panel1.Controls("Panel"), Panel)
            Dim I_Width As Integer = Obj_Panel.Width
            Dim I_Top As Integer = 0
            For I_Cnt As Integer = 0 To Obj_Field.Count - 1
                Str_Field = Obj_Field(I_Cnt)
                Dim Obj_Panel_Field As New TableLayoutPanel
                With Obj_Panel_Field
                    .Anchor = CType(AnchorStyles.Left Or AnchorStyles.Right Or AnchorStyles.Top, AnchorStyles)
                    .Margin = New Padding(0)
                    .Name = Str_Field
                    .ColumnCount = 2
                    With .ColumnStyles
                        .Add(New ColumnStyle(SizeType.Percent, 100.0F))
                        .Add(New ColumnStyle(SizeType.Absolute, 100.0F))
                    End With
                    .RowCount = 1
                    .RowStyles.Add(New RowStyle(SizeType.Percent, 100.0F))
                    ' Each row is 23 pixels high and I_Top grows by that height, so row I_Cnt = 2
                    ' sits at top 46.
                    .SetBounds(0, I_Top, I_Width, 23)
                    Dim Lbl_Field As New Label
                    With Lbl_Field
                        .AutoSize = False
                        .Dock = DockStyle.Fill
                        Dim Str_Name As String = Str_Field
                        Dim Str_Parameter As String = File.Field.ParameterID(Str_Field)
                        ' For an indexed name such as "A[2:5;B]", the last "[" is at 1 and ":" at
                        ' 3, so the label shows the parameter name with its bound, "2", and its
                        ' field word with I_Cnt + 1.
                        If Str_Name.Contains(":") And Str_Name.IndexOf(":") > Str_Name.LastIndexOf("[") Then
                            .Text = File.Parameter.Name(Str_Parameter) & " (" & _
                                File.Parameter.Bound(Str_Parameter) & " " & _
                                Str_Name.Substring(Str_Name.LastIndexOf("[") + 1, Str_Name.IndexOf(":") - Str_Name.LastIndexOf("[") - 1) & _
                                ", " & _
                                File.Parameter.Field(Str_Parameter) & " " & _
                                (I_Cnt + 1).ToString & _
                                ")"
                        ElseIf File.Parameter.Name(Str_Parameter).Length > 0 Then
                            .Text = File.Parameter.Name(Str_Parameter)
                        Else
                            ' Strips every occurrence of the field ID, without its last character,
                            ' plus "_" from the parameter ID, then drops the parameter's final
                            ' character. Field ID "PQ" turns parameter "P_ABCZ" into "ABC".
                            If Str_Parameter.Contains(Field_ID.Substring(0, Field_ID.Length - 1) & "_") Then
                                Dim Str_Drop As String = Replace(Str_Parameter, Field_ID.Substring(0, Field_ID.Length - 1) & "_", "")
                                .Text = Str_Drop.Remove(Str_Drop.Length - 1)
                            Else
                                .Text = ReturnValue(Str_Field, True)
                            End If
                        End If
                        .TextAlign = ContentAlignment.MiddleLeft
                    End With
                    Dim Box_Field As New TextBox
                    With Box_Field
                        ' The box is named "Box_" plus the value while SetTextBox runs and gets
                        ' the full field string before SetValue loads its text; the second name is
                        ' the one it keeps.
                        .Name = "Box_" & ReturnValue(Str_Field, True)
                        ' Passes the field up to its first ";" closed with "]", so "A[2:5;B]"
                        ' gives "A[2:5]"; every field string therefore needs a ";".
                        SetTextBox(Box_Field, ReturnValue(Str_Field, True), Str_Field.Substring(0, Str_Field.IndexOf(";")) & "]")
                        .Dock = DockStyle.Fill
                        .Name = Str_Field
                        .Text = SetValue("LOAD", Box_Field, False)
                    End With
                    With .Controls
                        .Add(Lbl_Field, 0, 0)
                        .Add(Box_Field, 1, 0)
                    End With
                    I_Top = I_Top + .Height
                End With
                Obj_Panel.Controls.Add(Obj_Panel_Field)
            Next
            With Obj_Form
                ' Inserts "_COUNT" before the last character, so "GRID1" becomes "GRID_COUNT1".
                ' With captures that name once, so a name matching both DEPEN and GRID still gets
                ' only one "X", as in "GRID_COUNTX1".
                .Name = Field_ID.Insert(Field_ID.Length - 1, "_COUNT")
                With .Name
                    If .Contains("DEPEN") Then
                        Obj_Form.Name = .Insert(.Length - 1, "X")
                    End If
                    If .Contains("GRID") Then
                        Obj_Form.Name = .Insert(.Length - 1, "X")
                    End If
                End With
                ' Add and Remove close the list with Retry and the fields to list again.
                If .ShowDialog() = DialogResult.Retry Then Obj_Field = .Fields Else Obj_Field = Nothing
            End With
        End Using
        ' A retry rebuilds the dialog with the returned list, and the innermost call runs
        ' SetFocus, so focus is reset once at the end.
        If Not IsNothing(Obj_Field) Then LoadFields(Field_ID, Obj_Field, Compact) : Exit Sub
        SetFocus()
    End Sub
#End Region
End Module
