''' <summary>
''' Closes itself when Cmd_Continue is clicked, with no further processing.
''' </summary>
Public Class ParaMESH_Choose

    Private Sub Cmd_Continue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cmd_Continue.Click
        Me.Close()
    End Sub
End Class
