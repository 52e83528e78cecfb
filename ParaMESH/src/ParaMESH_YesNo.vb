''' <summary>
''' Closes the form on either choice, but the yes path first sets Opt_Yes checked, so its state
''' afterward records the answer.
''' </summary>
Public Class ParaMESH_YesNo

    Private Sub Cmd_No_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cmd_No.Click
        Me.Close()
    End Sub

    Private Sub Opt_Yes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Opt_Yes.Click
        Opt_Yes.Checked = True
        Me.Close()
    End Sub

End Class
