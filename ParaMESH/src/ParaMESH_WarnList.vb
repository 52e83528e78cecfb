''' <summary>
''' Shows warnings as controls stacked in Panel1, lets the user show or hide each entry's detail
''' box, and closes when Continue is clicked.
''' </summary>
Public Class ParaMESH_WarnList
    Private Sub Opt_Details_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Opt_Details.CheckedChanged
        Dim Pos As Integer
        If Opt_Details.Checked Then
            Pos = 0
            For Each Item As Control In Panel1.Controls
                With Item
                    ' An entry holding a Box_Detail grows by 16 pixels to fit it; other entries
                    ' keep their height.
                    If .Controls.ContainsKey("Box_Detail") Then
                        .Height += 16
                        .Controls("Box_Detail").Visible = True
                    End If
                    ' Entries are restacked from the top, each starting where the previous one
                    ' ended.
                    .SetBounds(0, Pos, .Width, .Height)
                    Pos += .Height
                End With
            Next
        Else
            Pos = 0
            For Each Item As Control In Panel1.Controls
                With Item
                    If .Controls.ContainsKey("Box_Detail") Then
                        .Controls("Box_Detail").Visible = False
                        ' Shrinking by the same 16 pixels undoes the growth, so toggling on and
                        ' off restores the original heights.
                        .Height -= 16
                    End If
                    .SetBounds(0, Pos, .Width, .Height)
                    Pos += .Height
                End With
            Next
        End If
    End Sub

    Private Sub Cmd_Continue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cmd_Continue.Click
        Me.Close()
    End Sub
End Class
