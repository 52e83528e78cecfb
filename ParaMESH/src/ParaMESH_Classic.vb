' Main window for the classic parameter files: it registers itself in the shared
' ParaMESH_IO.Classic.Forms list on Load and fills its controls on Shown. Its buttons open modal
' dialogs for loading files, editing a GRU, changing the GRU count and picking a grid point or
' dependent GRU, and most of these refresh the grid through Populate afterwards. Field handlers
' gather keys from File.Field or Store.Field_Value whose names contain a prefix taken from the
' button's Name, then hand them to LoadFields. Load ends early unless Setting.Start is set, and
' closing the last open form defers to StopClosing.
Imports ParaMESH.ParaMESH_Utilities

Partial Public Class ParaMESH_Classic
    Inherits System.Windows.Forms.Form

#Region "Form Events"

    ''' <summary>
    ''' Performed when Paramesh_classic is closing
    ''' </summary>
    Private Sub ParaMESH_Classic_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' StopClosing is consulted only when this is the last open form, and its result becomes
        ' e.Cancel, so it can keep the application open; otherwise the form only leaves the shared
        ' list.
        If Application.OpenForms.Count = 1 Then
            'if user is closing the whole application as we usually want to
            e.Cancel = StopClosing(e.CloseReason) 'then determine the reason for if any additional tasks are required
        Else
            ' This undoes the registration made in Load, and the Contains check skips a form that
            ' never registered.
            With ParaMESH_IO.Classic.Forms
                'remove from other list
                If .Contains(Me) Then .Remove(Me)
            End With
        End If
    End Sub

    ''' <summary>
    ''' Perform actions before form is loaded
    ''' </summary>
    Private Sub ParaMESH_Classic_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' Without the start flag the directory setting is cleared and the form closes. The rest of
        ' this handler is skipped, as the closed form is already disposed under Mono.
        If (Setting.Start = False) Then
            Setting.Directory = ""
            Me.Close()
            Exit Sub
        End If

        'Add `Me` form to the List of Classic Forms
        ' This is done so Classic knows when to lock variables
        With ParaMESH_IO.Classic.Forms
            ' Removing before inserting keeps a single entry for this form and moves it to index
            ' 0, so the most recently loaded window is first in the list.
            If .Contains(Me) Then .Remove(Me)
            .Insert(0, Me)
        End With

        'this should be the only time forms.classic is added, otherwise the conditional statement will not add it
        'it is important that the funciton be used to ensure this
        SetClassic(Me)

    End Sub

    ''' <summary>
    ''' Perform Actions once the form is loaded
    ''' </summary>
    ''' <remarks>Handles Me.Shown</remarks>
    Private Sub ParaMESH_Classic_Shown(sender As System.Object, e As System.EventArgs) Handles Me.Shown
        ' Controls are filled here rather than in Load, after Load has registered the form and
        ' called SetClassic.
        Populate()
    End Sub

#End Region

