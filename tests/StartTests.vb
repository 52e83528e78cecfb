''' <summary>
''' The start: the configuration read, the definitions from the plug-ins and the sample read
''' into the stores, as MyApplication_Startup and CopySample run them; and Load Files, which reads
''' a folder again.
''' </summary>
Public Class StartTests
    <Fact>
    Public Sub ConfigurationDefinesTheEnvironmentItsFilesAndTheMessages()
        Runnable.Start(KeepMessages:=True)
        Assert.Equal("MESH", Environment.Name("mesh_2"))
        Assert.Equal("MESH_parameters_CLASS.ini", File.Name("mesh_2[4]"))
        Assert.Equal("mesh_2[2]", File.IndexOfKey("mesh_2", "MESH_parameters_hydrology.ini"))
        Assert.Equal("DLL", File.Format("mesh_2[3]"))
        Assert.True(IO.File.Exists(Environment.Verify("mesh_2")))
        Assert.Equal("Degrees Latitude", File.Parameter.Name("mesh_2[4;DEGLAT]"))
        Assert.True(Message.ContainsKey("00B18"))
        Assert.NotEqual("PLEASE WAIT...", Message.List("00D02").ToUpper)

        ' Settings that lost their END_FILE line are still read to their end, and an empty file is
        ' refused with a warning.
        Dim Settings As String() = IO.File.ReadAllLines("ParaMESH_IO.txt")
        Using Watch As System.Windows.Forms.Timer = OnDialog(Of ParaMESH_Warning)(Sub(Warning) Warning.Close())
            IO.File.WriteAllLines("ParaMESH_IO.txt", Settings.Take(Settings.Length - 1))
            File.Clear()
            ParaMESH_IO.Configuration.Start()
            ParaMESH_IO.Configuration.LoadEnvironments()
            Assert.Equal("MESH", Environment.Name("mesh_2"))
            IO.File.WriteAllText("ParaMESH_IO.txt", "")
            ParaMESH_IO.Configuration.Start()
        End Using
    End Sub

    <Fact>
    Public Sub SampleIsReadIntoTheStores()
        Runnable.Start()
        Runnable.Read(Path.GetFullPath(Environment.Sample("mesh_2")))
        Assert.Equal("Sample Basin", File.Field.Value("mesh_2[4;TITLE]"))
        Assert.Equal("Forest", File.Field.Value("mesh_2[4;GRU[2]]"))
        Assert.Equal("0.1", File.Field.Value("mesh_2[2;DEPEN_1[2]]"))
        Assert.Equal("2002", File.Field.Value("mesh_2[3;SIM_STOPYEAR]"))
        Assert.Equal("0.25", File.Field.Value("mesh_2[5;SOIL_DEPTH2]"))
    End Sub

    ''' <summary>
    ''' A plug-in that is missing is warned of, and the other files are still defined, read and
    ''' written; its window shows the message label.
    ''' </summary>
    <Fact>
    Public Sub MissingPlugInLeavesTheOtherFilesWorking()
        Runnable.Start()
        File.Source("mesh_2[3]") = "missing.dll"
        ParaMESH_IO.Configuration.StartDefinitions()
        Runnable.Read(Path.GetFullPath(Environment.Sample("mesh_2")))
        Assert.Equal("0.25", File.Field.Value("mesh_2[5;SOIL_DEPTH2]"))
        Runnable.Write(Runnable.NewDirectory())
        Assert.True(IO.File.Exists(Path.Combine(Setting.Directory, "MESH_input_soil_levels.txt")))
        ParaMESH_IO.Developer.Load("mesh_2[3]")
        Assert.IsType(Of Label)(ParaMESH_IO.Developer.Panels("mesh_2[3]").Controls(0))
    End Sub

    ''' <summary>
    ''' A default set through the right-click menu's Set as Default outlives Load Files.
    ''' </summary>
    <Fact>
    Public Sub LoadFilesKeepsADefaultSetAsDefault()
        Runnable.Start()
        Runnable.Read(Path.GetFullPath(Environment.Sample("mesh_2")))
        Message.Append("00P02")
        Message.Preference("00P02") = "True"
        SetValue("SETDEFAULT", New TextBox With {.Name = "mesh_2[4;ZRFM]", .Text = "7"})
        Runnable.Read(Path.GetFullPath(Environment.Sample("mesh_2")))
        Assert.Equal("7", File.Parameter.DefaultValue("mesh_2[4;ZRFM]"))
        Assert.Equal("2", File.Field.Value("mesh_2[4;ZRFM]"))
    End Sub
End Class
