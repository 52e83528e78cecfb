' Runs the application's startup, shutdown and crash handling. Startup shows a wait box while a
' background worker configures the program. It then picks an environment, checks consent, loads
' definitions, offers to recover a crashed session or reopen a saved one, and chooses the main
' form from the view setting. The shared Setting.Start flag is checked after each stage, and
' startup returns as soon as it is False. The crash handler writes the session into the
' environment's restore folder, which is the folder the next startup inspects for session.txt.
Namespace My

    Partial Friend Class MyApplication

#Region "All"

        Private Sub MyApplication_Startup(ByVal sender As Object, ByVal e As Microsoft.VisualBasic.ApplicationServices.StartupEventArgs) Handles Me.Startup
            'Purpose: Loads the ParaMESH module and starts the application

            'Start Application
            Setting.Start = True

            'Configure Application
            Dim Box_Wait As New ParaMESH_Wait
            ' The wait box stays on screen while the worker runs. The DoEvents loop keeps the form
            ' repainting and holds startup here until the worker reports it is no longer busy.
            With Box_Wait
                .Box_Message.Text = "Please wait while ParaMESH is configured..."
                .Show()
                With .Ext_Configuration
                    .RunWorkerAsync("START")
                    While .IsBusy
                        My.Application.DoEvents()
                    End While
                End With
                .Close()
            End With
            ' Start is rechecked after each stage so that a stage that clears it stops startup
            ' here.
            If Setting.Start = False Then Exit Sub

            'Select environment
            If Environment.Count > 1 And Message.ContainsKey("00D01") = True Then
                SelectEnvironment()
            Else
                For Each Item In Environment.Keys
                    Setting.EnvironmentID = CStr(Item)
                    Exit For
                Next
            End If
            ' A blank environment ID at this point cannot be used, so startup is abandoned with
            ' warning 00A02.
            If Setting.EnvironmentID = "" Then
                CallWarning("00A02", "")
                Setting.Start = False
                Exit Sub
            End If

            'Check consent 
            ParaMESH_Terms.CheckConsent()
            If Setting.Start = False Then Exit Sub

            ' Help is enabled only when the environment's help file exists on disk.
            If System.IO.File.Exists(Environment.Help(Setting.EnvironmentID)) = True Then
                Setting.ShowHelp = True
            Else
                Setting.ShowHelp = False
            End If

            'Load definitions
            LoadDefinitions()
            If Setting.Start = False Then Exit Sub

            'Recover lost environment or continue
            Dim Found As Boolean = False
            ' A restore folder holding session.txt is what the crash handler leaves behind, so it
            ' marks an unfinished session from a previous run.
            If Environment.Restore(Setting.EnvironmentID).Length > 0 Then
                If System.IO.File.Exists(Environment.Restore(Setting.EnvironmentID) & "\session.txt") Then
                    ' LoadSession works from Setting.Directory, so that setting points at the
                    ' restore folder during the load and its earlier value is then put back. If
                    ' that value is blank, the user is asked for a working folder.
                    If CallYesNo("00B05", False, "") Then
                        Dim Temp As String = Setting.Directory
                        Setting.Directory = Environment.Restore(Setting.EnvironmentID)
                        LoadSession()
                        Setting.Directory = Temp
                        If Setting.Directory = "" Then
                            Using Box_Load As New ParaMESH_Load
                                With Box_Load.Ext_BrowseDirectory
                                    .Description = "The working directory could not be recovered.  Please select where the parameter files should be saved."
                                    .RootFolder = Global.System.Environment.SpecialFolder.Desktop
                                    .ShowDialog()
                                    Setting.Directory = .SelectedPath
                                End With
                            End Using
                        End If
                        Found = True
                    ElseIf CallYesNo("00B06", False, "") Then
                        Using Box_Load As New ParaMESH_Load
                            With Box_Load.Ext_BrowseDirectory
                                .Description = "Browse to the directory where ParaMESH will save the lost session." & _
                                    "  Any existing files may be overwritten."
                                .RootFolder = Global.System.Environment.SpecialFolder.Desktop
                                .ShowDialog()
                                If System.IO.Directory.Exists(.SelectedPath) = True Then
                                    My.Computer.FileSystem.CopyDirectory(Environment.Restore(Setting.EnvironmentID), .SelectedPath, True)
                                End If
                            End With
                        End Using
                    End If
                    ' The restore folder is deleted whichever answer was given, so a crashed
                    ' session is offered only once.
                    System.IO.Directory.Delete(Environment.Restore(Setting.EnvironmentID), True)
                End If
            End If
            If Setting.Start = False Then Exit Sub

            'Load session if possible
            If Found = False Then
                ' When nothing was recovered, a session.txt in the last working folder is offered.
                ' Declining it, or finding no file, clears Directory so the sample offer below can
                ' apply.
                If System.IO.File.Exists(Setting.Directory & "\session.txt") Then
                    If CallYesNo("00B02", True, "Path: " & Setting.Directory) = True Then
                        LoadSession()
                    Else
                        Setting.Directory = ""
                    End If
                Else
                    Setting.Directory = ""
                End If
                If Setting.Start = False Then Exit Sub

                'Copy sample if no previous session
                Dim Sample As String = Environment.Sample(Setting.EnvironmentID)
                ' A sample is offered only when there is no working folder and the environment
                ' names a sample folder that exists. For example, Name "X" with Version "2" gives
                ' the label "X (Version 2)", and an empty version leaves just "X".
                If Setting.Directory.Length = 0 And Sample.Length > 0 Then
                    If System.IO.Directory.Exists(Sample) = True Then
                        Dim Label As String = Environment.Name(Setting.EnvironmentID)
                        If Environment.Version(Setting.EnvironmentID).Length > 0 Then _
                            Label = Label & " (Version " & Environment.Version(Setting.EnvironmentID) & ")"
                        If CallYesNo("00P07", True, "Environment: " & Label) = True Then CopySample("")
                    End If
                End If
                If Setting.Start = False Then Exit Sub
            End If

            'View definitions
            If Message.Preference("00D02").Length = 0 Then
                Setting.View = "Developer (ASCII-based)"
                If Environment.Name(Setting.EnvironmentID).ToUpper = "MESH" And Message.List("00D02").ToUpper <> "PLEASE WAIT..." Then
                    Dim List As New Generic.List(Of String)
                    With List
                        .Add("Classic (Recommended, MESH Compatible)")
                        .Add("Developer (ASCII-based)")
                    End With
                    Setting.View = CallChooseList("00D02", List)
                End If
            Else
                Setting.View = Message.Preference("00D02")
            End If
            ' The view is matched by substring. Any other text raises warning 00A01 and falls back
            ' to the Developer form.
            If Setting.View.ToUpper.Contains("CLASSIC") = True Then
                MainForm = New ParaMESH_Classic
            ElseIf Setting.View.ToUpper.Contains("DEVELOPER") = True Then
                MainForm = New ParaMESH_Developer
            Else
                CallWarning("00A01", "")
                MainForm = New ParaMESH_Developer
            End If
            If Setting.Start = False Then Exit Sub
            'check version
            ParaMESH_Terms.CheckVersion()
            If Setting.Start = False Then Exit Sub

        End Sub

        Private Sub MyApplication_Shutdown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shutdown

            'Save session if requested
            If Setting.Save = True Then
                ' Closing work happens only when Save is set. The save prompt appears only if a
                ' working folder exists, while the CLOSE task runs whatever the answer.
                If Setting.Directory.Length > 0 Then If CallYesNo("00B14", True, "Path: " & Setting.Directory) Then SaveSession()

                Dim Box_Wait As New ParaMESH_Wait
                With Box_Wait
                    .Box_Message.Text = Message.List("00C05")
                    .Show()
                    With .Ext_Configuration
                        .RunWorkerAsync("CLOSE")
                        While .IsBusy
                            My.Application.DoEvents()
                        End While
                    End With
                    .Close()
                End With
            End If

        End Sub

