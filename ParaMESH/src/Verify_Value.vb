''' <summary>
''' Dialog that closes on Cmd_Continue, or when Opt_Ignore is checked and CallYesNo returns True;
''' otherwise the Opt_Ignore check is undone.
''' </summary>
Public Class Verify_Value
    Private Sub Cmd_Continue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cmd_Continue.Click
        Me.Close()
    End Sub

    ' If Ignore change handlers
    Private Sub Opt_Ignore_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Opt_Ignore.CheckedChanged
        With Opt_Ignore
            If .Checked Then
                If CallYesNo("00P04", True, "") Then
                    Me.Close()
                Else
                    ' Unchecking raises CheckedChanged again, but the Checked test above makes
                    ' that second pass do nothing.
                    .Checked = False
                End If
            End If
        End With
    End Sub
End Class
