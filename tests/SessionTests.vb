''' <summary>
''' Sessions and settings: session.txt written and read back, the saved answers cleared in
''' the Preferences dialog, ParaMESH_IO.txt written on exit, and the checks of the start.
''' </summary>
Public Class SessionTests
    ''' <summary>
    ''' Round trip of a session: a title, DEGLAT's cleared verify flag and a ZRFM default of 7 are
    ''' saved. Fields are then cleared and the default is changed to 2 before loading, so each
    ''' assertion can only pass if the value came from the saved session.
    ''' </summary>
    <Fact>
    Public Sub SessionIsWrittenAndReadBackWithValuesFlagsAndDefaults()
        Runnable.Start()
        Runnable.Read(Path.GetFullPath(Environment.Sample("mesh_2")))
        File.Field.Value("mesh_2[4;TITLE]") = "Saved Basin"
        File.Field.Verify("mesh_2[4;DEGLAT]") = False
        File.Parameter.DefaultValue("mesh_2[4;ZRFM]") = "7"
        ' SaveSession runs only after Setting.Directory points at a fresh folder.
        Setting.Directory = Runnable.NewDirectory()
        ParaMESH_IO.Configuration.SaveSession()

        ' LOADSESSION clears the fields before it reads.
        File.Field.Clear()
        File.Parameter.DefaultValue("mesh_2[4;ZRFM]") = "2"
        ParaMESH_IO.Configuration.LoadSession()
        Assert.Equal("Saved Basin", File.Field.Value("mesh_2[4;TITLE]"))
        Assert.False(File.Field.Verify("mesh_2[4;DEGLAT]"))
        ' DEGLON was never changed, so its flag must still read True after loading.
        Assert.True(File.Field.Verify("mesh_2[4;DEGLON]"))
        Assert.Equal("mesh_2[4;GRU]", File.Field.ParameterID("mesh_2[4;GRU[2]]"))
        Assert.Equal("7", File.Parameter.DefaultValue("mesh_2[4;ZRFM]"))
    End Sub

    <Fact>
    Public Sub PreferencesClearASavedAnswerAndCloseWritesTheSettings()
        Runnable.Start()
        ' The message 00P07 gets a saved answer of False. Selecting index 0 and pressing Clear
        ' should leave that answer empty.
        Message.Append("00P07")
        Message.List("00P07") = "Load the sample files?"
        Message.Preference("00P07") = "False"
        Setting.Details = False
        Using Dialog As New ParaMESH_Preference
            Dialog.Show()
            Dialog.Box_Preference.SelectedIndex = 0
            Dialog.Cmd_Clear.PerformClick()
            Dialog.Close()
        End Using
        Assert.Equal("", Message.Preference("00P07"))

        ParaMESH_IO.Configuration.Close()
        Dim Written As String = IO.File.ReadAllText("ParaMESH_IO.txt")
        Assert.Contains("PARAMESH:DETAILS[False]", Written)
        Assert.DoesNotContain("00P07", Written)
        Assert.Contains("DEFINE:ENVIRONMENT[mesh_2;./mesh_2/mesh_2.txt]", Written)
    End Sub

    <Fact>
    Public Sub DecliningTheTermsStopsTheStartAndAcceptingThemIsRemembered()
        Runnable.Start(KeepMessages:=True)
        Message.Preference("00B18") = ""
        ' Declining the terms sets both Start and Save to False.
        OnDialog(Of ParaMESH_YesNo)(Sub(Terms) Answer(Terms, False))
        ParaMESH_Terms.CheckConsent()
        Assert.False(Setting.Start)
        Assert.False(Setting.Save)

        ' Start is reset so that the second check shows acceptance is stored as "True" under
        ' 00B18.
        Setting.Start = True
        OnDialog(Of ParaMESH_YesNo)(Sub(Terms) Answer(Terms, True))
        ParaMESH_Terms.CheckConsent()
        Assert.True(Setting.Start)
        Assert.Equal("True", Message.Preference("00B18"))
    End Sub

    <Fact>
    Public Sub VersionIsRecordedAndANewerRecordStopsTheStart()
        Runnable.Start()
        Setting.Version = "1.0.0.0"
        ParaMESH_Terms.CheckVersion()
        Assert.True(Setting.Start)
        Assert.Equal(GetType(ParaMESH_Terms).Assembly.GetName().Version.ToString, Setting.Version)

        Setting.Version = "99.0"
        ParaMESH_Terms.CheckVersion()
        Assert.False(Setting.Start)
    End Sub
End Class
