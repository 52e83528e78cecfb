''' <summary>
''' Runs a dialog whose Opt_Details toggle shows Box_Details and grows the form 20 pixels, then
''' hides it and shrinks by the same 20 so the height returns; Cmd_Continue closes it.
''' </summary>
Public Class ParaMESH_Warning

    Private Sub Opt_Details_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Opt_Details.CheckedChanged

        If Opt_Details.Checked = True Then
            Box_Details.Visible = True
            Me.Height = Me.Height + 20
        Else
            Box_Details.Visible = False
            Me.Height = Me.Height - 20
        End If
    End Sub

    Private Sub Cmd_Continue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cmd_Continue.Click
        Me.Close()
    End Sub

End Class
