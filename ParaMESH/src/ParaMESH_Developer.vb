''' <summary>
''' A form that lets the user choose which project files to open as developer windows. When shown,
''' it makes sure a directory has been set, first running the load dialog and waiting for any open
''' developer windows to close. It then lists the name of every file that has no developer window
''' open yet. Continue builds a ParaMESH_Control for each checked name, fills its panel through
''' ParaMESH_Instructions.LoadDeveloper and registers it in ParaMESH_IO.Developer.Forms. When the
''' user closes the last open form, they are offered a restart.
''' </summary>
Public Class ParaMESH_Developer

    Private Sub ParaMESH_Developer_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' The restart prompt appears only when the user closes the form and no other form is open.
        If e.CloseReason = CloseReason.UserClosing And Application.OpenForms.Count = 1 Then
            If ParaMESH_Main.CallYesNo("00B17", False, "") Then
                ParaMESH_Main.CallRestart()
            End If
        End If
    End Sub

    Private Sub ParaMESH_Developer_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' When startup has not been flagged, the directory is cleared and the form closes straight
        ' away.
        If Setting.Start = False Then
            Setting.Directory = ""
            Me.Close()
        End If
    End Sub

    Private Sub Cmd_Continue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cmd_Continue.Click
        Dim File_ID As String
        Dim Directory As String
        Dim NewForm As ParaMESH_Control

        If Not Box_Choose.CheckedItems.Count = 0 Then

            For Each Directory In Box_Choose.CheckedItems

                ' The list holds display names, so each checked name is turned back into a file ID
                ' for the current environment, and names that do not resolve to a known key are
                ' skipped.
                File_ID = File.IndexOfKey(Setting.EnvironmentID, Directory.ToString)

                If File.ContainsKey(File_ID) Then

                    NewForm = New ParaMESH_Control()

                    With NewForm
                        ' The window is named with the file ID so that the Shown handler can later
                        ' tell which files already have a window open.
                        .Name = File_ID
                        .Text = "ParaMESH - " & File.Name(File_ID)

                        'Loads the control panel into the new window.
                        Call ParaMESH_Instructions.LoadDeveloper(File_ID)

                        Try

                            .Panel.Controls.Add(ParaMESH_IO.Developer.Panels(File_ID))

                        Catch err As Exception

                            ' A missing panel only raises a warning, and the window is still shown
                            ' and registered.
                            Call ParaMESH_Main.CallWarning("00A33", "ID: " & .Name)

                        End Try

                        'Show the window and add it to the developer collection.
                        .Show()

                    End With

                    ParaMESH_IO.Developer.Forms.Add(NewForm)

                End If

            Next

            Me.Close()

        Else

            ' When nothing is checked, the user is warned and the form stays open to choose again.
            ParaMESH_Main.CallWarning("00A39", "")

        End If

    End Sub

    ''' <summary>
    ''' One checkbox toggles every item, and its caption changes to show what the next click will
    ''' do.
    ''' </summary>
    Private Sub Opt_CheckAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Opt_CheckAll.CheckedChanged
        Dim count As Integer

        If Opt_CheckAll.Checked Then

            With Box_Choose
                For count = 0 To .Items.Count - 1
                    .SetItemChecked(count, True)
                Next
            End With

            Opt_CheckAll.Text = "Select None"

        Else

            With Box_Choose
                For count = 0 To .Items.Count - 1
                    .SetItemChecked(count, False)
                Next
            End With

            Opt_CheckAll.Text = "Select All"

        End If

    End Sub

    Private Sub ParaMESH_Developer_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Shown
        Dim Showing As ArrayList
        Dim Directory As String

        If Setting.Directory = "" Then

            Using form As New ParaMESH_Load

                form.ShowDialog()

            End Using

            ' This waits, processing window messages, until the developer window collection is
            ' empty.
            Do While ParaMESH_IO.Developer.Forms.Count > 0

                System.Windows.Forms.Application.DoEvents()

            Loop

        End If

        ' If the directory is still empty, the user is warned, with built-in text used when
        ' message 00A45 is not defined.
        If Setting.Directory = "" Then
            If Message.ContainsKey("00A45") Then

                ParaMESH_Main.CallWarning("00A45", "")

            Else

                MsgBox("The directory was invalid.  ParaMESH cannot continue.", , "ParaMESH")

            End If

            Me.Close()

        Else

            Showing = New ArrayList

            'Add all of the directories to a list of valid choices if they are not already in use.
                For Each Directory In File.Keys

                    Showing.Add(File.Name(Directory))

                Next

                If Message.ContainsKey("00E01") Then
                    Box_Message.Text = Message.List("00E01")
                End If

                Dim Count As Integer
                ' Each open developer window removes its file's name from the choices, so with
                ' files A, B and C and a window named B open, only A and C are listed.
                For Count = ParaMESH_IO.Developer.Forms.Count - 1 To 0 Step -1
                    With ParaMESH_IO.Developer.Forms(Count)

                        If File.ContainsKey(.Name) Then
                            If Showing.Contains(File.Name(.Name)) Then
                                Showing.Remove(File.Name(.Name))
                            End If
                        End If

                    End With
                Next

                'Adds the valid choices to the list so the user can select from them.

                With Box_Choose

                    .Items.AddRange(Showing.ToArray)

                    ' The first choice is selected, and if no choices remain the user is warned
                    ' and the form closes.
                    If .Items.Count > 0 Then

                        .SelectedIndex = 0

                    Else

                        ParaMESH_Main.CallWarning("00A38", "")

                        Me.Close()
                    End If

                End With

        End If

    End Sub

End Class
