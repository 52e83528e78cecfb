''' <summary>
''' Runs the program's long tasks on background workers, and each worker's DoWork handler picks its
''' action from the string passed as the work argument. The actions are configuration start, session
''' load and save, and close; reading or writing every file of the current environment; verifying
''' stored field values; loading a developer panel; and launching an external program and waiting
''' for it to exit. The closing handler reads every worker's IsBusy flag, so a close by the user
''' while any job runs must be confirmed first.
''' </summary>
Public Class ParaMESH_Wait
    Private Sub ParaMESH_Wait_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Only closes started by the user are checked. If the user confirms, a warning is shown
        ' and the form still closes while workers run; otherwise the close is cancelled.
        If e.CloseReason = System.Windows.Forms.CloseReason.UserClosing And _
        (Ext_Configuration.IsBusy Or Ext_Developer.IsBusy Or Ext_File.IsBusy Or Ext_Verify.IsBusy Or Ext_RunMESH.IsBusy) Then
            If ParaMESH_Main.CallYesNo("00B13", False, "") Then
                ParaMESH_Main.CallWarning("00A16", "")
            Else
                e.Cancel = True
            End If
        End If
    End Sub
    Private Sub Ext_Configuration_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles Ext_Configuration.DoWork
        ' An argument matching no case does nothing, and the worker simply completes.
        Select Case e.Argument.ToString
            Case "START"
                ParaMESH_IO.Configuration.Start()
                ParaMESH_IO.Configuration.LoadEnvironments()
            Case "STARTDEFINITIONS"
                ParaMESH_IO.Configuration.StartDefinitions()
            Case "LOADSESSION"
                ' Fields are emptied before the session loads, so no value from the previous
                ' session survives.
                File.Field.Clear()
                ParaMESH_IO.Configuration.LoadSession()
            Case "SAVESESSION"
                ParaMESH_IO.Configuration.SaveSession()
            Case "CLOSE"
                ParaMESH_IO.Configuration.Close()
        End Select
    End Sub
    Private Sub Ext_File_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles Ext_File.DoWork
        Dim Name As String
        Select Case e.Argument.ToString
            Case "READ"
                File.Field.Clear()
                ' Only files of the current environment are handled. Each gets its defaults loaded
                ' before its reader fills it, and the upper-cased format picks the ASCII or DLL
                ' reader; any other format keeps just the defaults.
                For Each Name In File.Keys
                    If File.EnvironmentID(Name) = Setting.EnvironmentID Then
                        ParaMESH_IO.Configuration.LoadDefault(Name)
                        Select Case File.Format(Name).ToUpper
                            Case "ASCII"
                                ParaMESH_IO.Files.ASCII.Read(Setting.EnvironmentID, Name)
                            Case "DLL"
                                ParaMESH_IO.Files.DLL.Read(Name)
                        End Select
                    End If
                Next
            Case "WRITE"
                ' Writing mirrors reading but neither clears fields nor loads defaults.
                For Each Name In File.Keys
                    If File.EnvironmentID(Name) = Setting.EnvironmentID Then
                        Select Case File.Format(Name).ToUpper
                            Case "ASCII"
                                ParaMESH_IO.Files.ASCII.Write(Setting.EnvironmentID, Name)
                            Case "DLL"
                                ParaMESH_IO.Files.DLL.Write(Name)
                        End Select
                    End If
                Next
        End Select
    End Sub
    Private Sub Ext_Verify_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles Ext_Verify.DoWork
        Select Case e.Argument.ToString
            Case "ALL"
                ' With the Verify setting off, the job finishes at once without checking anything.
                If Setting.Verify Then ParaMESH_Verify.Verify(Store.Field_Value)
        End Select
    End Sub
    Private Sub Ext_Developer_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles Ext_Developer.DoWork
        ' A Nothing argument or a name missing from File is ignored. The panel is built on this
        ' form's thread, as Mono never shows a context menu made on the worker's.
        If Not IsNothing(e.Argument) Then If File.ContainsKey(e.Argument.ToString) Then Me.Invoke(Sub() ParaMESH_IO.Developer.Load(e.Argument.ToString))
    End Sub
    Private Sub Ext_RunMESH_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles Ext_RunMESH.DoWork
        ' A path that does not exist is skipped with no message.
        If IO.File.Exists(e.Argument.ToString) Then
            Try
                Using AppDetails As New Process
                With AppDetails
                    With .StartInfo
                        ' Started by its full path with its own folder as working directory, so
                        ' it runs from that folder.
                        .FileName = e.Argument.ToString
                        .WindowStyle = ProcessWindowStyle.Maximized
                        .WorkingDirectory = IO.Path.GetDirectoryName(e.Argument.ToString)
                    End With
                    .Start()
                    ' Polling until exit, while pumping messages, keeps this worker busy for the
                    ' program's whole run, so the close guard covers it.
                    Do While AppDetails.HasExited = False
                        System.Windows.Forms.Application.DoEvents()
                    Loop
                End With
                End Using
            Catch ex As Exception
                ' Any failure is reported with the program's file name and the exception message
                ' rather than rethrown.
                ParaMESH_Main.CallWarning("00A34", IO.Path.GetFileName(e.Argument.ToString) & ": " & ex.Message)
            End Try
        End If
    End Sub
End Class
