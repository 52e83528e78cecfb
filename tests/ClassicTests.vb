''' <summary>
''' The Classic view: the GRU grid's Add and Delete through SetBound and the plug-ins'
''' MoveBound and RemoveBound, the boxes and their tooltips, the list buttons' fields and the
''' list's own Add.
''' </summary>
Public Class ClassicTests
    <Fact>
    Public Sub AddGruAddsItsFieldsInBothFilesAndDeleteRemovesThem()
        Runnable.Start()
        Runnable.Read(Path.GetFullPath(Environment.Sample("mesh_2")))
        SetBound("ADD", "mesh_2[4]", "GRU_COUNT")
        Assert.True(File.Field.ContainsKey("mesh_2[4;DRN[3]]"))
        Assert.True(File.Field.ContainsKey("mesh_2[4;FCAN[3:5]]"))
        Assert.True(File.Field.ContainsKey("mesh_2[2;DEPEN_1[3]]"))

        ' Delete asks first (00B15), here answered by a saved preference, then which GRU to remove
        ' in the plug-in's chooser; the window below it is usable again afterwards.
        Message.Append("00B15")
        Message.Preference("00B15") = "True"
        Using Classic As New Form
            Classic.Show()
            RemoveGru(2)
            Assert.True(Classic.Enabled)
        End Using
        Assert.False(File.Field.ContainsKey("mesh_2[4;DRN[3]]"))
        Assert.True(File.Field.ContainsKey("mesh_2[4;DRN[2]]"))

        ' With twelve GRUs, the most allowed, deleting the first moves the others down.
        For Count As Integer = 3 To 12
            SetBound("ADD", "mesh_2[4]", "GRU_COUNT")
        Next
        RemoveGru(0)
        Assert.Equal("Forest", File.Field.Value("mesh_2[4;GRU[1]]"))
        Assert.False(File.Field.ContainsKey("mesh_2[4;DRN[12]]"))
    End Sub

    Private Shared Sub RemoveGru(ByVal Index As Integer)
        OnDialog(Of Form)(
            Sub(Choose)
                CType(Choose.Controls.Find("Box_Choose", True)(0), ComboBox).SelectedIndex = Index
                Choose.Controls.Find("Cmd_Panel", True)(0).Controls.OfType(Of Button).First().PerformClick()
            End Sub)
        SetBound("REMOVE", "mesh_2[4]", "GRU_COUNT")
    End Sub

    <Fact>
    Public Sub EditedGruValueIsWrittenToTheClassFile()
        Runnable.Start()
        Runnable.Read(Path.GetFullPath(Environment.Sample("mesh_2")))
        Dim Box As New TextBox With {.Name = "mesh_2[4;GRU[2]]", .Text = "Wetland"}
        Setting.Verify = False
        Assert.Equal("Wetland", SetValue("SAVE", Box))
        ' A double keeps its exponent, and one cut to the field's width is rounded.
        Assert.Equal("1.0E+20", SetValue("SAVE", New TextBox With {.Name = "mesh_2[2;DEPEN_1[1]]", .Text = "1E+20"}))
        Assert.Equal("2.0E-5", SetValue("SAVE", New TextBox With {.Name = "mesh_2[2;WF_R2[1]]", .Text = "0.0000199996"}))
        Dim Target As String = Runnable.NewDirectory()
        Setting.Directory = Target
        ParaMESH_IO.Files.DLL.Write("mesh_2[4]")
        Assert.Contains("05Wetland/FCAN/LAMX", IO.File.ReadAllText(Path.Combine(Target, "MESH_parameters_CLASS.ini")))
    End Sub

    ''' <summary>
    ''' Every Populate sets the form again; a box entered still shows one tooltip, gone when it is
    ''' left.
    ''' </summary>
    <Fact>
    Public Sub EnteredBoxShowsOneTooltipUntilItIsLeft()
        Runnable.Start()
        Runnable.Read(Path.GetFullPath(Environment.Sample("mesh_2")))
        Using Classic As New ParaMESH_Classic
            Classic.Show()
            Classic.Populate()
            Classic.Box_TITLE.Focus()
            Application.DoEvents()
            Assert.Equal(1, Application.OpenForms.OfType(Of ParaMESH_Tool).Count())
            Classic.Tab_MainControl.Focus()
            Application.DoEvents()
            Assert.Empty(Application.OpenForms.OfType(Of ParaMESH_Tool))
        End Using
    End Sub

    <Fact>
    Public Sub ListOpensUnderItsCountKeyAndItsAddListsTheNewPoint()
        Runnable.Start()
        Runnable.Read(Path.GetFullPath(Environment.Sample("mesh_2")))
        Dim Names As New List(Of String)
        Dim Rows As New List(Of String)
        OnDialog(Of ParaMESH_Fields)(
            Sub(Fields)
                Names.Add(Fields.Name)
                OnDialog(Of ParaMESH_Fields)(
                    Sub(Again)
                        Names.Add(Again.Name)
                        For Each Row As Control In Again.Panel.Controls
                            Rows.Add(Row.Name)
                        Next
                        Again.Close()
                    End Sub)
                Fields.Cmd_Add.PerformClick()
            End Sub)
        LoadFields("mesh_2[3;GRID]", New List(Of String), False)
        Assert.Equal({"mesh_2[3;GRID_COUNTX]", "mesh_2[3;GRID_COUNTX]"}, Names.ToArray())
        Assert.Equal({"mesh_2[3;GRID_1[1]]", "mesh_2[3;GRID_2[1]]", "mesh_2[3;GRID_3[1]]"}, Rows.ToArray())
        Assert.True(File.Field.ContainsKey("mesh_2[3;GRID_3[1]]"))
    End Sub
End Class
