' Removes parameter entries from a set of parallel dictionaries that hold INI values together with
' their backup copies and their modified, optimize, verify and warning flags. It also handles
' removing one Grouped Response Unit (GRU) from a collection. RemoveValue deletes one composite
' key, built by BuildKey, from every dictionary. RemoveBound works out how many GRUs exist from
' the DRN entries and asks the user which one to remove when no index is given. It then invokes
' RemoveBound in an external HydrologyINI.dll, shifts the later GRUs down with MoveBound, and
' deletes the now surplus last slot field by field. ReturnKey shortens keys for matching, and the
' two event handlers end the modal dialogs that collect the user's choice.
Imports Microsoft
Imports System
Imports System.Collections.Generic
Imports System.Windows.Forms
Imports System.IO
Imports System.Reflection
Imports System.ComponentModel

Partial Public Class IO


#Region " INI Remove "

    ''' <summary>
    ''' Deletes one composite key from all seven dictionaries passed in. A dictionary that lacks the
    ''' key is skipped, so calling this on a slot that was never filled, or calling it twice, has no
    ''' effect. Obj_Count and Obj_Field default to -1 and are handed unchanged to BuildKey.
    ''' </summary>
    Public Sub RemoveValue(ByVal File_ID As String, ByVal Obj_ID As String, ByRef ParameterID As Dictionary(Of String, String), ByRef Value As Dictionary(Of String, String), ByRef BackupValue As Dictionary(Of String, String), ByRef Modified As Dictionary(Of String, Boolean), ByRef Optimize As Dictionary(Of String, Boolean), ByRef Verify As Dictionary(Of String, Boolean), ByRef ShowWarn As Dictionary(Of String, Boolean), Optional ByVal Obj_Count As Integer = -1, Optional ByVal Obj_Field As Integer = -1)
        Dim Key As String

        ' One key, built from the file, object, count and field, identifies the entry in every
        ' dictionary.
        Key = BuildKey(File_ID, Obj_ID, Obj_Count, Obj_Field)

        If ParameterID.ContainsKey(Key) = True Then
            ParameterID.Remove(Key)
        End If

        If Value.ContainsKey(Key) = True Then
            Value.Remove(Key)
        End If

        If BackupValue.ContainsKey(Key) = True Then
            BackupValue.Remove(Key)
        End If

        If Modified.ContainsKey(Key) = True Then
            Modified.Remove(Key)
        End If

        If Optimize.ContainsKey(Key) = True Then
            Optimize.Remove(Key)
        End If

        If Verify.ContainsKey(Key) = True Then
            Verify.Remove(Key)
        End If

        If ShowWarn.ContainsKey(Key) = True Then
            ShowWarn.Remove(Key)
        End If

    End Sub

    ''' <summary>
    ''' Returns the messages collected through SaveMessage. For any Obj_Key other than GRU_COUNT
    ''' (with or without ":STOP"), or when fewer than two GRUs are found, nothing is changed and the
    ''' list comes back empty. Obj_Remove is the index of the GRU to remove, or -1 to ask the user.
    ''' </summary>
    Public Function RemoveBound(ByVal File_ID As String, ByVal Obj_Key As String, ByRef ParameterID As Dictionary(Of String, String), ByRef Value As Dictionary(Of String, String), ByRef BackupValue As Dictionary(Of String, String), ByRef Modified As Dictionary(Of String, Boolean), ByRef Optimize As Dictionary(Of String, Boolean), ByRef Verify As Dictionary(Of String, Boolean), ByRef ShowWarn As Dictionary(Of String, Boolean), ByVal Name As Dictionary(Of String, String), ByVal DefaultValue As Dictionary(Of String, String), ByVal Obj_Remove As Integer) As List(Of SortedList)
        Dim Message As New List(Of SortedList)
        Dim Temp_Value As New Dictionary(Of String, String)
        Dim Temp_Name As New Dictionary(Of String, String)
        Dim GRU_COUNT As Integer = 0
        Dim Temp_Key As String
        Dim GRU_Number As Integer
        Dim GRU_Label As String
        Dim Index As Integer

        ' Copies the values whose key contains File_ID minus its last character into Temp_Value,
        ' stored under the short form from ReturnKey. For File_ID "mesh_2[2]" the match text is
        ' "mesh_2[2". File_ID must not be empty, and Add throws if two keys shorten to the same
        ' text.
        For Each Key As String In Value.Keys
            If Key.Contains(File_ID.Substring(0, File_ID.Length - 1)) = True Then
                Temp_Value.Add(Me.ReturnKey(File_ID, Key), Value(Key))
            End If
        Next

        For Each Key As String In Name.Keys
            If Key.Contains(File_ID.Substring(0, File_ID.Length - 1)) = True Then
                Temp_Name.Add(Me.ReturnKey(File_ID, Key), Name(Key))
            End If
        Next

        Temp_Key = Obj_Key

        ' A trailing ":STOP" is cut at the last colon, so "GRU_COUNT:STOP" still selects the GRU
        ' case. Obj_Key itself keeps the suffix, and that suffix later decides whether the
        ' external call is made.
        If Temp_Key.Contains(":STOP") = True Then
            Temp_Key = Temp_Key.Remove(Temp_Key.LastIndexOf(":"))
        End If

        Select Case Temp_Key
            Case Is = "GRU_COUNT"
                ' The GRU count is the largest number found in any short key containing "DRN",
                ' read between the first "[" and the last "]". With DRN[1], DRN[2] and DRN[3]
                ' present, the count is 3. Convert.ToInt32 throws if that text is not a whole
                ' number.
                For Each Key As String In Temp_Value.Keys
                    If Key.Contains("DRN") = True Then
                        GRU_Number = Convert.ToInt32(Key.Substring(Key.IndexOf("[") + 1, (Key.LastIndexOf("]") - Key.IndexOf("[")) - 1))
                        If GRU_Number > GRU_COUNT Then
                            GRU_COUNT = GRU_Number
                        End If
                    End If
                Next

                ' With one GRU or none, nothing is removed, so this path never takes the
                ' collection below one GRU.
                If GRU_COUNT > 1 Then
                    Dim GRU_Array As New List(Of String)
                    For Index = 1 To GRU_COUNT
                        ' Entry n of the list reads "GRU n", with the GRU[n] value added in
                        ' brackets when that value is not empty; list position 0 therefore shows
                        ' GRU 1.
                        GRU_Label = "GRU " & Index.ToString
                        If Temp_Value.ContainsKey("GRU[" & CStr(Index) & "]") = True Then
                            If Temp_Value("GRU[" & CStr(Index) & "]").Length > 0 Then
                                GRU_Label &= " (" & Temp_Value("GRU[" & CStr(Index) & "]") & ")"
                            End If
                        End If
                        GRU_Array.Add(GRU_Label)
                    Next

                    If GRU_Array.Count > 0 Then
                        If Obj_Remove = -1 Then
                            ' The ShowChoose form must contain a SplitContainer named "Container"
                            ' whose first panel holds a TableLayoutPanel "Top_Panel" with a
                            ' "Box_Message" label and a "Box_Choose" combo box. If any of these is
                            ' missing, the chain of lookups ends in an exception.
                            Dim Config As Form = Me.ShowChoose
                            Dim Selection_Box As ComboBox = New ComboBox
                            Dim Top_Panel As TableLayoutPanel = CType(CType(Config.Controls.Item("Container"), SplitContainer).Panel1.Controls.Item("Top_Panel"), TableLayoutPanel)

                            CType(Top_Panel.Controls.Item("Box_Message"), Label).Text = "Please select which Grouped Response Unit (GRU) to remove from the collection..."
                            Selection_Box = CType(Top_Panel.Controls.Item("Box_Choose"), ComboBox)

                            Selection_Box.Items.AddRange(GRU_Array.ToArray)

                            Config.ShowDialog()

                            ' SelectedIndex is read before Dispose, while the combo box is still
                            ' usable. It is -1 when the dialog closes with nothing chosen, and in
                            ' that case the block below is skipped and nothing is removed.
                            Obj_Remove = Selection_Box.SelectedIndex
                            Config.Dispose()
                            Config = Nothing
                        End If

                        ' From here on, GRU_COUNT is the number of GRUs that remain, and it is
                        ' also the count value of the surplus last slot deleted below.
                        GRU_COUNT -= 1

                        If Obj_Remove > -1 Then

                            ' The external call is made only for a key without ":STOP". The key
                            ' handed over, "DEPEN_COUNTX:STOP", already carries that marker, which
                            ' is the same marker that makes this method skip the call.
                            If Obj_Key.Contains(":STOP") = False Then
                                Try
                                    ' The library path is built from the current working
                                    ' directory, not the executable's folder, so a changed working
                                    ' directory makes LoadFrom fail. That failure is recorded as
                                    ' message 00A31, and the removal in this file still goes
                                    ' ahead.
                                    Dim oAssembly As System.Reflection.Assembly = System.Reflection.Assembly.LoadFrom(Directory.GetCurrentDirectory & "\mesh_2\subroutines\HydrologyINI.dll")
                                    Dim oType As Type = oAssembly.GetType("File.IO")

                                    If Not IsNothing(oType) Then
                                        Dim oMethodInfo As System.Reflection.MethodInfo = oType.GetMethod("RemoveBound")

                                        If Not IsNothing(oMethodInfo) Then
                                            ' A missing type or method is passed over without a
                                            ' message; only thrown exceptions are recorded.
                                            Dim oObj As Object = Activator.CreateInstance(oType)
                                            Dim Invoke_Result As List(Of SortedList)

                                            'Create array of arguments to be passed
                                            Dim Args(11) As Object
                                            ' The twelve arguments must match the external
                                            ' RemoveBound signature in count and order, otherwise
                                            ' Invoke throws and message 00A22 is recorded.
                                            Args(0) = "mesh_2[2]"
                                            Args(1) = "DEPEN_COUNTX:STOP"
                                            Args(2) = ParameterID
                                            Args(3) = Value
                                            Args(4) = BackupValue
                                            Args(5) = Modified
                                            Args(6) = Optimize
                                            Args(7) = Verify
                                            Args(8) = ShowWarn
                                            Args(9) = Name
                                            Args(10) = DefaultValue
                                            Args(11) = Obj_Remove

                                            'Invoke method by passing the arguments
                                            Try
                                                Invoke_Result = CType(oMethodInfo.Invoke(oObj, Args), List(Of SortedList))
                                            Catch ex As Exception
                                                ' An exception thrown inside the invoked method
                                                ' reaches this point wrapped in a
                                                ' TargetInvocationException, so ex.Message is the
                                                ' wrapper's generic text rather than the inner
                                                ' cause.
                                                Me.SaveMessage("00A22", "Calling: " & oAssembly.ManifestModule.Name & ", " & ex.Message, Message)
                                            End Try

                                        End If
                                    End If

                                Catch ex As Exception
                                    Me.SaveMessage("00A31", "Calling: HydrologyINI.dll, " & ex.Message, Message)
                                End Try
                                ' From here the marked key is what MoveBound receives.
                                Obj_Key &= ":STOP"
                            End If

                            ' Each GRU after the removed one moves down one place. With four GRUs
                            ' and Obj_Remove 1, GRU_COUNT is 3, so MoveBound runs from 2 to 1 and
                            ' then from 3 to 2, leaving the entries at count 3 for the removals
                            ' below. When the last GRU is chosen, the loop runs zero times.
                            For Index = Obj_Remove To GRU_COUNT - 1
                                Me.MoveBound(File_ID, Obj_Key, ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, Name, DefaultValue, Index + 1, Index)
                            Next

                            ' Every parameter is removed at count GRU_COUNT, using a fixed number
                            ' of fields per name. FCAN to ALIC have five fields (0 to 4), LAMX to
                            ' PSGB have four (0 to 3), and SAND, CLAY, ORGM, TBAR, THLQ and THIC
                            ' have three (0 to 2). The rest are removed with field -1. A parameter
                            ' that is not listed here keeps its last slot after a removal.
                            Me.RemoveValue(File_ID, "GRU", ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, GRU_COUNT, -1)

                            For Index = 0 To 4
                                Me.RemoveValue(File_ID, "FCAN", ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, GRU_COUNT, Index)
                            Next

                            For Index = 0 To 4
                                Me.RemoveValue(File_ID, "LNZ0", ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, GRU_COUNT, Index)
                            Next

                            For Index = 0 To 4
                                Me.RemoveValue(File_ID, "ALVC", ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, GRU_COUNT, Index)
                            Next

                            For Index = 0 To 4
                                Me.RemoveValue(File_ID, "ALIC", ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, GRU_COUNT, Index)
                            Next

                            For Index = 0 To 3
                                Me.RemoveValue(File_ID, "LAMX", ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, GRU_COUNT, Index)
                            Next

                            For Index = 0 To 3
                                Me.RemoveValue(File_ID, "LAMN", ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, GRU_COUNT, Index)
                            Next

                            For Index = 0 To 3
                                Me.RemoveValue(File_ID, "CMAS", ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, GRU_COUNT, Index)
                            Next

                            For Index = 0 To 3
                                Me.RemoveValue(File_ID, "ROOT", ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, GRU_COUNT, Index)
                            Next

                            For Index = 0 To 3
                                Me.RemoveValue(File_ID, "QA50", ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, GRU_COUNT, Index)
                            Next

                            For Index = 0 To 3
                                Me.RemoveValue(File_ID, "RSMN", ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, GRU_COUNT, Index)
                            Next

                            For Index = 0 To 3
                                Me.RemoveValue(File_ID, "VPDA", ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, GRU_COUNT, Index)
                            Next

                            For Index = 0 To 3
                                Me.RemoveValue(File_ID, "VPDB", ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, GRU_COUNT, Index)
                            Next

                            For Index = 0 To 3
                                Me.RemoveValue(File_ID, "PSGA", ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, GRU_COUNT, Index)
                            Next

                            For Index = 0 To 3
                                Me.RemoveValue(File_ID, "PSGB", ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, GRU_COUNT, Index)
                            Next

                            ' Single-valued parameters pass field -1, the same value RemoveValue
                            ' uses when no field is given.
                            Me.RemoveValue(File_ID, "DRN", ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, GRU_COUNT, -1)
                            Me.RemoveValue(File_ID, "SDEP", ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, GRU_COUNT, -1)
                            Me.RemoveValue(File_ID, "FARE", ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, GRU_COUNT, -1)
                            Me.RemoveValue(File_ID, "DDEN", ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, GRU_COUNT, -1)
                            Me.RemoveValue(File_ID, "XSLP", ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, GRU_COUNT, -1)
                            Me.RemoveValue(File_ID, "GRKF", ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, GRU_COUNT, -1)
                            Me.RemoveValue(File_ID, "WFSF", ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, GRU_COUNT, -1)
                            Me.RemoveValue(File_ID, "WFCI", ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, GRU_COUNT, -1)

                            For Index = 0 To 2
                                Me.RemoveValue(File_ID, "SAND", ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, GRU_COUNT, Index)
                            Next

                            For Index = 0 To 2
                                Me.RemoveValue(File_ID, "CLAY", ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, GRU_COUNT, Index)
                            Next

                            For Index = 0 To 2
                                Me.RemoveValue(File_ID, "ORGM", ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, GRU_COUNT, Index)
                            Next

                            For Index = 0 To 2
                                Me.RemoveValue(File_ID, "TBAR", ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, GRU_COUNT, Index)
                            Next

                            Me.RemoveValue(File_ID, "TCAN", ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, GRU_COUNT, -1)
                            Me.RemoveValue(File_ID, "TSNO", ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, GRU_COUNT, -1)
                            Me.RemoveValue(File_ID, "TPND", ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, GRU_COUNT, -1)

                            For Index = 0 To 2
                                Me.RemoveValue(File_ID, "THLQ", ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, GRU_COUNT, Index)
                            Next

                            For Index = 0 To 2
                                Me.RemoveValue(File_ID, "THIC", ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, GRU_COUNT, Index)
                            Next

                            Me.RemoveValue(File_ID, "ZPND", ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, GRU_COUNT, -1)
                            Me.RemoveValue(File_ID, "RCAN", ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, GRU_COUNT, -1)
                            Me.RemoveValue(File_ID, "SCAN", ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, GRU_COUNT, -1)
                            Me.RemoveValue(File_ID, "SNO", ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, GRU_COUNT, -1)
                            Me.RemoveValue(File_ID, "ALBS", ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, GRU_COUNT, -1)
                            Me.RemoveValue(File_ID, "RHOS", ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, GRU_COUNT, -1)
                            Me.RemoveValue(File_ID, "GRO", ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, GRU_COUNT, -1)

                        End If
                    Else
                        ' Message 00A30 is recorded when no GRU labels were built.
                        Me.SaveMessage("00A30", "", Message)
                    End If
                End If
        End Select

        ' The list holds whatever SaveMessage added above, in order, and is empty when nothing was
        ' recorded.
        Return Message

    End Function

