''' <summary>
''' Job 3, the Developer view: each plug-in's panel from File.Developer.View, and a bound added
''' through SetBound as the right-click menu's Add bound does, after which the panel is rebuilt.
''' </summary>
Public Class DeveloperTests
    <Theory>
    <InlineData("mesh_2[2]", "mesh_2[2;WF_R2[1]]")>
    <InlineData("mesh_2[3]", "mesh_2[3;SIM_STARTYEAR]")>
    <InlineData("mesh_2[4]", "mesh_2[4;DEGLAT]")>
    <InlineData("mesh_2[5]", "mesh_2[5;SOIL_DEPTH1]")>
    Public Sub EachPlugInBuildsItsPanel(ByVal File_ID As String, ByVal Field_ID As String)
        Runnable.Start()
        Runnable.Read(Path.GetFullPath(Environment.Sample("mesh_2")))
        ParaMESH_IO.Developer.Load(File_ID)
        Dim Box As Control = ParaMESH_IO.Developer.Panels(File_ID).Controls(Field_ID)
        Assert.NotNull(Box)
        Assert.Equal(File.Field.Value(Field_ID), Box.Text)
    End Sub

    <Fact>
    Public Sub AddBoundRebuildsThePanelWithTheNewGridPoint()
        Runnable.Start()
        Runnable.Read(Path.GetFullPath(Environment.Sample("mesh_2")))
        SetBound("ADD", "mesh_2[3]", "GRID_COUNTX")
        ParaMESH_IO.Developer.Load("mesh_2[3]")
        Assert.NotNull(ParaMESH_IO.Developer.Panels("mesh_2[3]").Controls("mesh_2[3;GRID_1[1]]"))
    End Sub
End Class
