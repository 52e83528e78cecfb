''' <summary>
''' Jobs 6 to 8: an ASCII-format file read and written from its FILE definition, the model run
''' by the program's Run MESH worker, and the Optimize plug-in called by the example.
''' </summary>
Public Class RunTests
    <Fact>
    Public Sub AsciiFileRoundTripsThroughItsDefinition()
        Runnable.Start()
        Dim Folder As String = Runnable.NewDirectory()
        IO.File.Copy("ParaMESH_IO.dll", Path.Combine(Folder, "ParaMESH_IO.dll"))
        Directory.CreateDirectory(Path.Combine(Folder, "user"))
        IO.File.WriteAllLines(Path.Combine(Folder, "ParaMESH_IO.txt"), {"CONFIGURATION_FILE:[PARAMESH]", "DEFINE:ENVIRONMENT[user;./user/user.txt]", "END_FILE"})
        IO.File.WriteAllLines(Path.Combine(Folder, "user", "user.txt"), {"CONFIGURATION_FILE:[ENVIRONMENT]", "ENVIRONMENT:NAME[Table]",
            "DEFINE:FILE[1;./user/table.txt]", "FILE:NAME[1;table.txt]", "FILE:FORMAT[1;ASCII]", "END_FILE"})
        ' Slot 1 a fixed-width title, slot 2 the number of rows of slot 3, and slot 3 a row of a
        ' delimited name and a fixed-width number, repeated.
        IO.File.WriteAllLines(Path.Combine(Folder, "user", "table.txt"), {"CONFIGURATION_FILE:[FILE]",
            "DEFINE:PARAMETER[TITLE]", "PARAMETER:NAME[TITLE;Title]",
            "DEFINE:PARAMETER[NAME]", "PARAMETER:NAME[NAME;Name]",
            "DEFINE:PARAMETER[X]", "PARAMETER:TYPE[X;Double]", "PARAMETER:MAXLENGTH[X;6]",
            "DEFINE:COLLECTION[1]", "DEFINE:FIELD[1_1]", "FIELD:PARAMETERID[1_1;1;TITLE]", "FIELD:PADRIGHT[1_1;10]", "FIELD:ENDLINE[1_1;True]",
            "DEFINE:COUNTER[2]", "COUNTER:COLLECTION[2;3]", "COUNTER:PADLEFT[2;4]", "COUNTER:TAIL[2; # rows]", "COUNTER:ENDLINE[2;True]",
            "DEFINE:COLLECTION[3]", "DEFINE:FIELD[3_1]", "FIELD:PARAMETERID[3_1;1;NAME]", "FIELD:LASTCHAR[3_1;,]",
            "DEFINE:FIELD[3_2]", "FIELD:PARAMETERID[3_2;1;X]", "FIELD:PADLEFT[3_2;6]", "FIELD:ENDLINE[3_2;True]", "END_FILE"})
        Dim Data As String() = {"Demo file ", "   2 # rows", "alpha,   1.5", "beta, -2.25"}
        Dim Work As String = Runnable.NewDirectory()
        IO.File.WriteAllLines(Path.Combine(Work, "table.txt"), Data)

        Directory.SetCurrentDirectory(Folder)
        File.Clear()
        ParaMESH_IO.Configuration.Start()
        ParaMESH_IO.Configuration.LoadEnvironments()
        Setting.EnvironmentID = "user"
        ParaMESH_IO.Configuration.StartDefinitions()
        Message.Clear()
        Setting.Directory = Work
        Runnable.Job("READ")
        Assert.Equal("alpha:beta", File.Field.Value("user[1;3_1]"))
        Assert.Equal("1.5:-2.25", File.Field.Value("user[1;3_2]"))

        Setting.Directory = Runnable.NewDirectory()
        Runnable.Job("WRITE")
        Assert.Equal(Data, IO.File.ReadAllLines(Path.Combine(Setting.Directory, "table.txt")))
    End Sub

    <Fact>
    Public Sub RunMeshStartsTheModelInTheWorkingFolder()
        Runnable.Start()
        Dim Work As String = Runnable.NewDirectory()
        For Each Name As String In Directory.GetFiles(Environment.Sample("mesh_2"))
            IO.File.Copy(Name, Path.Combine(Work, Path.GetFileName(Name)))
        Next
        IO.File.Copy(Path.Combine("stubs", Environment.Executable("mesh_2")), Path.Combine(Work, Environment.Executable("mesh_2")))
        Using Wait As New ParaMESH_Wait
            Wait.Ext_RunMESH.RunWorkerAsync(Work & "\" & Environment.Executable("mesh_2"))
            While Wait.Ext_RunMESH.IsBusy
                Application.DoEvents()
            End While
        End Using
        Dim Output As String = IO.File.ReadAllText(Path.Combine(Work, "MESH_output.txt"))
        Assert.Contains("Simulation start: year 2001, day 1", Output)
        Assert.Contains("GRUs: 2", Output)
    End Sub

    <Fact>
    Public Sub OptimizeExampleWritesTheEnvironmentAndFieldIntoOptimizeXml()
        Runnable.Start()
        OnDialog(Of Form)(Sub(Configure) Configure.Close())
        File.Clear()
        Dim Xml As New Xml.XmlDocument
        Xml.Load(OptimizeExample.Run(Runnable.NewDirectory(), "mesh_2[4;DRN[1]]"))
        Assert.Equal("MESH.exe", Xml.SelectSingleNode("/paramesh/system/environment/@executable").Value)
        Assert.Equal(4, Xml.SelectNodes("/paramesh/system/environment/file").Count)
        Assert.Equal("MESH_parameters_CLASS.ini", Xml.SelectSingleNode("//file[@id='mesh_2[4]']/@name").Value)
        Assert.NotNull(Xml.SelectSingleNode("/paramesh/optimize/var[@OP_FieldID='mesh_2[4;DRN[1]]']"))
    End Sub
End Class