#Region "Button Events"

    ''' <summary>Handles Cmd_LoadFiles.Click</summary>
    Private Sub Cmd_LoadFiles_Click(sender As System.Object, e As System.EventArgs) Handles Cmd_LoadFiles.Click
        ' ShowDialog blocks until the load dialog closes and Using disposes it, so the Populate
        ' call below sees whatever the dialog changed.
        Using Files As New ParaMESH_Load
            Files.ShowDialog()
        End Using
        Populate()
    End Sub

    ''' <summary>Handles Cmd_EditGRU.Click</summary>
    Private Sub Cmd_EditGRU_Click(sender As System.Object, e As System.EventArgs) Handles Cmd_EditGRU.Click
        With Grd_GRUSummary
            ' CurrentCell is Nothing when the grid has no selection, and without this check
            ' reading RowIndex would throw.
            If .CurrentCell IsNot Nothing AndAlso .CurrentCell.RowIndex > -1 Then
                Using GRU As New ParaMESH_GRU
                    ' Grid rows are zero-based while the GRU number passed here is one-based, so
                    ' row 0 edits GRU 1.
                    SetGRU(GRU, .CurrentCell.RowIndex + 1)
                    GRU.ShowDialog()
                    ' The grid is refreshed before the dialog is disposed, and focus then goes
                    ' back to the grid.
                    Populate()

                    Grd_GRUSummary.Focus()
                End Using
            Else
                ' With no selected row a warning is shown and no dialog opens.
                CallWarning("00M01", "")
            End If
        End With
    End Sub

    ''' <summary>Handles Cmd_AddGRU.Click</summary>
    Private Sub Cmd_AddGRU_Click(sender As System.Object, e As System.EventArgs) Handles Cmd_AddGRU.Click
        ' The key of the CLASS parameters file for the current environment is looked up, and the
        ' count is changed only if File holds that key; otherwise the click does nothing.
        Dim tempFile As String = File.IndexOfKey(Setting.EnvironmentID, "MESH_parameters_CLASS.ini")

        If File.ContainsKey(tempFile) = True Then
            SetBound("ADD", tempFile, "GRU_COUNT")
            Populate()
        End If
    End Sub

    ''' <summary>Handles Cmd_DeleteGRU.Click</summary>
    Private Sub Cmd_DeleteGRU_Click(sender As System.Object, e As System.EventArgs) Handles Cmd_DeleteGRU.Click
        Dim tempFile As String = File.IndexOfKey(Setting.EnvironmentID, "MESH_parameters_CLASS.ini")

        If File.ContainsKey(tempFile) = True Then
            SetBound("REMOVE", tempFile, "GRU_COUNT")
            Populate()
        End If
    End Sub

    ''' <summary>Handles Cmd_CONTROL.Click</summary>
    Private Sub Cmd_ControlFlag_Click(sender As System.Object, e As System.EventArgs) Handles Cmd_CONTROL.Click
        Dim tempList As New List(Of String)

        ' Each field key is tested against the button's Name with its last character dropped and
        ' "_" appended, and a key is kept if it contains that prefix anywhere.
        For Each Field As String In File.Field.Keys
            With Cmd_CONTROL.Name
                If Field.Contains(.Substring(0, .Length - 1) & "_") Then tempList.Add(Field)
            End With
        Next

        LoadFields(Cmd_CONTROL.Name, tempList, False)

    End Sub

    ''' <summary>Handles Cmd_OPTION.Click</summary>
    Private Sub Cmd_OptionFlag_Click(sender As System.Object, e As System.EventArgs) Handles Cmd_OPTION.Click
        Dim tempList As New List(Of String)

        ' Uses the same matching as the control flag handler, with this button's Name.
        For Each Field As String In File.Field.Keys
            With Cmd_OPTION.Name
                If Field.Contains(.Substring(0, .Length - 1) & "_") Then tempList.Add(Field)
            End With
        Next

        LoadFields(Cmd_OPTION.Name, tempList, False)

    End Sub

    ''' <summary>Handles Cmd_INDEP.Click</summary>
    Private Sub Cmd_GRUIndependent_Click(sender As System.Object, e As System.EventArgs) Handles Cmd_INDEP.Click
        Dim tempList As New List(Of String)

        ' Uses the same matching as the control flag handler, with this button's Name.
        For Each Field As String In File.Field.Keys
            With Cmd_INDEP.Name
                If Field.Contains(.Substring(0, .Length - 1) & "_") Then tempList.Add(Field)
            End With
        Next

        LoadFields(Cmd_INDEP.Name, tempList, False)
    End Sub

    Private Sub Cmd_GridOutput_Click(sender As System.Object, e As System.EventArgs) Handles Cmd_GRID.Click
        ' Dialog text comes from this message, so without it the handler does nothing.
        If Message.ContainsKey("00D05") = False Then Exit Sub 'The message must be attainble
        Dim tempSub As String = Cmd_GRID.Name

        ' The part of the Name up to and including ";" is the prefix searched for, so a Name
        ' without ";" cannot be used.
        If tempSub.IndexOf(";") = -1 Then Exit Sub 'ignored wrong size files
        Dim numberIndex As Integer = 0
        Dim number As Integer

        'access the file for information and store in varibles
        For Each Field As String In File.Field.Keys
            ' Only keys with the prefix and a "]" after their last "[" are read, and the digits
            ' between the last "[" and the first "]" give the point number; a key ending in
            ' "GRID_3[12]]" yields 12. When the loop ends, numberIndex holds the highest number
            ' found, or 0.
            If Field.Contains(tempSub.Substring(0, tempSub.IndexOf(";") + 1) & "GRID_") _
            And Field.IndexOf("]") > Field.LastIndexOf("[") Then
                Try
                    number = CInt(Field.Substring(Field.LastIndexOf("[") + 1, Field.IndexOf("]") - Field.LastIndexOf("[") - 1))
                    If number > numberIndex Then numberIndex = number
                Catch
                    ' Text that is not a number makes CInt throw, and that key is skipped.
                    Continue For
                End Try
            End If
        Next

        'Display a selection box
        Dim ChoiceList As New List(Of String)
        For CurrentNumber = 1 To numberIndex
            Dim tempItem As String = "Grid Point " & CurrentNumber.ToString

            ' When a GRID_3 entry exists for a point, its value is added in parentheses as a
            ' label, e.g. "Grid Point 2 (value)".
            If File.Field.ContainsKey(tempSub.Substring(0, tempSub.IndexOf(";") + 1) & "GRID_3[" & CurrentNumber.ToString & "]]") = True Then
                tempItem = tempItem & " (" & File.Field.Value(tempSub.Substring(0, tempSub.IndexOf(";") + 1) & "GRID_3[" & CurrentNumber.ToString & "]]") & ")"
            End If

            ChoiceList.Add(tempItem)
        Next

        ' If no grid points are found, the user is offered one. On yes, SetBound adds to the
        ' _COUNTX field under the Name up to ";" plus "]", and numberIndex becomes 1 so the new
        ' point loads at once. On no, numberIndex stays 0 and nothing loads.
        If ChoiceList.Count = 0 Then
            If CallYesNo("00M12", False, "") = True Then
                With Cmd_GRID
                    SetBound("ADD", .Name.Substring(0, .Name.IndexOf(";")) & "]", ReturnValue(.Name, True) & "_COUNTX")
                End With
                numberIndex = 1
            End If
        Else
            Using Choice As New ParaMESH_Choose
                With Choice
                    .Box_Message.Text = Message.List("00D05")
                    .Box_Choose.Items.AddRange(ChoiceList.ToArray)
                    .Opt_Save.Visible = False
                    ' The save option is hidden and the dialog is made 15 pixels shorter.
                    .Height = .Height - 15
                End With
                Choice.ShowDialog()
                numberIndex = Choice.Box_Choose.SelectedIndex + 1 'if the index was -1 then we get zero, non selection
            End Using
        End If

        If numberIndex > 0 Then
            'Since something has been selected, transfer the information
            Dim tempList As New List(Of String)
            For Each key In Store.Field_Value.Keys
                ' Keys here come from Store.Field_Value rather than File.Field, and the "[n]" test
                ' includes the closing bracket, so point 1 matches "[1]" but not "[12]".
                If key.Contains(Cmd_GRID.Name.Substring(0, Cmd_GRID.Name.Length - 1) & "_") _
                And key.Contains("[" & numberIndex.ToString & "]") Then tempList.Add(key)
            Next

            LoadFields(Cmd_GRID.Name, tempList, False)
        End If
    End Sub

    Private Sub Cmd_DependentGRU_Click(sender As System.Object, e As System.EventArgs) Handles Cmd_DEPEN.Click
        If Message.ContainsKey("00D06") = False Then Exit Sub 'The message must be attainble
        Dim tempSub As String = Cmd_DEPEN.Name

        If tempSub.IndexOf(";") = -1 Then Exit Sub 'ignored wrong size files
        Dim numberIndex As Integer = 0
        Dim number As Integer

        'access the file for information and store in varibles
        For Each Field As String In File.Field.Keys
            ' Scans the same way as the grid handler, but for DEPEN_ keys.
            If Field.Contains(tempSub.Substring(0, tempSub.IndexOf(";") + 1) & "DEPEN_") _
            And Field.IndexOf("]") > Field.LastIndexOf("[") Then
                Try
                    number = CInt(Field.Substring(Field.LastIndexOf("[") + 1, Field.IndexOf("]") - Field.LastIndexOf("[") - 1))
                    If number > numberIndex Then numberIndex = number
                Catch
                    Continue For
                End Try
            End If
        Next

        'Display a selection box
        Dim ChoiceList As New List(Of String)
        For CurrentNumber = 1 To numberIndex
            ChoiceList.Add("Grouped Response Unit (GRU) " & CurrentNumber.ToString)
        Next

        ' Unlike the grid handler, nothing is offered when no GRUs are found, and the click just
        ' ends.
        If ChoiceList.Count > 0 Then
            Dim Choice As New ParaMESH_Choose
            With Choice
                .Box_Message.Text = Message.List("00D06")
                .Box_Choose.Items.AddRange(ChoiceList.ToArray)
                .Opt_Save.Visible = False
                .Height = .Height - 15
            End With
            Choice.ShowDialog()

            With Choice.Box_Choose
                If .SelectedIndex > -1 Then
                    Dim tempList As New List(Of String)
                    For Each key In Store.Field_Value.Keys
                        ' Uses the same Store key filter as the grid handler, for the chosen GRU
                        ' number.
                        If key.Contains(Cmd_DEPEN.Name.Substring(0, Cmd_DEPEN.Name.Length - 1) & "_") _
                        And key.Contains("[" & (.SelectedIndex + 1).ToString & "]") Then tempList.Add(key)
                    Next

                    ' Unlike the other field handlers, this one passes True to LoadFields.
                    LoadFields(Cmd_DEPEN.Name, tempList, True)
                End If
            End With
        End If
    End Sub

#End Region

#Region "Menu Events"

    Private Sub Cmd_Continue_Click(sender As System.Object, e As System.EventArgs) Handles Cmd_Continue.Click
        ' Closing raises FormClosing, where StopClosing may cancel it if this is the last open
        ' form.
        Me.Close()
    End Sub

    Private Sub Cmd_Help_Click(sender As System.Object, e As System.EventArgs) Handles Cmd_Help.Click
        If Setting.ShowHelp Then ParaMESH_Help.Show()
        ' The help button is disabled after the first click, whether or not help was shown.
        Me.Cmd_Help.Enabled = False
    End Sub

    Private Sub Cmd_RunMESH_Click(sender As System.Object, e As System.EventArgs) Handles Cmd_RunMESH.Click
        ParaMESH_Instructions.RunMESH()
    End Sub

    Private Sub Cmd_SaveFiles_Click(sender As System.Object, e As System.EventArgs) Handles Cmd_SaveFiles.Click
        SaveFiles(False)
    End Sub

    Private Sub Cmd_ShowMore_Click(sender As System.Object, e As System.EventArgs) Handles Cmd_ShowMore.Click
        ' The panel's current visibility decides both its new state and the button caption.
        If Me.Pnl_ShowMore.Visible Then
            Me.Cmd_ShowMore.Text = "» Show More"
            Me.Pnl_ShowMore.Visible = False
        Else
            Me.Cmd_ShowMore.Text = "« Show Less"
            Me.Pnl_ShowMore.Visible = True
        End If
    End Sub

    Private Sub Cmd_Preference_Click(sender As System.Object, e As System.EventArgs) Handles Cmd_Preference.Click
        Using Preference As New ParaMESH_Preference
            Preference.ShowDialog()
        End Using
    End Sub

#End Region

End Class
