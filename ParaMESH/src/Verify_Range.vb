Public Class Verify_Range

    'Close the form and continue
    Private Sub Cmd_Continue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cmd_Continue.Click
        ' The New Value and Ignore entries stay in Arr_CheckList; nothing is read here.
        Me.Close()
    End Sub

    'Ignore all errors except warnings
    Private Sub Cmd_IgnoreAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cmd_IgnoreAll.Click
        ' Nothing is marked unless the confirmation returns True.
        If CallYesNo("00P03", True, "") = False Then Exit Sub
        Dim Idx As Integer
        With Arr_CheckList
            For Idx = 0 To .Rows.Count - 1
                ' Rows whose error text contains "a warning" or "correct an error" count as
                ' warnings and are never marked here; keep this test in step with the one in
                ' Ext_Warnings_CheckedChanged.
                If .Item("Grd_Error", Idx).Value.ToString.Contains("a warning") = False And .Item("Grd_Error", Idx).Value.ToString.Contains("correct an error") = False Then  'Set all errors except warnings to ignore
                    .Item("Grd_Ignore", Idx).Value = True
                End If
            Next
        End With
    End Sub

    'Show each parameter error on startup
    Private Sub MaxCheckForm_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        With Arr_CheckList
            .Focus()
            ' The guard skips an empty list; otherwise the first New Value cell is selected for
            ' editing.
            If .RowCount > 0 Then .CurrentCell = .Item("Grd_NewValue", 0)
        End With
    End Sub

    'Specify whether warnings should be displayed
    Private Sub Ext_Warnings_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Ext_Warnings.CheckedChanged
        Dim Idx As Integer
        With Arr_CheckList
            For Idx = 0 To .Rows.Count - 1
                ' Only warning rows are hidden or shown; error rows always stay visible.
                If .Item("Grd_Error", Idx).Value.ToString.Contains("a warning") = True Or .Item("Grd_Error", Idx).Value.ToString.Contains("correct an error") = True Then
                    .Rows(Idx).Visible = Ext_Warnings.Checked
                End If
            Next
        End With
    End Sub

    'Specify whether parameter details should be displayed
    Private Sub Ext_Details_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Ext_Details.CheckedChanged
        With Ext_Details
            Bar_Detail.Visible = .Checked
            Lbl_Name.Visible = .Checked
            Box_Name.Visible = .Checked
            Lbl_Description.Visible = .Checked
            Box_Description.Visible = .Checked
            Lbl_Units.Visible = .Checked
            Box_Units.Visible = .Checked
            If .Checked Then Arr_CheckList_SelectionChanged(Arr_CheckList, System.EventArgs.Empty)
        End With
    End Sub

    'When user selects a parameter in the listbox, show details on that parameter at the bottom of the form
    Private Sub Arr_CheckList_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Arr_CheckList.SelectionChanged
        ' With details off, the labels are not refreshed, so they keep the last selection's text.
        ' The grid also raises this event while it is first shown, before any row is current.
        If Ext_Details.Checked = False Or IsNothing(Arr_CheckList.CurrentRow) Then Exit Sub
        Dim ParameterID As String = ""
        Dim BoxText As String
        With Arr_CheckList
            ' Grd_FieldID is a hidden column that holds the field key used to look up the
            ' parameter.
            ParameterID = Field.ParameterID(.Item("Grd_FieldID", .CurrentRow.Index).Value.ToString)
        End With
        BoxText = Parameter.Name(ParameterID)
        If BoxText.Length > 0 Then
            Lbl_Name.Visible = True
            With Box_Name
                .Text = BoxText
                .Visible = True
            End With
        Else
            Lbl_Name.Visible = False
            Box_Name.Visible = False
        End If
        BoxText = Parameter.Description(ParameterID)
        If BoxText.Length > 0 Then
            Lbl_Description.Visible = True
            With Box_Description
                .Text = BoxText
                .Visible = True
            End With
        Else
            Lbl_Description.Visible = False
            Box_Description.Visible = False
        End If
        BoxText = Parameter.Units(ParameterID)
        If BoxText.Length > 0 Then
            Lbl_Units.Visible = True
            With Box_Units
                .Text = BoxText
                .Visible = True
            End With
        Else
            Lbl_Units.Visible = False
            Box_Units.Visible = False
        End If
        ' The separator bar shows only when at least one of name, description or units is
        ' non-empty.
        If Box_Name.Visible = True Or Box_Description.Visible = True Or Box_Units.Visible = True Then
            Bar_Detail.Visible = True
        Else
            Bar_Detail.Visible = False
        End If
    End Sub

End Class
