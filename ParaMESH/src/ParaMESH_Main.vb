' Shows modal warning, yes/no and choice dialogs whose text is looked up by message ID in Message.
' It also opens paths with the desktop's default program, restarts the application and writes
' script values to the console. Each dialog helper first checks Message.ContainsKey and quietly
' does nothing or returns a default for an unknown ID. CallYesNo and CallChooseList read
' Message.Preference, so a saved answer skips the dialog. CallWarnList, CallReadError and CallOpen
' all report through CallWarning.
Option Strict On

Friend Module ParaMESH_Main

    Public Sub CallReadError(ByVal Index As Integer, ByVal Path As String)
        ' The backup sits beside the file with the last extension swapped, e.g. "data\mesh.txt"
        ' becomes "data\mesh.bak".
        Dim Backup As String = Path.Substring(0, Path.LastIndexOf(".")) & ".bak"

        ' Index is zero-based, so Index 4 is reported as "Line {5}". The warning is modal, so the
        ' copy below runs only after the user closes it.
        CallWarning("00A08", "Line {" & (Index + 1).ToString() & "} of File: " & Path)
        ' True overwrites a backup left by an earlier read error.
        System.IO.File.Copy(Path, Backup, True)
    End Sub

    Public Sub CallWarnList(ByVal Messages As List(Of SortedList))
        ' Without the 00A25 header text nothing is shown at all, not even a single warning.
        If Not Message.ContainsKey("00A25") Then Exit Sub

        'remove any unsupported messages'
        For X As Integer = Messages.Count - 1 To 0 Step -1
            Dim Child As SortedList = Messages(X)

            For Each Key As String In Child.Keys
                If Not Message.ContainsKey(Key) Then
                    Messages.RemoveAt(X)
                    ' Leaving at once is required, since further keys would call RemoveAt(X) again
                    ' and delete a neighbouring entry.
                    Exit For
                End If
            Next Key
        Next X

        ' With exactly one entry left, each of its keys gets its own CallWarning dialog in turn.
        ' With none left, nothing is shown.
        If Messages.Count = 1 Then
            For Y As Integer = 0 To Messages.Count - 1
                Dim Child As SortedList = Messages(Y)

                For Each Key As String In Child.Keys
                    CallWarning(Key, Child(Key).ToString())
                Next Key
            Next Y

        ElseIf Messages.Count > 1 Then
            Using Dialog As New ParaMESH_WarnList()
                With Dialog
                    ' Right is the panel's width for every row, and Bottom is the running y offset
                    ' where the next panel is stacked.
                    Dim Right As Integer = .Panel1.Width
                    Dim Bottom As Integer = 0

                    'create primary message'
                    Dim Primary As New TableLayoutPanel()
                    With Primary
                        .Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
                        .Margin = New Padding(0)

                        .ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 100))
                        .RowStyles.Add(New RowStyle(SizeType.Percent, 100))

                        .SetBounds(0, Bottom, Right, 16)

                        Dim Caption As New Label()
                        With Caption : .Dock = DockStyle.Fill
                            .Text = Message.List("00A25")
                        End With : .Controls.Add(Caption, 0, 0)

                        Bottom += .Height
                    End With : .Panel1.Controls.Add(Primary)

                    For X As Integer = 0 To Messages.Count - 1
                        Dim Child As SortedList = Messages(X)

                        For Each Key As String In Child.Keys
                            'create warning panel'
                            Dim Warning As New TableLayoutPanel()
                            With Warning
                                .Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
                                .Margin = New Padding(0)
                                ' The message ID is used as the panel's name.
                                .Name = Key

                                .ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 100))

                                'add row styles'
                                With .RowStyles
                                    .Add(New RowStyle(SizeType.Absolute, 5))
                                    .Add(New RowStyle(SizeType.Absolute, 32))
                                    .Add(New RowStyle(SizeType.Percent, 100))
                                End With

                                ' 37 is the 5-pixel border row plus the 32-pixel header row. A
                                ' detail adds 16 below. Example: the header takes 0–16, a warning
                                ' with detail 16–69, then one without 69–106.
                                .SetBounds(0, Bottom, Right, 37)

                                'add header border'
                                Dim Border As New Panel()
                                With Border : .Margin = New Padding(1, 1, 1, 3)
                                    .Dock = DockStyle.Fill
                                    .BackColor = SystemColors.ControlDark
                                End With : .Controls.Add(Border, 0, 0)

                                'add header'
                                Dim Header As New Label()
                                With Header : .Dock = DockStyle.Fill
                                    .Text = Message.List(Key)
                                End With : .Controls.Add(Header, 0, 1)

                                'add description'
                                If Child(Key).ToString().Length > 0 Then
                                    Dim Detail As New Label()
                                    With Detail : .Name = "Box_Detail"
                                        .Dock = DockStyle.Fill
                                        .Text = Child(Key).ToString()
                                    End With : .Controls.Add(Detail, 0, 2)

                                    .Height += 16
                                End If

                                'assign ending vertical position'
                                Bottom += .Height
                            End With : .Panel1.Controls.Add(Warning)
                        Next Key
                    Next X

                    ' The list is shown once, after every panel has been stacked.
                    .ShowDialog()
                End With
            End Using
        End If
    End Sub

    Public Sub CallWarning(ByVal ID As String, Optional ByVal Details As String = "")
        ' Unknown IDs are silently ignored.
        If Not Message.ContainsKey(ID) Then Exit Sub
        Using Dialog As New ParaMESH_Warning()
            With Dialog
                .Box_Message.Text = Message.List(ID)

                ' With no details, the details toggle is unchecked and hidden, so nothing expands.
                If Details = "" Then
                    With .Opt_Details
                        .Checked = False
                        .Visible = False
                    End With
                Else
                    .Box_Details.Text = Details
                End If

                .ShowDialog()
            End With
        End Using
    End Sub

    ''' <summary>
    ''' Hands a file, a folder or a web page to the desktop's default program. Under Unix, where
    ''' Mono's Process.Start of a path never runs xdg-open, xdg-open is started with the path in
    ''' "/" form. A failure shows 00A15; a program still open after 5 seconds is left to run.
    ''' </summary>
    Public Sub CallOpen(ByVal Path As String)
        Try
            If System.Environment.OSVersion.Platform = PlatformID.Unix Then
                ' Backslashes become slashes, and the quotes keep a path with spaces as one
                ' argument.
                Using Opener As Process = Process.Start(New ProcessStartInfo("xdg-open", """" & Path.Replace("\", "/") & """") With {.UseShellExecute = False})
                    ' If WaitForExit returns False after 5 seconds, AndAlso skips ExitCode, which
                    ' cannot be read while the process still runs.
                    If Opener.WaitForExit(5000) AndAlso Opener.ExitCode <> 0 Then CallWarning("00A15", "Path: " & Path)
                End Using
            Else
                ' Process.Start can return Nothing when no new process is started; the ?. then
                ' skips Dispose.
                Process.Start(Path)?.Dispose()
            End If
        Catch ex As Exception
            CallWarning("00A15", "Path: " & Path)
        End Try
    End Sub

    Public Sub CallRestart()
        ' The current instance shuts down and a new one is started.
        Application.Restart()
    End Sub

    Public Function CallYesNo(ByVal ID As String, Optional ByVal AllowSave As Boolean = False, Optional ByVal Details As String = "") As Boolean
        ' An unknown ID counts as "no".
        If Not Message.ContainsKey(ID) Then Return False

        ' A saved answer returns without showing the dialog. A stored value that Convert.ToBoolean
        ' cannot parse is cleared, and the dialog is shown instead.
        If Message.Preference(ID) <> "" Then
            Try : Return Convert.ToBoolean(Message.Preference(ID))
            Catch ex As Exception
                Message.Preference(ID) = ""
            End Try
        End If

        Using Dialog As New ParaMESH_YesNo()
            With Dialog
                .Box_Message.Text = Message.List(ID)

                If AllowSave = False Then
                    .Opt_Save.Visible = False
                End If

                If Details = "" Then
                    .Box_Details.Visible = False
                    ' The form shrinks by 20 pixels to close the gap left by the hidden details
                    ' box.
                    .Height -= 20
                Else
                    .Box_Details.Text = Details
                End If

                .ShowDialog()

                ' The answer is saved as "True" or "False", which Convert.ToBoolean reads back on
                ' later calls.
                If AllowSave And .Opt_Save.Checked Then
                    Message.Preference(ID) = .Opt_Yes.Checked.ToString()
                End If

                ' The result is the state of Opt_Yes however the dialog was closed.
                Return .Opt_Yes.Checked
            End With
        End Using
    End Function

    Public Function CallChooseList(ByVal ID As String, ByVal Items As List(Of String)) As String
        ' An unknown ID yields an empty string.
        If Not Message.ContainsKey(ID) Then Return ""

        If Message.Preference(ID) <> "" Then
            ' A saved choice is returned as stored, without checking it against Items.
            Return Message.Preference(ID)

        Else
            Using Dialog As New ParaMESH_Choose()
                With Dialog
                    .Box_Message.Text = Message.List(ID)

                    'insert provided items'
                    With .Box_Choose
                        .Items.AddRange(Items.ToArray())
                        ' Preselecting the first item gives a non-empty result unless Items is
                        ' empty.
                        If .Items.Count > 0 Then .SelectedIndex = 0
                    End With

                    .ShowDialog()

                    With .Box_Choose
                        ' An empty text returns "" and is never saved as a preference.
                        If .Text.Length > 0 Then
                            If Dialog.Opt_Save.Checked Then
                                Message.Preference(ID) = .Text
                            End If

                            Return .Text
                        Else : Return ""
                        End If
                    End With
                End With
            End Using
        End If
    End Function

    Public Sub LogScript(ByVal Variable As String, ByVal ID As String, ByVal Value As Object)
        ' Nothing values are skipped. LogScript("Mesh", "3", 12) prints "Mesh[3]: 12".
        If Not IsNothing(Value) Then
            Console.WriteLine(Variable & "[" & ID & "]: " & Value.ToString() & "")
        End If
    End Sub

End Module
