Public Class ParaMESH_Fields
    ''' <summary>
    ''' After Add or Remove, the fields to list again: the rows still defined and the fields the
    ''' plug-in added. LoadFields opens the list anew with them when this dialog closes with Retry.
    ''' </summary>
    Public Fields As New List(Of String)

    ''' <summary>
    ''' Reloads only the boxes whose field is unmodified, as ParaMESH_Control.RefreshText does.
    ''' </summary>
    Public Sub RefreshText()
        For Each Obj_Row As Control In Panel.Controls
            For Each Obj_Control As Control In Obj_Row.Controls
                If TypeOf Obj_Control Is TextBox AndAlso File.Field.ContainsKey(Obj_Control.Name) Then
                    If File.Field.Modified(Obj_Control.Name) = False Then
                        Obj_Control.Text = ParaMESH_Utilities.SetValue("LOAD", CType(Obj_Control, TextBox), False)
                    End If
                End If
            Next
        Next
    End Sub

    ''' <summary>
    ''' The form's Name is the list's count key, for example "mesh_2[3;GRID_COUNTX]", so the file
    ''' key is "mesh_2[3]" and the plug-in's bound is "GRID_COUNTX".
    ''' </summary>
    Private Sub Cmd_Bound_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cmd_Add.Click, Cmd_Remove.Click
        Dim Str_List As String = Me.Name.Substring(0, Me.Name.IndexOf("_COUNT")) & "_"
        Dim Obj_Before As New List(Of String)(File.Field.Keys.Cast(Of String))
        SetBound(If(sender Is Cmd_Add, "ADD", "REMOVE"), Me.Name.Substring(0, Me.Name.IndexOf(";")) & "]", ReturnValue(Me.Name, True))
        For Each Obj_Row As Control In Panel.Controls
            If File.Field.ContainsKey(Obj_Row.Name) Then Fields.Add(Obj_Row.Name)
        Next
        For Each Str_Field As String In File.Field.Keys
            If Str_Field.Contains(Str_List) And Not Obj_Before.Contains(Str_Field) Then Fields.Add(Str_Field)
        Next
        Me.DialogResult = DialogResult.Retry
    End Sub

    Private Sub Cmd_Continue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cmd_Continue.Click
        Me.Close()
    End Sub
End Class
