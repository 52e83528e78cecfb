Public Class ParaMESH_Help
    ''' <summary>
    ''' Shows the help file of the selected environment. Start-up turns Setting.ShowHelp on only
    ''' when that file exists.
    ''' </summary>
    Private Sub ParaMESH_Help_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If IO.File.Exists(Environment.Help(Setting.EnvironmentID)) Then
            Box_Help.Text = IO.File.ReadAllText(Environment.Help(Setting.EnvironmentID))
        End If
        Box_Help.Select(0, 0)
    End Sub

    Private Sub Cmd_Continue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cmd_Continue.Click
        Me.Close()
    End Sub
End Class
