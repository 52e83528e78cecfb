''' <summary>
''' Every test runs in a copy of the runnable folder (out/), made once, as the program runs from
''' the folder that holds ParaMESH_IO.dll, ParaMESH_IO.txt and mesh_2. The stores are shared, so
''' the tests run one at a time.
''' </summary>
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>
Module Runnable
    Private Folder As String = ""
    Private Source As String = ""

    ''' <summary>
    ''' Starts the program's stores as MyApplication_Startup does: the configuration, the
    ''' environment, the terms of use (accepted here), and the definitions from the plug-ins. An
    ''' environment of a test's own, Environment_ID/Environment_ID.txt in the current folder, is
    ''' defined beside mesh_2. The message texts are dropped afterwards so that CallWarning and
    ''' CallYesNo show nothing.
    ''' </summary>
    Public Sub Start(Optional ByVal KeepMessages As Boolean = False, Optional ByVal Environment_ID As String = "mesh_2")
        If Folder = "" Then
            Source = AppDomain.CurrentDomain.BaseDirectory
            Do Until IO.File.Exists(Path.Combine(Source, "out", "ParaMESH.exe"))
                Source = Path.GetDirectoryName(Source.TrimEnd("/"c))
            Loop
            Source = Path.Combine(Source, "out")
            Folder = Path.Combine(Path.GetTempPath(), "ParaMESH.Tests." & Process.GetCurrentProcess().Id)
            For Each Item As String In Directory.GetFiles(Source, "*", SearchOption.AllDirectories)
                Dim Target As String = Folder & Item.Substring(Source.Length)
                Directory.CreateDirectory(Path.GetDirectoryName(Target))
                IO.File.Copy(Item, Target, True)
            Next
        End If
        Directory.SetCurrentDirectory(Folder)
        ' The shipped settings, as a test may have rewritten them through Configuration.Close.
        Dim Settings As New List(Of String)(IO.File.ReadAllLines(Path.Combine(Source, "..", "ParaMESH_IO", "run", "ParaMESH_IO.txt")))
        If Environment_ID <> "mesh_2" Then Settings.Insert(Settings.Count - 1, "DEFINE:ENVIRONMENT[" & Environment_ID & ";./" & Environment_ID & "/" & Environment_ID & ".txt]")
        IO.File.WriteAllLines("ParaMESH_IO.txt", Settings)
        File.Clear()
        ParaMESH_IO.Configuration.Start()
        ParaMESH_IO.Configuration.LoadEnvironments()
        Setting.EnvironmentID = Environment_ID
        OnDialog(Of ParaMESH_YesNo)(Sub(Terms) Answer(Terms, True))
        ParaMESH_Terms.CheckConsent()
        ParaMESH_IO.Configuration.StartDefinitions()
        If Not KeepMessages Then Message.Clear()
    End Sub

    ''' <summary>
    ''' Reads the files of a working directory through ParaMESH_Wait's READ job.
    ''' </summary>
    Public Sub Read(ByVal Folder As String)
        Setting.Directory = Folder
        Job("READ")
    End Sub

    ''' <summary>
    ''' Writes every file into a folder through ParaMESH_Wait's WRITE job.
    ''' </summary>
    Public Sub Write(ByVal Folder As String)
        Setting.Directory = Folder
        Job("WRITE")
    End Sub

    ''' <summary>
    ''' Runs a job of ParaMESH_Wait's file worker and waits for it, as ReadFiles and SaveFiles do;
    ''' a job still running after a minute fails the test.
    ''' </summary>
    Public Sub Job(ByVal Name As String)
        Using Wait As New ParaMESH_Wait
            Wait.Ext_File.RunWorkerAsync(Name)
            Dim Started As Date = Date.Now
            While Wait.Ext_File.IsBusy
                Assert.True(Date.Now < Started.AddMinutes(1), Name & " did not end")
                Application.DoEvents()
            End While
        End Using
    End Sub

    ''' <summary>
    ''' A new empty working directory.
    ''' </summary>
    Public Function NewDirectory() As String
        Dim Result As String = Path.Combine(Path.GetTempPath(), "ParaMESH.Tests." & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(Result)
        Return Result
    End Function
End Module

''' <summary>
''' Answers the next modal dialog of type T as a user would: a timer on the test's thread ticks
''' inside the dialog's own message loop, finds the newest visible form of that type and runs the
''' answer on it. Disposing the returned timer stops the wait for a dialog that need not come.
''' </summary>
Module Dialogs
    Public Function OnDialog(Of T As Form)(ByVal Answer As Action(Of T)) As System.Windows.Forms.Timer
        Dim Clock As New System.Windows.Forms.Timer With {.Interval = 50}
        AddHandler Clock.Tick,
            Sub()
                For Each Open As Form In Application.OpenForms.Cast(Of Form).Reverse()
                    If TypeOf Open Is T AndAlso Open.Visible Then
                        Clock.Stop()
                        Answer(CType(Open, T))
                        Exit For
                    End If
                Next
            End Sub
        Clock.Start()
        Return Clock
    End Function

    ''' <summary>
    ''' Answers the verify list: the one row of Field_ID takes New_Value, every other row is
    ''' ignored, and Continue closes the list.
    ''' </summary>
    Public Sub AcceptOnly(ByVal List As Verify_Range, ByVal Field_ID As String, ByVal New_Value As String)
        With List.Arr_CheckList
            For Row As Integer = 0 To .Rows.Count - 1
                Dim Accepted As Boolean = .Item("Grd_FieldID", Row).Value.ToString = Field_ID
                .Item("Grd_Ignore", Row).Value = Not Accepted
                If Accepted Then .Item("Grd_NewValue", Row).Value = New_Value
            Next
        End With
        List.Cmd_Continue.PerformClick()
    End Sub

    ''' <summary>
    ''' Answers a ParaMESH_YesNo question as its Yes and No buttons do.
    ''' </summary>
    Public Sub Answer(ByVal Question As ParaMESH_YesNo, ByVal Yes As Boolean)
        Question.Opt_Yes.Checked = Yes
        Question.Close()
    End Sub
End Module
