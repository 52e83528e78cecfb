''' <summary>
''' The Developer view: each plug-in's panel from File.Developer.View and its right-click
''' menu, a bound added through SetBound as the menu's Add bound does, and the menu's file items.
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

    ''' <summary>
    ''' A file window's panel comes through the Wait form's worker, as the chooser's Continue builds
    ''' it; its right-click menu opens on a box.
    ''' </summary>
    <Fact>
    Public Sub FileWindowMenuOpensOnItsBoxes()
        Runnable.Start()
        Runnable.Read(Path.GetFullPath(Environment.Sample("mesh_2")))
        Using Window As New ParaMESH_Control With {.Name = "mesh_2[5]"}
            Window.Show()
            Window.Populate()
            Dim Box As Control = Window.Panel.Controls("Pnl_File").Controls("mesh_2[5;SOIL_DEPTH1]")
            ' A right-click: the box's WM_CONTEXTMENU at a point of the box on the screen.
            Dim Click As Drawing.Point = Box.PointToScreen(New Drawing.Point(1, 1))
            Dim Right As System.Windows.Forms.Message = System.Windows.Forms.Message.Create(Box.Handle, &H7B, Box.Handle, New IntPtr(Click.Y << 16 Or Click.X))
            GetType(Control).GetMethod("WndProc", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Box, New Object() {Right})
            Application.DoEvents()
            Assert.True(Box.ContextMenuStrip.Visible)
            Assert.False(Box.ContextMenuStrip.InvokeRequired)
            Assert.False(Box.InvokeRequired)
            Box.ContextMenuStrip.Close()
        End Using
    End Sub

    ''' <summary>
    ''' A value that the verify list sets shows at once in the file window's box.
    ''' </summary>
    <Fact>
    Public Sub FileWindowShowsAValueTheListSets()
        Runnable.Start()
        Runnable.Read(Path.GetFullPath(Environment.Sample("mesh_2")))
        Using Window As New ParaMESH_Control With {.Name = "mesh_2[5]"}
            Window.Show()
            Window.Populate()
            OnDialog(Of Verify_Range)(Sub(List) AcceptOnly(List, "mesh_2[5;SOIL_DEPTH2]", "0.15"))
            Dim Boxes As Control = Window.Panel.Controls("Pnl_File")
            Boxes.Controls("mesh_2[5;SOIL_DEPTH1]").Text = "0.2"
            ParaMESH_Forms.On_KeyDown(Boxes.Controls("mesh_2[5;SOIL_DEPTH1]"), New KeyEventArgs(Keys.Enter))
            Assert.Equal("0.15", Boxes.Controls("mesh_2[5;SOIL_DEPTH2]").Text)
        End Using
    End Sub

    <Fact>
    Public Sub AddBoundRebuildsThePanelWithTheNewGridPoint()
        Runnable.Start()
        Runnable.Read(Path.GetFullPath(Environment.Sample("mesh_2")))
        SetBound("ADD", "mesh_2[3]", "GRID_COUNTX")
        ParaMESH_IO.Developer.Load("mesh_2[3]")
        Assert.NotNull(ParaMESH_IO.Developer.Panels("mesh_2[3]").Controls("mesh_2[3;GRID_1[1]]"))
    End Sub

    ''' <summary>
    ''' File > Open New Directory: the folder is chosen in ParaMESH_Load, the open windows close, and
    ''' the chooser offers every file again.
    ''' </summary>
    <Fact>
    Public Sub OpenNewDirectoryClosesTheWindowsAndOffersEveryFile()
        Runnable.Start(KeepMessages:=True)
        Runnable.Read(Path.GetFullPath(Environment.Sample("mesh_2")))
        Dim Window As New ParaMESH_Control With {.Name = "mesh_2[5]"}
        Window.Show()
        ParaMESH_IO.Developer.Forms.Add(Window)
        Dim Work As String = Path.GetFullPath(Environment.Sample("mesh_2"))
        OnDialog(Of ParaMESH_YesNo)(Sub(Session) Answer(Session, False))
        OnDialog(Of ParaMESH_Load)(
            Sub(Load)
                Load.Box_DirectoryList.Text = Work
                Load.Cmd_Continue.PerformClick()
            End Sub)
        Using Menu As New ParaMESH_Menu
            Menu.Ext_Open.PerformClick()
        End Using
        Dim Chooser As ParaMESH_Developer = Application.OpenForms.OfType(Of ParaMESH_Developer).Single()
        Assert.True(Window.IsDisposed)
        Assert.Equal(Work, Setting.Directory)
        Assert.Equal(4, Chooser.Box_Choose.Items.Count)
        OnDialog(Of ParaMESH_YesNo)(Sub(Restart) Answer(Restart, False))
        Chooser.Close()
    End Sub

    ''' <summary>
    ''' Save to another folder, cancelled in the folder dialog, keeps the working folder and saves
    ''' nothing.
    ''' </summary>
    <Fact>
    Public Sub SaveToAnotherFolderCancelledSavesNothing()
        Runnable.Start()
        Runnable.Read(Path.GetFullPath(Environment.Sample("mesh_2")))
        Dim Work As String = Runnable.NewDirectory()
        Setting.Directory = Work
        OnDialog(Of Form)(Sub(Browse) Browse.Close())
        Using Menu As New ParaMESH_Menu
            Menu.Ext_SaveAlternate.PerformClick()
        End Using
        Assert.Equal(Work, Setting.Directory)
        Assert.Empty(Directory.GetFiles(Work))
    End Sub

    ''' <summary>
    ''' A file window closed takes its tooltips with it, so that the program can end.
    ''' </summary>
    <Fact>
    Public Sub ClosingAFileWindowClosesItsTooltips()
        Runnable.Start()
        Using Window As New ParaMESH_Control, Tool As New ParaMESH_Tool
            Window.Show()
            Tool.Show(Window)
            Window.Close()
            Assert.True(Tool.IsDisposed)
        End Using
    End Sub

    ''' <summary>
    ''' Open in editor hands each file of the working folder to xdg-open with a "/" path; one that
    ''' opens nothing is told with 00A15. The xdg-open here notes its argument and fails.
    ''' </summary>
    <Fact>
    Public Sub OpenInEditorHandsTheFileToXdgOpenAndTellsAFailure()
        Runnable.Start(KeepMessages:=True)
        Dim Opener As String = Runnable.NewDirectory()
        IO.File.WriteAllText(Path.Combine(Opener, "xdg-open"), "#!/bin/sh" & vbLf & "echo ""$1"" > """ & Opener & "/opened""" & vbLf & "exit 3" & vbLf)
        Process.Start("chmod", "+x " & Path.Combine(Opener, "xdg-open")).WaitForExit()
        Dim Search As String = System.Environment.GetEnvironmentVariable("PATH")
        System.Environment.SetEnvironmentVariable("PATH", Opener & ":" & Search)
        Setting.Directory = Runnable.NewDirectory()
        IO.File.WriteAllText(Path.Combine(Setting.Directory, "MESH_parameters_CLASS.ini"), "")
        Dim Told As String = ""
        OnDialog(Of ParaMESH_Warning)(
            Sub(Warning)
                Told = Warning.Box_Message.Text
                Warning.Close()
            End Sub)
        Try
            ParaMESH_IO.Files.Open()
        Finally
            System.Environment.SetEnvironmentVariable("PATH", Search)
        End Try
        Assert.Equal(Setting.Directory & "/MESH_parameters_CLASS.ini", IO.File.ReadAllText(Path.Combine(Opener, "opened")).Trim())
        Assert.Equal(Message.List("00A15"), Told)
    End Sub
End Class