#End Region

#Region "Errors"

        Private Sub MyApplication_UnhandledException(ByVal sender As Object, ByVal e As Microsoft.VisualBasic.ApplicationServices.UnhandledExceptionEventArgs) Handles Me.UnhandledException

            'Disable any active forms
            If MainForm IsNot Nothing Then MainForm.Enabled = False
            ' Clearing Save stops the Shutdown handler from prompting or running its CLOSE task
            ' after a crash.
            Setting.Save = False
            MsgBox("ParaMESH has experienced a critical error and must shut down.", MsgBoxStyle.Critical, "ParaMESH")

            ' Recovery is attempted only for a known environment. The restore folder is created if
            ' missing, and Directory is redirected to it before the SAVESESSION task so that the
            ' session lands where startup looks for it.
            If Environment.ContainsKey(Setting.EnvironmentID) = True Then
                'Create restore directory if needed
                If Environment.Restore(Setting.EnvironmentID).Length > 0 AndAlso System.IO.Directory.Exists(Environment.Restore(Setting.EnvironmentID)) = False Then _
                    System.IO.Directory.CreateDirectory(Environment.Restore(Setting.EnvironmentID))

                'Save session if possible
                If Environment.Restore(Setting.EnvironmentID).Length > 0 Then
                    Setting.Directory = Environment.Restore(Setting.EnvironmentID)
                    If Setting.Directory.Length > 0 Then
                        Dim Box_Wait As New ParaMESH_Wait
                        With Box_Wait
                            .Box_Message.Text = "Please wait while ParaMESH attempts to recover your session..."
                            .Show()
                            With .Ext_Configuration
                                .RunWorkerAsync("SAVESESSION")
                                While .IsBusy
                                    My.Application.DoEvents()
                                End While
                            End With
                            .Close()
                        End With
                    End If
                End If
            End If

            'Close ParaMESH
            Call CallRestart()
            ' OpenForms is copied to an array first, because closing a form removes it from that
            ' collection and would break enumeration over the live collection.
            For Each Item As Windows.Forms.Form In My.Application.OpenForms.Cast(Of Windows.Forms.Form)().ToArray()
                Item.Close()
            Next

        End Sub

#End Region

    End Class
End Namespace
