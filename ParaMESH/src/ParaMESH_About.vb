''' <summary>
''' On load, fills the about box with the product name and version from the assembly information and
''' the administrator from Setting; Continue closes the form.
''' </summary>
Public Class ParaMESH_About
    Private Sub ParaMESH_About_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Box_Name.Text = My.Application.Info.ProductName
        Box_Version.Text = "Version " & My.Application.Info.Version.ToString
        Box_Admin.Text = "Administrator: " & Setting.Admin
    End Sub

    Private Sub Cmd_Continue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cmd_Continue.Click
        Me.Close()
    End Sub
End Class
