''' <summary>
''' Changes what the program keeps between runs: the setting flags and the answers saved through
''' "Save this preference." Each change takes effect at once; Configuration.Close writes them to
''' ParaMESH_IO.txt on exit.
''' </summary>
Public Class ParaMESH_Preference
    ''' <summary>
    ''' The message ID of each line of Box_Preference, in the same order.
    ''' </summary>
    Private Preference_ID As New List(Of String)

    Private Sub ParaMESH_Preference_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Opt_Verify.Checked = Setting.Verify
        Opt_Details.Checked = Setting.Details
        Opt_Save.Checked = Setting.Save
        Opt_ShowHelp.Checked = Setting.ShowHelp
        Opt_LogScript.Checked = Setting.LogScript
        For Each ID As String In Message.Keys
            If Message.Preference(ID) <> "" Then
                Preference_ID.Add(ID)
                Box_Preference.Items.Add(Message.List(ID) & "  (" & Message.Preference(ID) & ")")
            End If
        Next
    End Sub

    Private Sub Opt_Verify_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Opt_Verify.CheckedChanged
        Setting.Verify = Opt_Verify.Checked
    End Sub

    Private Sub Opt_Details_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Opt_Details.CheckedChanged
        Setting.Details = Opt_Details.Checked
    End Sub

    Private Sub Opt_Save_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Opt_Save.CheckedChanged
        Setting.Save = Opt_Save.Checked
    End Sub

    Private Sub Opt_ShowHelp_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Opt_ShowHelp.CheckedChanged
        Setting.ShowHelp = Opt_ShowHelp.Checked
    End Sub

    Private Sub Opt_LogScript_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Opt_LogScript.CheckedChanged
        Setting.LogScript = Opt_LogScript.Checked
    End Sub

    ''' <summary>
    ''' Clears the selected saved answer, so its question is asked again.
    ''' </summary>
    Private Sub Cmd_Clear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cmd_Clear.Click
        With Box_Preference
            If .SelectedIndex > -1 Then
                Message.Preference(Preference_ID(.SelectedIndex)) = ""
                Preference_ID.RemoveAt(.SelectedIndex)
                .Items.RemoveAt(.SelectedIndex)
            End If
        End With
    End Sub

    Private Sub Cmd_Continue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cmd_Continue.Click
        Me.Close()
    End Sub
End Class
