' Keeps a developer editing form in step with the shared list ParaMESH_IO.Developer.Forms and with
' the File data it shows. Activation moves the form to the front of that list and closing removes
' it, so the list holds forms in most-recently-active order. Populate swaps in the panel prepared
' by ParaMESH_Instructions.LoadDeveloper for this form's name, and RefreshText later reloads that
' panel's unmodified text boxes.
Partial Public Class ParaMESH_Control

    Private Sub ParaMESH_Control_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        With ParaMESH_IO.Developer.Forms
            If .Contains(Me) = True Then
                .Remove(Me)
                .Insert(0, Me)
            End If
        End With
    End Sub

    Private Sub ParaMESH_Control_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Mono does not close owned forms, such as the tooltips, with their owner.
        For Each Owned As Form In Me.OwnedForms
            Owned.Close()
        Next
        With ParaMESH_IO.Developer.Forms
            If .Contains(Me) = True Then
                .Remove(Me)
            End If
            ' Index 0 is the most recently activated remaining form, because Activated keeps the
            ' active form first.
            If .Count > 0 Then
                .Item(0).Focus()
            End If
        End With
    End Sub

    Private Sub ParaMESH_Control_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Only the last open form consults StopClosing, whose result for the close reason decides
        ' whether the close is cancelled.
        If Application.OpenForms.Count = 1 Then
            e.Cancel = ParaMESH_Instructions.StopClosing(e.CloseReason)
        End If
    End Sub

    Private Sub ParaMESH_Control_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim _Menu As New ParaMESH_Menu
        Ext_TopFile.DropDown = _Menu.Ext_FileMenu
        Ext_TopOption.DropDown = _Menu.Ext_OptionMenu
        Ext_TopHelp.DropDown = _Menu.Ext_HelpMenu
    End Sub

    Public Sub RefreshText()
        If Me.Panel.Controls.ContainsKey("Pnl_File") Then
            For Each _Object In Me.Panel.Controls.Item("Pnl_File").Controls
                With TryCast(_Object, Control)
                    If TypeOf _Object Is TextBox Then
                        If File.Field.ContainsKey(.Name) Then
                            ' Modified boxes are skipped so a refresh never overwrites the user's
                            ' unsaved edits.
                            If File.Field.Modified(.Name) = False Then
                                .Text = ParaMESH_Utilities.SetValue("LOAD", _Object, False)
                            End If
                        End If
                    End If
                End With
            Next
        End If
    End Sub

    Public Sub Populate()
        With Me
            ' The form's Name doubles as its File key; a form whose name is not in File is left
            ' unchanged.
            If File.ContainsKey(.Name) = True Then
                Dim _sID As String = .Name
                ParaMESH_Instructions.LoadDeveloper(_sID)
                Try
                    With .Panel
                        If .Controls.ContainsKey("Pnl_File") Then
                            .Controls.RemoveByKey("Pnl_File")
                        End If
                        ' The old panel is removed first so only one child answers to the key
                        ' "Pnl_File"; any failure in this swap is reported as warning 00A33.
                        .Controls.Add(ParaMESH_IO.Developer.Panels.Item(_sID))
                    End With
                Catch ex As Exception
                    ParaMESH_Main.CallWarning("00A33", "ID: " & _sID)
                End Try
            End If
        End With
    End Sub
End Class
