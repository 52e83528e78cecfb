''' <summary>
''' An ASCII-format file read, checked and written from its FILE definition, the model
''' run by the program's Run MESH, and the Optimize plug-in called by the example.
''' </summary>
Public Class RunTests
    <Fact>
    Public Sub AsciiFileRoundTripsThroughItsDefinitionAndItsCheckPassesTheValuesRead()
        Runnable.Start()
        ' An environment of its own whose one file, table.txt, begins with a header line.
        Directory.CreateDirectory("user")
        IO.File.WriteAllLines(Path.Combine("user", "user.txt"), {"CONFIGURATION_FILE:[ENVIRONMENT]", "ENVIRONMENT:NAME[Table]",
            "DEFINE:FILE[1;./user/table.txt]", "FILE:NAME[1;table.txt]", "FILE:FORMAT[1;ASCII]", "FILE:HEADER[1;# Table]", "END_FILE"})
        ' Slot 1 a fixed-width title with no MAXLENGTH, slot 2 the count, 0, of slot 3, which has no
        ' fields, slot 4 the number of rows of slot 5, both counts ended by a comma, and slot 5 a
        ' row of a delimited name and a fixed-width number, repeated; the first row follows the
        ' counts on their line.
        IO.File.WriteAllLines(Path.Combine("user", "table.txt"), {"CONFIGURATION_FILE:[FILE]",
            "DEFINE:PARAMETER[TITLE]", "PARAMETER:NAME[TITLE;Title]",
            "DEFINE:PARAMETER[NAME]", "PARAMETER:NAME[NAME;Name]",
            "DEFINE:PARAMETER[X]", "PARAMETER:TYPE[X;Double]", "PARAMETER:MAXLENGTH[X;6]",
            "DEFINE:COLLECTION[1]", "DEFINE:FIELD[1_1]", "FIELD:PARAMETERID[1_1;1;TITLE]", "FIELD:PADRIGHT[1_1;10]", "FIELD:ENDLINE[1_1;True]",
            "DEFINE:COUNTER[2]", "COUNTER:COLLECTION[2;3]", "COUNTER:LASTCHAR[2;,]", "DEFINE:COLLECTION[3]",
            "DEFINE:COUNTER[4]", "COUNTER:COLLECTION[4;5]", "COUNTER:LASTCHAR[4;,]",
            "DEFINE:COLLECTION[5]", "DEFINE:FIELD[5_1]", "FIELD:PARAMETERID[5_1;1;NAME]", "FIELD:LASTCHAR[5_1;,]",
            "DEFINE:FIELD[5_2]", "FIELD:PARAMETERID[5_2;1;X]", "FIELD:PADLEFT[5_2;6]", "FIELD:ENDLINE[5_2;True]", "END_FILE"})
        Dim Data As String() = {"# Table", "Demo file ", "0,2,alpha,   1.5", "beta, -2.25"}
        Dim Work As String = Runnable.NewDirectory()
        IO.File.WriteAllLines(Path.Combine(Work, "table.txt"), Data)

        Runnable.Start(Environment_ID:="user")
        Runnable.Read(Work)
        Assert.Equal("Demo file", File.Field.Value("user[1;1_1]"))
        Assert.Equal("alpha:beta", File.Field.Value("user[1;5_1]"))
        Assert.Equal("1.5:-2.25", File.Field.Value("user[1;5_2]"))

        ' Save Files checks every value read first: none is listed, and all are written back as read.
        Dim Listed As Boolean = False
        Using Watch As System.Windows.Forms.Timer = OnDialog(Of Form)(
            Sub(Dialog)
                Listed = True
                Dialog.Close()
            End Sub)
            ParaMESH_Verify.Verify(Store.Field_Value)
        End Using
        Assert.False(Listed)
        Runnable.Write(Runnable.NewDirectory())
        Assert.Equal(Data, IO.File.ReadAllLines(Path.Combine(Setting.Directory, "table.txt")))

        ' A file that another program holds open is left unread, and the values stay.
        Setting.Directory = Work
        Using Held As New FileStream(Path.Combine(Work, "table.txt"), FileMode.Open, FileAccess.Read, FileShare.None)
            ParaMESH_IO.Files.ASCII.Read("user", "user[1]")
        End Using
        Assert.Equal("Demo file", File.Field.Value("user[1;1_1]"))
    End Sub

    <Fact>
    Public Sub RunMeshSavesTheFilesAndStartsTheModelInTheWorkingFolder()
        Runnable.Start()
        Runnable.Read(Path.GetFullPath(Environment.Sample("mesh_2")))
        Setting.Directory = Runnable.NewDirectory()
        IO.File.Copy(Path.Combine("stubs", Environment.Executable("mesh_2")), Path.Combine(Setting.Directory, Environment.Executable("mesh_2")))
        Setting.Verify = False
        ParaMESH_Instructions.RunMESH()
        Assert.True(IO.File.Exists(Path.Combine(Setting.Directory, "MESH_parameters_CLASS.ini")))
        Assert.True(IO.File.Exists(Path.Combine(Setting.Directory, "MESH_output.txt")))
    End Sub

    <Fact>
    Public Sub OptimizeExampleWritesTheEnvironmentAndFieldIntoOptimizeXml()
        Runnable.Start()
        ' The example asks for the terms of use first, then the plug-in shows its dialog.
        Dim Run As Func(Of String, String) =
            Function(Field_ID)
                OnDialog(Of ParaMESH_YesNo)(
                    Sub(Terms)
                        OnDialog(Of Form)(Sub(Configure) Configure.Close())
                        Answer(Terms, True)
                    End Sub)
                File.Clear()
                Return OptimizeExample.Run(Runnable.NewDirectory(), Field_ID)
            End Function
        Dim Xml As New Xml.XmlDocument
        Xml.Load(Run("mesh_2[4;DRN[1]]"))
        Assert.Equal("MESH.exe", Xml.SelectSingleNode("/paramesh/system/environment/@executable").Value)
        Assert.Equal(4, Xml.SelectNodes("/paramesh/system/environment/file").Count)
        Assert.Equal("MESH_parameters_CLASS.ini", Xml.SelectSingleNode("//file[@id='mesh_2[4]']/@name").Value)
        Assert.NotNull(Xml.SelectSingleNode("/paramesh/optimize/var[@OP_FieldID='mesh_2[4;DRN[1]]']"))
        ' A field whose value lies above the bounds' 100, as the sample's longitude 255.2 does,
        ' opens the dialog with its bounds at 100.
        Xml.Load(Run("mesh_2[4;DEGLON]"))
        Assert.Equal("100", Xml.SelectSingleNode("//var[@OP_FieldID='mesh_2[4;DEGLON]']/@OP_Upper").Value)
    End Sub
End Class
