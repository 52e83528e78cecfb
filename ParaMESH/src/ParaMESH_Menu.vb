Public Class ParaMESH_Menu
    ''' <summary>
    ''' The text box the shared context menu was last opened on, set only when that menu opens.
    ''' Every click handler reads it, so it is Nothing until the context menu has been shown once,
    ''' and it keeps pointing at the last box after the menu closes.
    ''' </summary>
    Dim ActiveBox As Control

    Private Sub Ext_ContextMenu_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Ext_ContextMenu.Opening
        With Ext_ContextMenu
            ' Undo the previous merge first, or the bound and field items merged for the last text
            ' box would stay on the menu for this one. Mono's RevertMerge throws, with nothing merged
            ' or with a separator on the menu; the merged items then stay, and as Merge moves them
            ' out of their source, a second merge adds none twice.
            Try
                ToolStripManager.RevertMerge(Ext_ContextMenu)
            Catch ex As Exception
            End Try
            ' Only named text boxes get extra items. A box with TabStop off gets the bound menu;
            ' otherwise a box whose name is a key in File.Field gets the field menu. Because of
            ' the ElseIf, a box with TabStop off never gets the field menu, even when its name is
            ' also a field key.
            If (TypeOf (.SourceControl) Is TextBox) Then
                With .SourceControl
                    If (.Name.Length > 0) And (.TabStop = False) Then
                        ToolStripManager.Merge(Ext_BoundMenu, Ext_ContextMenu)
                    ElseIf (.Name.Length > 0) And File.Field.ContainsKey(.Name) Then
                        ToolStripManager.Merge(Ext_FieldMenu, Ext_ContextMenu)
                    End If
                End With
            End If
            ' ActiveBox is set even when the source control is not a text box, so the lookups
            ' below run on that control's name too.
            ActiveBox = .SourceControl
            ' A box with an empty backup value cannot be restored, so the Restore item is greyed
            ' out.
            If File.Field.BackupValue(ActiveBox.Name) = "" Then
                Ext_Restore.Enabled = False
            Else
                Ext_Restore.Enabled = True
            End If
            ' A colon in the backup value turns on Extended Restore. For example, a backup of
            ' "1:2" enables both restore items, "1" enables only Restore, and "" enables neither.
            If File.Field.BackupValue(ActiveBox.Name).Contains(":") Then
                Ext_ExtendedRestore.Enabled = True
            Else
                Ext_ExtendedRestore.Enabled = False
            End If
            ' The default is looked up in two steps, from the box name to a parameter ID through
            ' File.Field, then from that ID to its default through File.Parameter.
            If File.Parameter.DefaultValue(File.Field.ParameterID(ActiveBox.Name)) = "" Then
                Ext_Default.Enabled = False
            Else
                Ext_Default.Enabled = True
            End If
            ' Set Default needs the parameter ID to exist in File.Parameter, which is a separate
            ' test from whether a default value is stored.
            If File.Parameter.ContainsKey(File.Field.ParameterID(ActiveBox.Name)) Then
                Ext_SetDefault.Enabled = True
            Else
                Ext_SetDefault.Enabled = False
            End If
            ' Optimize is turned off every time this menu opens, whatever box it opened on.
            Ext_Optimize.Enabled = False
        End With
    End Sub

    Private Sub Ext_Restore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Ext_Restore.Click
        If TypeOf ActiveBox Is TextBox Then
            With CType(ActiveBox, TextBox)
                If .Name.Length > 0 Then
                    ' SetValue's return value replaces the box text. The last argument is False
                    ' here and True only in Extended Restore, which is what tells the two restore
                    ' modes apart.
                    .Text = SetValue("RESTORE", CType(ActiveBox, TextBox), False)
                End If
            End With
        End If
    End Sub

    Private Sub Ext_ExtendedRestore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Ext_ExtendedRestore.Click
        If TypeOf ActiveBox Is TextBox Then
            With CType(ActiveBox, TextBox)
                If .Name.Length > 0 Then
                    .Text = SetValue("RESTORE", CType(ActiveBox, TextBox), True)
                End If
            End With
        End If
    End Sub

    Private Sub Ext_Default_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Ext_Default.Click
        If TypeOf ActiveBox Is TextBox Then
            With CType(ActiveBox, TextBox)
                If .Name.Length > 0 Then
                    ' The same SetValue call as Restore, with the "DEFAULT" mode, so the box takes
                    ' whatever default SetValue returns.
                    .Text = SetValue("DEFAULT", CType(ActiveBox, TextBox), False)
                End If
            End With
        End If
    End Sub

    Private Sub Ext_SetDefault_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Ext_SetDefault.Click
        If TypeOf ActiveBox Is TextBox Then
            With CType(ActiveBox, TextBox)
                If .Name.Length > 0 Then
                    ' With the "SETDEFAULT" mode the box text is still overwritten by SetValue's
                    ' result.
                    .Text = SetValue("SETDEFAULT", CType(ActiveBox, TextBox), False)
                End If
            End With
        End If
    End Sub

    Private Sub Ext_Optimize_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Ext_Optimize.Click
        If TypeOf ActiveBox Is TextBox Then
            With CType(ActiveBox, TextBox)
                If .Name.Length > 0 Then
                    .Text = SetValue("OPTIMIZE", CType(ActiveBox, TextBox), False)
                End If
            End With
        End If
    End Sub

    Private Sub Ext_AddBound_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Ext_AddBound.Click
        ' Bound commands only run from a box on a ParaMESH_Control window, and the TabStop test
        ' below matches the one that merged the bound menu.
        If TypeOf ActiveBox Is TextBox And TypeOf ActiveBox.TopLevelControl Is ParaMESH_Control Then
            If (CType(ActiveBox, TextBox).Name.Length > 0) And (CType(ActiveBox, TextBox).TabStop = False) Then
                ' The environment name comes from the window title with its first 11 characters
                ' removed, the length of "ParaMESH - ". A title "ParaMESH - Basin" gives "Basin",
                ' which is then looked up among Setting.EnvironmentID. The title must be at least
                ' that long for Substring to succeed.
                Dim EnvironmentIndex As String = File.IndexOfKey(Setting.EnvironmentID, ActiveBox.TopLevelControl.Text.Substring("ParaMESH - ".Length))
                ' The bound change and the reload only happen when the looked-up index is a key of
                ' File.
                If File.ContainsKey(EnvironmentIndex) Then
                    SetBound("ADD", EnvironmentIndex, CType(ActiveBox, TextBox).Name)
                    ' After the bound changes, the developer data is reloaded and every open form
                    ' is repopulated, from the last form to the first, so they all show the new
                    ' bounds.
                    LoadDeveloper(EnvironmentIndex)
                    For Form As Integer = Developer.Forms.Count - 1 To 0 Step -1
                        Developer.Forms(Form).Populate()
                    Next
                End If
            End If
        End If
    End Sub

    Private Sub Ext_RemoveBound_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Ext_RemoveBound.Click
        If TypeOf ActiveBox Is TextBox And TypeOf ActiveBox.TopLevelControl Is ParaMESH_Control Then
            If (CType(ActiveBox, TextBox).Name.Length > 0) And (CType(ActiveBox, TextBox).TabStop = False) Then
                Dim EnvironmentIndex As String = File.IndexOfKey(Setting.EnvironmentID, ActiveBox.TopLevelControl.Text.Substring("ParaMESH - ".Length))
                If File.ContainsKey(EnvironmentIndex) Then
                    ' Mirrors Add Bound with the "REMOVE" mode; the same title parsing and reload
                    ' apply.
                    SetBound("REMOVE", EnvironmentIndex, CType(ActiveBox, TextBox).Name)
                    LoadDeveloper(EnvironmentIndex)
                    For Form As Integer = Developer.Forms.Count - 1 To 0 Step -1
                        Developer.Forms(Form).Populate()
                    Next
                End If
            End If
        End If
    End Sub

    Private Sub Ext_Save_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Ext_Save.Click
        SaveFiles(False)
    End Sub

    Private Sub Ext_SaveAlternate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Ext_SaveAlternate.Click
        ' A ParaMESH_Load instance is created only for its folder browser and is disposed when the
        ' Using block ends.
        Using DialogInstance As New ParaMESH_Load
            With DialogInstance.Ext_BrowseDirectory
                ' A "00F01" entry in Message, when present, replaces the built-in prompt text.
                If Message.ContainsKey("00F01") = False Then
                    .Description = "Browse to the directory where the parameter files will be saved."
                Else
                    .Description = Message.List("00F01")
                End If
                .RootFolder = System.Environment.SpecialFolder.Desktop
                .ShowNewFolderButton = True
                ' Cancel leaves the working directory as it was and saves nothing.
                If .ShowDialog() <> DialogResult.OK Then Exit Sub
                ' The chosen folder becomes the working directory before SaveFiles runs, so the
                ' files are written there.
                Setting.Directory = .SelectedPath
            End With
        End Using
        ' An empty path skips the save.
        If Setting.Directory.Length > 0 Then
            SaveFiles(False)
        End If
    End Sub

    Private Sub Ext_Editor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Ext_Editor.Click
        Files.Open()
    End Sub

    Private Sub Ext_Open_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Ext_Open.Click
        ' Because of AndAlso, the save prompt appears only when a working directory is set, and
        ' the session is saved only on Yes.
        If Setting.Directory.Length > 0 AndAlso CallYesNo("00B14", True, "Path: " & Setting.Directory) Then
            SaveSession()
        End If
        ' The directory is cleared whatever the answer, so nothing refers to the old one
        ' afterwards.
        Setting.Directory = ""
        ' The open windows leave Developer.Forms before ParaMESH_Developer is shown, as its Shown
        ' waits for that list to empty and Mono raises Shown inside Show. They close afterwards.
        Dim Closing As New List(Of ParaMESH_Control)(Developer.Forms)
        Developer.Forms.Clear()
        ParaMESH_Developer.Show()
        For Form As Integer = Closing.Count - 1 To 0 Step -1
            Closing(Form).Close()
        Next
    End Sub

    Private Sub Ext_Copy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Ext_Copy.Click
        If TypeOf ActiveBox Is TextBox Then
            With CType(ActiveBox, TextBox)
                If .Name.Length > 0 Then
                    ' With no selection the whole text is selected first, so Copy takes the entire
                    ' value of the box.
                    If .SelectedText = "" Then .SelectAll()
                    .Copy()
                End If
            End With
        End If
    End Sub

    Private Sub Ext_Paste_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Ext_Paste.Click
        If TypeOf ActiveBox Is TextBox Then
            With CType(ActiveBox, TextBox)
                If .Name.Length > 0 Then
                    ' In the same way, Paste with no selection replaces the entire contents of the
                    ' box rather than inserting at the caret.
                    If .SelectedText = "" Then .SelectAll()
                    .Paste()
                End If
            End With
        End If
    End Sub

    Private Sub Ext_SelectAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Ext_SelectAll.Click
        If TypeOf ActiveBox Is TextBox Then
            With CType(ActiveBox, TextBox)
                If .Name.Length > 0 Then
                    .SelectAll()
                End If
            End With
        End If
    End Sub

    Private Sub Ext_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Ext_Close.Click
        ' Closing the window that holds the box then closes every form left in Developer.Forms,
        ' from last to first.
        If TypeOf ActiveBox.TopLevelControl Is Form Then
            CType(ActiveBox.TopLevelControl, Form).Close()
            If Developer.Forms.Count > 0 Then
                For Form As Integer = Developer.Forms.Count - 1 To 0 Step -1
                    Developer.Forms(Form).Close()
                Next
            End If
        End If
    End Sub

    Private Sub Ext_RunMESH_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Ext_RunMESH.Click
        RunMESH()
    End Sub

    Private Sub Ext_OpenDeveloper_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Ext_OpenDeveloper.Click
        ParaMESH_Developer.Show()
    End Sub

    Private Sub Ext_Form_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Ext_Form.Click
        ' If no box has been seen yet, the switch runs only when the item sits on a
        ' ContextMenuStrip, using ParaMESH_Control as the current view.
        If IsNothing(ActiveBox) Then
            If TypeOf (sender) Is ToolStripMenuItem Then
                If TypeOf CType(sender, ToolStripMenuItem).Owner Is ContextMenuStrip Then
                    SwitchView(ParaMESH_Control)
                End If
            End If
        Else
            SwitchView(ActiveBox.TopLevelControl)
        End If
    End Sub

    Private Sub Ext_Help_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Ext_Help.Click
        ' The Help item also depends on Setting.ShowHelp; when that is off, a click does nothing
        ' even if the item is enabled.
        If Setting.ShowHelp Then
            ParaMESH_Help.Show()
        End If
    End Sub

    Private Sub Ext_Online_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Ext_Online.Click
        CallOpen("http://www.paramodel.example/")
    End Sub

    Private Sub Ext_About_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Ext_About.Click
        Using AboutInstance As New ParaMESH_About
            AboutInstance.ShowDialog()
        End Using
    End Sub

    Private Sub Ext_OptionMenu_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Ext_OptionMenu.Opening
        ' The executable is expected directly in the working directory, joined with a backslash.
        ' With an empty directory the path starts with "\".
        If System.IO.File.Exists(Setting.Directory & "\" & Environment.Executable(Setting.EnvironmentID)) Then
            Ext_RunMESH.Enabled = True
        Else
            Ext_RunMESH.Enabled = False
        End If
        ' The label and enabled state of the view switch follow the type of the window that holds
        ' ActiveBox: the developer window offers Classic View, the classic window offers Developer
        ' View, and any other window disables both items.
        If IsNothing(ActiveBox) Then
            If TypeOf (sender) Is ToolStripItem Then
                If CType(sender, ToolStripItem).Owner Is ContextMenuStrip Then
                    Ext_Form.Text = "Switch to Classic View"
                    Ext_Form.Enabled = True
                    Ext_OpenDeveloper.Enabled = True
                End If
            End If
        ElseIf TypeOf ActiveBox.TopLevelControl Is ParaMESH_Control Then
            Ext_Form.Text = "Switch to Classic View"
            Ext_Form.Enabled = True
            Ext_OpenDeveloper.Enabled = True
        ElseIf TypeOf ActiveBox.TopLevelControl Is ParaMESH_Classic Then
            Ext_Form.Text = "Switch to Developer View"
            Ext_Form.Enabled = True
            Ext_OpenDeveloper.Enabled = False
        Else
            Ext_Form.Enabled = False
            Ext_OpenDeveloper.Enabled = False
        End If
    End Sub

    Private Sub Ext_HelpMenu_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Ext_HelpMenu.Opening
        ' Help is enabled only when the help file named for the current environment exists.
        If System.IO.File.Exists(Environment.Help(Setting.EnvironmentID)) Then
            Ext_Help.Enabled = True
        Else
            Ext_Help.Enabled = False
        End If
    End Sub

    Private Sub Ext_FileMenu_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Ext_FileMenu.Opening
        ' Open is offered from the developer window, or before any box has been seen when the menu
        ' comes from a context strip. It is disabled from any other window.
        If IsNothing(ActiveBox) Then
            If TypeOf (sender) Is ToolStripItem Then
                If CType(sender, ToolStripItem).Owner Is ContextMenuStrip Then
                    Ext_Open.Enabled = True
                End If
            End If
        ElseIf TypeOf ActiveBox.TopLevelControl Is ParaMESH_Control Then
            Ext_Open.Enabled = True
        Else
            Ext_Open.Enabled = False
        End If
    End Sub

End Class
