Public Class ParaMESH_GRU
    ''' <summary>
    ''' The GRU number this form edits. SetGRU stores it before it binds the boxes.
    ''' </summary>
    Public GRU_Store As Integer

    Private Sub ParaMESH_GRU_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Populate()
    End Sub

    ''' <summary>
    ''' Loads every text box that SetGRU bound to a field, as ParaMESH_Classic.Populate does.
    ''' </summary>
    Public Sub Populate()
        For Each Obj_Control As Control In Me.Controls
            If TypeOf Obj_Control Is TextBox AndAlso File.Field.ContainsKey(Obj_Control.Name) Then
                Obj_Control.Text = ParaMESH_Utilities.SetValue("LOAD", CType(Obj_Control, TextBox), False)
            End If
        Next
    End Sub

    ''' <summary>
    ''' SetGRU names each parameter button with its parameter key, for example "mesh_2[4;FCAN]".
    ''' The button lists that parameter's fields of this GRU, "mesh_2[4;FCAN[2:1]]" and on.
    ''' </summary>
    Private Sub Cmd_Parameter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
        Cmd_FCAN.Click, Cmd_LNZ0.Click, Cmd_ALVC.Click, Cmd_ALIC.Click, Cmd_LAMX.Click, Cmd_LAMN.Click, Cmd_CMAS.Click, Cmd_ROOT.Click, Cmd_RSMN.Click, Cmd_QA50.Click, _
        Cmd_VPDA.Click, Cmd_VPDB.Click, Cmd_PSGA.Click, Cmd_PSGB.Click, Cmd_SAND.Click, Cmd_CLAY.Click, Cmd_ORGM.Click, Cmd_TBAR.Click, Cmd_THLQ.Click, Cmd_THIC.Click
        Dim Obj_List As New List(Of String)
        With CType(sender, Button).Name
            For Each Str_Field As String In File.Field.Keys
                If Str_Field.Contains(.Substring(0, .Length - 1) & "[" & GRU_Store.ToString & ":") Then Obj_List.Add(Str_Field)
            Next
        End With
        LoadFields(CType(sender, Button).Name, Obj_List, True)
    End Sub

    Private Sub Cmd_Continue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cmd_Continue.Click
        Me.Close()
    End Sub
End Class