#End Region

    ''' <summary>
    ''' Setting the top-level form's DialogResult ends a modal ShowDialog while leaving its controls
    ''' readable until the caller disposes it; under Mono, Hide would leave the owner disabled.
    ''' </summary>
    Public Sub On_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The cast expects the sender to be a control hosted on a Form; any other top-level
        ' control makes it throw.
        CType(CType(sender, Control).TopLevelControl, Form).DialogResult = DialogResult.OK
    End Sub

    ''' <summary>
    ''' Events from anything other than a CheckBox are ignored. On Yes the box is left checked and
    ''' the dialog ends. On No it is unchecked, so the removal is not carried out.
    ''' </summary>
    Public Sub On_Remove(ByVal sender As Object, ByVal e As System.EventArgs)
        If TypeOf sender Is CheckBox Then
            Dim Answer As MsgBoxResult = New MsgBoxResult
            Answer = MsgBox("The bounds cannot be recovered once they are removed.  Do you wish to continue?", MsgBoxStyle.YesNo, "ParaMESH")

            If Answer = MsgBoxResult.Yes Then
                Dim Dummy_Check As CheckBox = CType(sender, CheckBox)
                Dummy_Check.Checked = True
                CType(Dummy_Check.TopLevelControl, Form).DialogResult = DialogResult.OK
                Dummy_Check = Nothing
            Else
                CType(sender, CheckBox).Checked = False
            End If
        End If

    End Sub

    ''' <summary>
    ''' Returns the text between the first ";" and the last "]", with both characters left out. For
    ''' "P[2;DRN[3]]" that is "DRN[3]". A key lacking either character comes back unchanged. If the
    ''' ";" comes after the last "]", the computed length is negative and Substring throws.
    ''' </summary>
    Public Function ReturnKey(ByVal File_ID As String, ByRef Obj_ID As String) As String

        If Obj_ID.Contains(";") = True And Obj_ID.Contains("]") = True Then
            Return Obj_ID.Substring(Obj_ID.IndexOf(";") + 1, (Obj_ID.LastIndexOf("]") - Obj_ID.IndexOf(";")) - 1)
        Else
            Return Obj_ID
        End If

    End Function

End Class
