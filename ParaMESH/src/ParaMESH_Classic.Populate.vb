' Fills the classic parameter form from the loaded settings. It first locks the tabs and the run,
' save and GRU buttons and empties the grid. Only when a working directory is set does it load
' each text box through ParaMESH_Utilities.SetValue, rebuild the GRU summary grid from keys in
' Store.Field_Value and File.Field, and unlock the controls that now have data behind them. The
' GRU count is the highest bracketed number found on matching keys, so grid rows are numbered 1 to
' that count. The form button passes the form to ParaMESH_Instructions.SwitchView.
Partial Public Class ParaMESH_Classic
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Can be called again: controls are reset to disabled and the grid emptied before anything is
    ''' loaded, so a repeat call neither stacks old rows nor leaves buttons enabled from an earlier
    ''' directory.
    ''' </summary>
    Public Sub Populate()

        'Set the Control
        Tab_MainControl.Enabled = False
        ' Everything starts disabled and later steps re-enable only what the loaded data supports,
        ' so with no directory set the form stays locked apart from help.
        Cmd_RunMESH.Enabled = False
        Cmd_SaveFiles.Enabled = False
        Cmd_AddGRU.Enabled = False
        Cmd_EditGRU.Enabled = False
        Cmd_DeleteGRU.Enabled = False
        ' The help button follows Setting.ShowHelp whether or not a directory is loaded.
        If Setting.ShowHelp = True Then
            Cmd_Help.Enabled = True
        Else
            Cmd_Help.Enabled = False
        End If

        'Clear the Data Grid
        With Grd_GRUSummary
            ' Starting from an empty grid keeps the loop counter iRows equal to the grid row index
            ' used by .Item below.
            .Rows.Clear()
            .Enabled = False
        End With

        'Reset
        ParaMESH_Forms.SetClassic(Me)

        'Load Information 
        If Setting.Directory.Length > 0 Then

            ' Each box takes the text that SetValue returns for the "LOAD" action on that box.
            Box_TITLE.Text = ParaMESH_Utilities.SetValue("LOAD", Box_TITLE, False)
            Box_NAME.Text = ParaMESH_Utilities.SetValue("LOAD", Box_NAME, False)
            Box_PLACE.Text = ParaMESH_Utilities.SetValue("LOAD", Box_PLACE, False)
            Box_DEGLAT.Text = ParaMESH_Utilities.SetValue("LOAD", Box_DEGLAT, False)
            Box_DEGLON.Text = ParaMESH_Utilities.SetValue("LOAD", Box_DEGLON, False)
            Box_ZRFM.Text = ParaMESH_Utilities.SetValue("LOAD", Box_ZRFM, False)
            Box_ZRFH.Text = ParaMESH_Utilities.SetValue("LOAD", Box_ZRFH, False)
            Box_ZBLD.Text = ParaMESH_Utilities.SetValue("LOAD", Box_ZBLD, False)
            Box_GC.Text = ParaMESH_Utilities.SetValue("LOAD", Box_GC, False)
            Box_ILW.Text = ParaMESH_Utilities.SetValue("LOAD", Box_ILW, False)
            Box_GRID.Text = ParaMESH_Utilities.SetValue("LOAD", Box_GRID, False)

            Box_MetStartHour.Text = ParaMESH_Utilities.SetValue("LOAD", Box_MetStartHour, False)
            Box_MetStartMin.Text = ParaMESH_Utilities.SetValue("LOAD", Box_MetStartMin, False)
            Box_MetStartDay.Text = ParaMESH_Utilities.SetValue("LOAD", Box_MetStartDay, False)
            Box_MetStartYear.Text = ParaMESH_Utilities.SetValue("LOAD", Box_MetStartYear, False)

            Box_SIM_STARTHOUR.Text = ParaMESH_Utilities.SetValue("LOAD", Box_SIM_STARTHOUR, False)
            Box_SIM_STARTMIN.Text = ParaMESH_Utilities.SetValue("LOAD", Box_SIM_STARTMIN, False)
            Box_SIM_STARTDAY.Text = ParaMESH_Utilities.SetValue("LOAD", Box_SIM_STARTDAY, False)
            Box_SIM_STARTYEAR.Text = ParaMESH_Utilities.SetValue("LOAD", Box_SIM_STARTYEAR, False)

            Box_SIM_STOPHOUR.Text = ParaMESH_Utilities.SetValue("LOAD", Box_SIM_STOPHOUR, False)
            Box_SIM_STOPMIN.Text = ParaMESH_Utilities.SetValue("LOAD", Box_SIM_STOPMIN, False)
            Box_SIM_STOPDAY.Text = ParaMESH_Utilities.SetValue("LOAD", Box_SIM_STOPDAY, False)
            Box_SIM_STOPYEAR.Text = ParaMESH_Utilities.SetValue("LOAD", Box_SIM_STOPYEAR, False)

            Box_DIRECTORY.Text = ParaMESH_Utilities.SetValue("LOAD", Box_DIRECTORY, False)
            Box_WF_R21.Text = ParaMESH_Utilities.SetValue("LOAD", Box_WF_R21, False)
            Box_WF_R22.Text = ParaMESH_Utilities.SetValue("LOAD", Box_WF_R22, False)
            Box_WF_R23.Text = ParaMESH_Utilities.SetValue("LOAD", Box_WF_R23, False)
            Box_WF_R24.Text = ParaMESH_Utilities.SetValue("LOAD", Box_WF_R24, False)
            Box_WF_R25.Text = ParaMESH_Utilities.SetValue("LOAD", Box_WF_R25, False)

            Box_SOIL_DEPTH1.Text = ParaMESH_Utilities.SetValue("LOAD", Box_SOIL_DEPTH1, False)
            Box_SOIL_DEPTH2.Text = ParaMESH_Utilities.SetValue("LOAD", Box_SOIL_DEPTH2, False)
            Box_SOIL_DEPTH3.Text = ParaMESH_Utilities.SetValue("LOAD", Box_SOIL_DEPTH3, False)
            Box_SOIL_DEPTH4.Text = ParaMESH_Utilities.SetValue("LOAD", Box_SOIL_DEPTH4, False)
            Box_SOIL_DEPTH5.Text = ParaMESH_Utilities.SetValue("LOAD", Box_SOIL_DEPTH5, False)
            Box_SOIL_DEPTH6.Text = ParaMESH_Utilities.SetValue("LOAD", Box_SOIL_DEPTH6, False)

            'Load Grid
            Dim _iNumberGRUs As Integer = 0
            ' sOldKey is the key File holds for the CLASS parameter file of the current
            ' environment; it is both the prefix that GRU keys are matched against and the
            ' template for each grid value key.
            Dim sOldKey As String = File.IndexOfKey(Setting.EnvironmentID, "MESH_parameters_CLASS.ini")
            For Each sKey As String In Store.Field_Value.Keys
                ' The last character of sOldKey is dropped before matching because GRU keys carry
                ' extra text inserted just before that character, as the Insert below shows, so
                ' only the leading part is shared.
                If sKey.Contains("DRN") And sKey.Contains(sOldKey.Substring(0, sOldKey.Length - 1)) Then
                    Try
                        Dim _iGRUNumber As Int32 = 0
                        With sKey
                            ' The GRU number is the text after the last "[" and before the first
                            ' "]"; a key ending in "[12]" with no earlier "]" gives 12. The
                            ' largest number seen becomes the count, so numbers 3, 1 and 7 give 7
                            ' rows even though some numbers are absent.
                            _iGRUNumber = Convert.ToInt32(.Substring(.LastIndexOf("[") + 1, .IndexOf("]") - .LastIndexOf("[") - 1))
                        End With
                        If _iGRUNumber > _iNumberGRUs Then
                            _iNumberGRUs = _iGRUNumber
                        End If
                    Catch ex As Exception
                        With sKey
                            ' Bracket text that is not an integer throws in the conversion above;
                            ' the key is reported with warning 00A27 and skipped, and the count
                            ' from the other keys stands.
                            ParaMESH_Main.CallWarning("00A27", "ID: " & sKey)
                        End With
                    End Try
                End If
            Next

            ' With a count of zero the loop body never runs, so the grid and all three GRU
            ' buttons, Add included, stay disabled.
            If File.ContainsKey(sOldKey) = True Then

                Dim iRows As Integer
                For iRows = 0 To _iNumberGRUs - 1
                    With Grd_GRUSummary
                        .Rows.Add()
                        .Item(0, iRows).Value = iRows + 1
                        ' Column 1 reads the value stored under sOldKey with ";GRU[n]" inserted
                        ' before its last character; row 0 uses ";GRU[1]", matching the 1-based
                        ' number shown in column 0.
                        .Item(1, iRows).Value = File.Field.Value(sOldKey.Insert(sOldKey.Length - 1, ";GRU[" & (iRows + 1).ToString() & "]"))
                        .Enabled = True
                    End With
                    Cmd_AddGRU.Enabled = True
                    Cmd_EditGRU.Enabled = True
                    Cmd_DeleteGRU.Enabled = True
                Next
            End If

            With Me
                .Tab_MainControl.Enabled = True
                .Cmd_SaveFiles.Enabled = True
                ' Run is enabled only when the environment's executable exists inside the working
                ' directory, the path being joined with a backslash; the tabs and save button are
                ' enabled whenever a directory is set.
                If IO.File.Exists(Setting.Directory & "\" & Environment.Executable(Setting.EnvironmentID)) Then
                    .Cmd_RunMESH.Enabled = True
                End If
            End With

        End If

    End Sub

    Private Sub Cmd_Form_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Cmd_Form.Click
        ParaMESH_Instructions.SwitchView(Me)
    End Sub

End Class
