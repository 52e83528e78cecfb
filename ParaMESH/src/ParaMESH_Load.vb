' Runs a startup dialog: when shown, it offers to save the current session, fills an environment
' list and a directory history list, and enables the sample option only if that folder exists. On
' Continue it applies the chosen environment, then either copies sample files or reads files from
' an existing directory, and closes. IO_EnvironmentID is the shared state between the environment
' list and Continue. It is updated on every selection and committed to Setting.EnvironmentID only
' on Continue. The directory box is checked when focus leaves it, so Setting.Directory can change
' before Continue runs.
Imports System.Drawing.Size

Partial Public Class ParaMESH_Load

    ''' <summary>
    ''' Environment key parsed from the dropdown text; Continue applies it only when it differs from
    ''' Setting.EnvironmentID and is a key of Environment.
    ''' </summary>
    Private IO_EnvironmentID As String = ""

    ''' <summary>
    ''' The save prompt comes first, so it refers to the directory that was active before the lists
    ''' below are reset.
    ''' </summary>
    Private Sub LoadForm_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown


        ' ----------------------------------------
        ' Save Session
        ' ----------------------------------------

        If (Setting.Directory.Length > 0) AndAlso (CallYesNo("00B14", True, "Path: " & Setting.Directory)) Then
            ' Only offered when a directory is already set and the user answers yes.
            SaveSession()
        End If


        ' ----------------------------------------
        ' Display Instruction Message
        ' ----------------------------------------

        If Message.ContainsKey("00A44") Then
            Gen_Instructions.Text = Message.List("00A44")
        End If


        ' ----------------------------------------
        ' Enable Options
        ' ----------------------------------------

        With Opt_LoadSample
            ' Enabled only for a non-empty sample path of the current environment that exists on
            ' disk.
            If (Environment.Sample(Setting.EnvironmentID).Length > 0) And (IO.Directory.Exists(Environment.Sample(Setting.EnvironmentID))) Then
                .Enabled = True
            Else
                .Enabled = False
            End If
            ' Always starts unchecked, so Continue defaults to the directory path unless the user
            ' opts in.
            .Checked = False
        End With


        ' ----------------------------------------
        ' Environment List
        ' ----------------------------------------

        Dim key As String

        With Box_Environment
            With .Items
                .Clear()
                For Each key In Environment.Keys
                    ' Items use the form "Name Version (key)";
                    ' Box_Environment_SelectedIndexChanged recovers the key from the last
                    ' parentheses, so both must keep this format.
                    .Add(Environment.Name(key) & " " & Environment.Version(key) & " (" & key & ")")
                Next
            End With
            ' Rebuilds the same string to preselect the current environment; if it is absent, the
            ' first item is chosen, and an empty list leaves nothing selected.
            If .Items.Contains(Environment.Name(Setting.EnvironmentID) & " " & Environment.Version(Setting.EnvironmentID) & " (" & Setting.EnvironmentID & ")") Then
                .Text = Environment.Name(Setting.EnvironmentID) & " " & Environment.Version(Setting.EnvironmentID) & " (" & Setting.EnvironmentID & ")"
            Else
                If .Items.Count > 0 Then
                    .SelectedIndex = 0
                End If
            End If
        End With
        ' ----------------------------------------
        ' Directory Dropdown List
        ' ----------------------------------------

        With Box_DirectoryList
            With .Items
                .Clear()
                ' The text is set to the current directory even when that path is not among the
                ' history entries.
                .AddRange(LoadHistory())
            End With
            .Text = Setting.Directory
            .Enabled = True
            .Focus()
        End With


        ' ----------------------------------------
        ' Dialog Box
        ' ----------------------------------------

        Cmd_BrowseDirectory.Enabled = True

    End Sub

    Private Sub Cmd_BrowseDirectory_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cmd_BrowseDirectory.Click

        '-------------------------------------------------------------------
        '  PURPOSE:
        '      Activate folder browser dialog box.
        '-------------------------------------------------------------------
        '  ON INPUT:
        '      sender <Object> :
        '      e <EventArgs> :
        '-------------------------------------------------------------------
        '  MODIFICATIONS:
        '      v1.2.0   This subroutine is (mostly) new for this release.
        '-------------------------------------------------------------------

        With Ext_BrowseDirectory
            ' Cancelling leaves the directory box as it was.
            If .ShowDialog() <> System.Windows.Forms.DialogResult.OK Then
                Exit Sub
            End If
        End With

        With Box_DirectoryList
            ' Focus returns to the box, so moving on to Continue raises its Leave check on the
            ' browsed path.
            .Text = Ext_BrowseDirectory.SelectedPath
            .Focus()
        End With

    End Sub

    Private Sub Cmd_Continue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cmd_Continue.Click

        '-------------------------------------------------------------------
        '  PURPOSE:
        '      Load environment and files from selected directory.
        '-------------------------------------------------------------------
        '  ON INPUT:
        '      sender <Object> :
        '      e <EventArgs> :
        '-------------------------------------------------------------------
        '  MODIFICATIONS:
        '      v1.1.3   Validate directory on every keystroke instead of only on leave.
        '      v1.2.0   Should only require validation onto an existing directory. New
        '               directories are created in the "Leave" subroutine. This solves
        '               a problem where directories were being created for each
        '               intermediate keystroke.
        '-------------------------------------------------------------------

        ' ----------------------------------------
        ' Load Environment
        ' ----------------------------------------

        If (IO_EnvironmentID <> Setting.EnvironmentID) And (Environment.ContainsKey(IO_EnvironmentID)) Then
            ' Committed and definitions reloaded before any files are copied or read, so they load
            ' under the new environment.
            Setting.EnvironmentID = IO_EnvironmentID
            LoadDefinitions()
        End If

        ' ----------------------------------------
        ' Activate Files
        ' ----------------------------------------

        With Box_DirectoryList
            'EXAMPLE FILES
            If (.Text.Length > 0) And (Opt_LoadSample.Checked) Then

                ' The sample branch comes first and does not check that the typed directory
                ' exists.
                CopySample(.Text)

                ' EXAMPLE FILES
            ElseIf (Opt_LoadSample.Checked) Then

                ' Sample chosen with no directory text, so CopySample gets an empty string.
                CopySample("")

                ' USE DIRECTORY
            ElseIf (.Text.Length > 0) And IO.Directory.Exists(.Text) Then
                ' Stored before SaveHistory and ReadFiles, which run after it.
                Setting.Directory = .Text
                SaveHistory("")
                ReadFiles()

            Else
                ' Any other case, such as text naming a missing directory, leaves no directory
                ' set.
                Setting.Directory = ""

            End If
        End With

        ' Every branch ends here, so the form closes whether or not files were loaded.
        Me.Close()

    End Sub

    Private Sub Box_DirectoryList_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Box_DirectoryList.Leave

        '-------------------------------------------------------------------
        '  PURPOSE:
        '      Validate directory and create if not found.
        '-------------------------------------------------------------------
        '  ON INPUT:
        '      sender <Object> :
        '      e <EventArgs> :
        '-------------------------------------------------------------------
        '  MODIFICATIONS:
        '      v1.2.0   This subroutine is (mostly) new for this release.
        '-------------------------------------------------------------------

        With Box_DirectoryList

            ' In Visual Basic an empty string equals Nothing, so blank text also exits without
            ' touching Setting.Directory.
            If .Text = Nothing Then
                Exit Sub
            End If

            ' ----------------------------------------
            ' Verify Directory Path
            ' ----------------------------------------

            If Not IO.Directory.Exists(.Text) Then
                ' The user declined to create the missing path; if it is in the history list, a
                ' second prompt can pass it to SaveHistory, and the list is then reloaded.
                If Not CallYesNo("00B09", False, "") Then
                    If .Items.Contains(.Text) AndAlso CallYesNo("00B10", False, "") Then
                        SaveHistory(.Text)
                        With .Items
                            .Clear()
                            .AddRange(LoadHistory())
                        End With
                    End If
                    ' The text is cleared and Setting.Directory keeps its previous value.
                    .Text = ""
                    Exit Sub
                Else
                    Try
                        ' ----------------------------------------
                        ' Create Directory
                        ' ----------------------------------------
                        IO.Directory.CreateDirectory(.Text)
                    Catch ex As Exception
                        ' If creation fails, the user is warned and Setting.Directory is left
                        ' unchanged.
                        CallWarning("00A13", "Directory: " & .Text)
                        Exit Sub
                    End Try
                End If
            End If

            ' Reached only for a directory that already existed or was just created.
            Setting.Directory = .Text

        End With

    End Sub

    Private Sub Opt_LoadSample_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Opt_LoadSample.CheckedChanged

        '-------------------------------------------------------------------
        '  PURPOSE:
        '      Disable File Dialog if sample files selected.
        '-------------------------------------------------------------------
        '  ON INPUT:
        '      sender <Object> :
        '      e <EventArgs> :
        '-------------------------------------------------------------------
        '  MODIFICATIONS:
        '      v1.2.0   This subroutine is new for this release.
        '-------------------------------------------------------------------

        If Opt_LoadSample.Checked Then
            With Box_DirectoryList
                ' AndAlso limits the prompt to non-empty text; declining clears it, and the box is
                ' disabled either way.
                If (.Text.Length > 0) AndAlso (Not CallYesNo("00B11", False, "")) Then
                    .Text = ""
                End If
                .Enabled = False
            End With
            Cmd_BrowseDirectory.Enabled = False
        Else
            ' Unchecking restores both directory controls; the typed text is not brought back if
            ' it was cleared.
            Box_DirectoryList.Enabled = True
            Cmd_BrowseDirectory.Enabled = True
        End If

    End Sub

    Private Sub Opt_Details_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Opt_Details.CheckedChanged

        '-------------------------------------------------------------------
        '  PURPOSE:
        '      Change window size depending if details activated.
        '-------------------------------------------------------------------
        '  ON INPUT:
        '      sender <Object> :
        '      e <EventArgs> :
        '-------------------------------------------------------------------
        '  MODIFICATIONS:
        '      v1.2.0   This subroutine is (mostly) new for this release.
        '-------------------------------------------------------------------

        With Me
            If Opt_Details.Checked Then
                .Lbl_Environment.Visible = True
                .Box_Environment.Visible = True
                ' The 31-pixel difference from 175 makes room for the environment label and
                ' dropdown row.
                .Height = 206
            Else
                .Lbl_Environment.Visible = False
                .Box_Environment.Visible = False
                .Height = 175
            End If
        End With

    End Sub

    Private Sub Box_Environment_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Box_Environment.SelectedIndexChanged

        '-------------------------------------------------------------------
        '  PURPOSE:
        '      Update IO_EnvironmentID.
        '-------------------------------------------------------------------
        '  ON INPUT:
        '      sender <Object> :
        '      e <EventArgs> :
        '-------------------------------------------------------------------
        '  MODIFICATIONS:
        '      v1.2.0   This subroutine is new for this release.
        '-------------------------------------------------------------------

        With Box_Environment
            ' The key is taken from between the last "(" and ")". For "Foo 2.1 (ABC)", "(" is at 8
            ' and ")" at 12, so Substring(9, 12 - 8 - 1 = 3) gives "ABC". Parentheses earlier in
            ' the name do not interfere.
            IO_EnvironmentID = .Text.Substring(.Text.LastIndexOf("(") + 1, .Text.LastIndexOf(")") - .Text.LastIndexOf("(") - 1)
        End With

    End Sub


End Class
