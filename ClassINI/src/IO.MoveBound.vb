' Adds or moves one grouped response unit (GRU) in a keyed parameter store, one slot at a time.
' MoveBound first copies this file's entries out of Value into a local snapshot keyed through
' ReturnKey. For the object key GRU_COUNT it then finds the highest DRN index, may call MoveBound
' in an external HydrologyINI.dll through reflection, and writes every per-unit parameter through
' SaveValue. Each value is copied from slot Source where one exists, or filled from the default.
' The store dictionaries go ByRef to both SaveValue and the external method, so both edit the same
' shared state, while every read comes from the snapshot. Outcomes and failures come back as
' SaveMessage entries in the returned list.
Partial Public Class IO
    ''' <summary>
    ''' Target = -1 adds a unit after the last one, and Target &gt;= 0 rewrites slot Target from
    ''' slot Source. Source is zero-based against the one-based bracketed keys. An Obj_Key ending in
    ''' ":STOP" runs the same branch but skips the nested DLL call. The returned list is created
    ''' locally and returned in all cases, so callers get an empty list rather than Nothing when
    ''' nothing was reported.
    ''' </summary>
    Public Function MoveBound(ByVal File_ID As String, ByVal Obj_Key As String, _
                              ByRef ParameterID As Dictionary(Of String, String), ByRef Value As Dictionary(Of String, String), ByRef BackupValue As Dictionary(Of String, String), ByRef Modified As Dictionary(Of String, Boolean), _
                              ByRef Optimize As Dictionary(Of String, Boolean), ByRef Verify As Dictionary(Of String, Boolean), ByRef ShowWarn As Dictionary(Of String, Boolean), _
                              ByVal Name As Dictionary(Of String, String), ByVal DefaultValue As Dictionary(Of String, String), ByVal Source As Integer, ByVal Target As Integer) As List(Of SortedList)
        ' Collects this method's own messages and, in call order, any messages returned by the
        ' nested DLL call.
        Dim Messages As New List(Of SortedList)
        ' Values is a new dictionary filled before any SaveValue call, so the writes to Value
        ' below do not change what later lookups read. When a unit is moved, every source entry is
        ' still read with its value from before the move began.
        Dim Values As New Dictionary(Of String, String)
        Dim Names As New Dictionary(Of String, String)
        Dim Count_File As Integer = -1
        ' Stays 0 when no key contains "DRN", so on an empty file a new unit is written at slot 0.
        Dim Max_DRN As Integer = 0

        For Each id As String In Value.Keys
            ' The test drops the last character of File_ID, so an ID such as "X[2]" matches any
            ' key containing "X[2". An empty File_ID makes Substring throw, and Add throws if two
            ' matching ids give the same ReturnKey result.
            If id.Contains(File_ID.Substring(0, File_ID.Length - 1)) Then Values.Add(ReturnKey(File_ID, id), Value(id))
        Next
        For Each id As String In Name.Keys
            ' Builds the name snapshot with the same prefix test and key mapping as the value
            ' snapshot above.
            If id.Contains(File_ID.Substring(0, File_ID.Length - 1)) Then Names.Add(ReturnKey(File_ID, id), Name(id))
        Next

        Dim File_Key As String = Obj_Key
        With File_Key
            ' Cuts from the last colon onward, so "GRU_COUNT:STOP" selects the GRU_COUNT case. The
            ' suffix is tested again on the original Obj_Key to decide whether the nested call
            ' runs.
            If .Contains(":STOP") Then File_Key = .Remove(.LastIndexOf(":"))
        End With
        ' GRU_COUNT is the only key handled here; any other key only produces message 00A27.
        Select Case File_Key
            Case "GRU_COUNT"
                ' Any key containing "DRN" anywhere counts, and its index is the text between the
                ' first "[" and the last "]". Convert.ToInt32 throws if that text is not a plain
                ' integer.
                For Each id As String In Values.Keys
                    If id.Contains("DRN") Then
                        ' For "DRN[4]", IndexOf("[") is 3 and LastIndexOf("]") is 5, so
                        ' Substring(4, 1) gives "4" and Max_DRN becomes at least 4.
                        Dim Number As Integer = Convert.ToInt32(id.Substring(id.IndexOf("[") + 1, id.LastIndexOf("]") - id.IndexOf("[") - 1))
                        If Number > Max_DRN Then Max_DRN = Number
                    End If
                Next

                Dim Max_DEPEN As Integer = 0
                For Each id As String In Values.Keys
                    If id.Contains("DEPEN_") Then
                        ' The number is read between the first "_" and the last "[". For
                        ' "DEPEN_4[2]" that is Substring(6, 1), which gives 4.
                        Dim Number As Integer = Convert.ToInt32(id.Substring(id.IndexOf("_") + 1, id.LastIndexOf("[") - id.IndexOf("_") - 1))
                        If Number > Max_DEPEN Then Max_DEPEN = Number
                    End If
                Next

                ' No unit is added once the highest DRN index has reached 12; only message 00A28
                ' is returned. A move to slot Target still runs, as removing a unit needs it.
                If Target > -1 Or Max_DRN < 12 Then
                    ' The nested call runs only when Obj_Key lacks ":STOP". It runs before any
                    ' SaveValue call, so its changes to the shared dictionaries are in place
                    ' before this unit's values are written.
                    If Not Obj_Key.Contains(":STOP") Then
                        ' *** Call parsing of depen to accommodate the new number of DRN values
                        Try
                            ' The path is built from the process's current working directory, not
                            ' from this assembly's location. A different working directory makes
                            ' LoadFrom throw, which the outer Catch reports as 00A31.
                            Dim Assem As Reflection.Assembly = Reflection.Assembly.LoadFrom(System.IO.Directory.GetCurrentDirectory & "\mesh_2\subroutines\HydrologyINI.dll")
                            ' Type.GetType-style lookups return Nothing for an unknown type name.
                            ' In that case, and for a missing method on the next check, the call
                            ' is skipped with no message at all.
                            Dim IO_Type As Type = Assem.GetType("File.IO")
                            If Not IsNothing(IO_Type) Then
                                ' GetMethod by name alone throws AmbiguousMatchException if the
                                ' type has more than one public MoveBound, and the outer Catch
                                ' reports that as 00A31.
                                Dim Meth As System.Reflection.MethodInfo = IO_Type.GetMethod("MoveBound")
                                If Not IsNothing(Meth) Then
                                    ' Activator.CreateInstance needs a public parameterless
                                    ' constructor; otherwise it throws into the outer Catch as
                                    ' well.
                                    Dim IO_Object As Object = Activator.CreateInstance(IO_Type)
                                    ' The argument order mirrors this method's own signature. The
                                    ' key passed carries the same ":STOP" suffix this method uses
                                    ' to skip its nested call, and Source and Target are both -1.
                                    ' The same dictionary instances are passed, so changes made
                                    ' inside them are visible here, but a ByRef reassignment by
                                    ' the callee would only land in Args.
                                    Dim Args() As Object = {"mesh_2[2]", "DEPEN_COUNTX:STOP", ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, Name, DefaultValue, -1, -1}
                                    Dim List As List(Of SortedList)
                                    Try
                                        ' Invoke returns Object, and it is converted to List(Of
                                        ' SortedList) on assignment. A wrong return type throws
                                        ' InvalidCastException into the inner Catch, and a Nothing
                                        ' result adds no messages.
                                        List = Meth.Invoke(IO_Object, Args)
                                        If Not IsNothing(List) Then Messages.AddRange(List)
                                    Catch ex As Exception
                                        ' Failures during the call itself are reported as 00A22.
                                        ' An exception thrown inside the callee reaches here
                                        ' wrapped in TargetInvocationException, so ex.Message is
                                        ' the wrapper's text.
                                        SaveMessage("00A22", "Calling: " & Assem.ManifestModule.Name & ", " & ex.Message, Messages)
                                    End Try
                                End If
                            End If
                        Catch ex As Exception
                            ' Failures while loading the assembly, finding the method or creating
                            ' the instance are reported as 00A31 with the fixed DLL name, and the
                            ' writes below still run.
                            SaveMessage("00A31", "Calling: HydrologyINI.dll, " & ex.Message, Messages)
                        End Try
                        Obj_Key &= ":STOP"
                    End If

                    ' This rule repeats for every parameter below. The source entry is copied to
                    ' slot Target only when it exists and Target is not -1. Otherwise the single
                    ' per-parameter default from BuildKey(..., -1, -1) is written at slot Max_DRN,
                    ' which is Target for a move and the slot after the last unit for a new one.
                    ' Lookups use Source + 1, so Source is zero-based while the bracketed keys are
                    ' one-based; Source = 0 reads "GRU[1]".
                    If Target > -1 Then Max_DRN = Target
                    ' The first scalar parameter, written with second index -1. With Source = 2
                    ' and Target = 5 it reads "GRU[3]" and writes slot 5. With Target = -1 it
                    ' writes the default at Max_DRN even if "GRU[3]" exists.
                    If Values.ContainsKey("GRU[" & (Source + 1).ToString & "]") And Target > -1 Then
                        SaveValue(File_ID, "GRU", Values("GRU[" & (Source + 1).ToString & "]"), ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, Target, -1)
                    Else
                        SaveValue(File_ID, "GRU", DefaultValue(BuildKey(File_ID, "GRU", -1, -1)), ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, Max_DRN, -1)
                    End If

                    ' Five layers, i = 0 to 4, for FCAN, LNZ0, ALVC and ALIC. The key's second
                    ' index is i + 1, so i = 0 reads "FCAN[s:1]" and SaveValue receives 0.
                    For i As Integer = 0 To 4
                        If Values.ContainsKey("FCAN[" & (Source + 1).ToString & ":" & (i + 1).ToString & "]") And Target > -1 Then
                            SaveValue(File_ID, "FCAN", Values("FCAN[" & (Source + 1).ToString & ":" & (i + 1).ToString & "]"), ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, Target, i)
                        Else
                            ' The single default from BuildKey(..., -1, -1) is written into each
                            ' of the five layers, so a new unit gets identical layer values.
                            SaveValue(File_ID, "FCAN", DefaultValue(BuildKey(File_ID, "FCAN", -1, -1)), ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, Max_DRN, i)
                        End If
                    Next

                    ' Same five-layer copy-or-default pattern as FCAN, for LNZ0.
                    For i As Integer = 0 To 4
                        If Values.ContainsKey("LNZ0[" & (Source + 1).ToString & ":" & (i + 1).ToString & "]") And Target > -1 Then
                            SaveValue(File_ID, "LNZ0", Values("LNZ0[" & (Source + 1).ToString & ":" & (i + 1).ToString & "]"), ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, Target, i)
                        Else
                            SaveValue(File_ID, "LNZ0", DefaultValue(BuildKey(File_ID, "LNZ0", -1, -1)), ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, Max_DRN, i)
                        End If
                    Next

                    ' Same five-layer pattern, for ALVC.
                    For i As Integer = 0 To 4
                        If Values.ContainsKey("ALVC[" & (Source + 1).ToString & ":" & (i + 1).ToString & "]") And Target > -1 Then
                            SaveValue(File_ID, "ALVC", Values("ALVC[" & (Source + 1).ToString & ":" & (i + 1).ToString & "]"), ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, Target, i)
                        Else
                            SaveValue(File_ID, "ALVC", DefaultValue(BuildKey(File_ID, "ALVC", -1, -1)), ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, Max_DRN, i)
                        End If
                    Next

                    ' Last five-layer parameter. With Source = 0 and Target = 3 it reads
                    ' "ALIC[1:1]" to "ALIC[1:5]" and writes slot 3 at layers 0 to 4.
                    For i As Integer = 0 To 4
                        If Values.ContainsKey("ALIC[" & (Source + 1).ToString & ":" & (i + 1).ToString & "]") And Target > -1 Then
                            SaveValue(File_ID, "ALIC", Values("ALIC[" & (Source + 1).ToString & ":" & (i + 1).ToString & "]"), ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, Target, i)
                        Else
                            SaveValue(File_ID, "ALIC", DefaultValue(BuildKey(File_ID, "ALIC", -1, -1)), ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, Max_DRN, i)
                        End If
                    Next

                    ' Four layers, i = 0 to 3, for each parameter from LAMX through PSGB. Keys are
                    ' read as "LAMX[s:1]" to "LAMX[s:4]".
                    For i As Integer = 0 To 3
                        If Values.ContainsKey("LAMX[" & (Source + 1).ToString & ":" & (i + 1).ToString & "]") And Target > -1 Then
                            SaveValue(File_ID, "LAMX", Values("LAMX[" & (Source + 1).ToString & ":" & (i + 1).ToString & "]"), ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, Target, i)
                        Else
                            ' If Target > -1 but a layer key is missing, this branch still writes
                            ' at slot Target, because Max_DRN was set to Target above.
                            SaveValue(File_ID, "LAMX", DefaultValue(BuildKey(File_ID, "LAMX", -1, -1)), ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, Max_DRN, i)
                        End If
                    Next

                    ' Same four-layer pattern, for LAMN.
                    For i As Integer = 0 To 3
                        If Values.ContainsKey("LAMN[" & (Source + 1).ToString & ":" & (i + 1).ToString & "]") And Target > -1 Then
                            SaveValue(File_ID, "LAMN", Values("LAMN[" & (Source + 1).ToString & ":" & (i + 1).ToString & "]"), ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, Target, i)
                        Else
                            SaveValue(File_ID, "LAMN", DefaultValue(BuildKey(File_ID, "LAMN", -1, -1)), ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, Max_DRN, i)
                        End If
                    Next

                    ' Same four-layer pattern, for CMAS.
                    For i As Integer = 0 To 3
                        If Values.ContainsKey("CMAS[" & (Source + 1).ToString & ":" & (i + 1).ToString & "]") And Target > -1 Then
                            SaveValue(File_ID, "CMAS", Values("CMAS[" & (Source + 1).ToString & ":" & (i + 1).ToString & "]"), ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, Target, i)
                        Else
                            SaveValue(File_ID, "CMAS", DefaultValue(BuildKey(File_ID, "CMAS", -1, -1)), ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, Max_DRN, i)
                        End If
                    Next

                    ' Same four-layer pattern, for ROOT.
                    For i As Integer = 0 To 3
                        If Values.ContainsKey("ROOT[" & (Source + 1).ToString & ":" & (i + 1).ToString & "]") And Target > -1 Then
                            SaveValue(File_ID, "ROOT", Values("ROOT[" & (Source + 1).ToString & ":" & (i + 1).ToString & "]"), ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, Target, i)
                        Else
                            SaveValue(File_ID, "ROOT", DefaultValue(BuildKey(File_ID, "ROOT", -1, -1)), ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, Max_DRN, i)
                        End If
                    Next

                    ' Same four-layer pattern, for QA50.
                    For i As Integer = 0 To 3
                        If Values.ContainsKey("QA50[" & (Source + 1).ToString & ":" & (i + 1).ToString & "]") And Target > -1 Then
                            SaveValue(File_ID, "QA50", Values("QA50[" & (Source + 1).ToString & ":" & (i + 1).ToString & "]"), ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, Target, i)
                        Else
                            SaveValue(File_ID, "QA50", DefaultValue(BuildKey(File_ID, "QA50", -1, -1)), ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, Max_DRN, i)
                        End If
                    Next

                    ' Same four-layer pattern, for RSMN.
                    For i As Integer = 0 To 3
                        If Values.ContainsKey("RSMN[" & (Source + 1).ToString & ":" & (i + 1).ToString & "]") And Target > -1 Then
                            SaveValue(File_ID, "RSMN", Values("RSMN[" & (Source + 1).ToString & ":" & (i + 1).ToString & "]"), ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, Target, i)
                        Else
                            SaveValue(File_ID, "RSMN", DefaultValue(BuildKey(File_ID, "RSMN", -1, -1)), ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, Max_DRN, i)
                        End If
                    Next

                    ' Same four-layer pattern, for VPDA.
                    For i As Integer = 0 To 3
                        If Values.ContainsKey("VPDA[" & (Source + 1).ToString & ":" & (i + 1).ToString & "]") And Target > -1 Then
                            SaveValue(File_ID, "VPDA", Values("VPDA[" & (Source + 1).ToString & ":" & (i + 1).ToString & "]"), ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, Target, i)
                        Else
                            SaveValue(File_ID, "VPDA", DefaultValue(BuildKey(File_ID, "VPDA", -1, -1)), ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, Max_DRN, i)
                        End If
                    Next

                    ' Same four-layer pattern, for VPDB.
                    For i As Integer = 0 To 3
                        If Values.ContainsKey("VPDB[" & (Source + 1).ToString & ":" & (i + 1).ToString & "]") And Target > -1 Then
                            SaveValue(File_ID, "VPDB", Values("VPDB[" & (Source + 1).ToString & ":" & (i + 1).ToString & "]"), ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, Target, i)
                        Else
                            SaveValue(File_ID, "VPDB", DefaultValue(BuildKey(File_ID, "VPDB", -1, -1)), ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, Max_DRN, i)
                        End If
                    Next

                    ' Same four-layer pattern, for PSGA.
                    For i As Integer = 0 To 3
                        If Values.ContainsKey("PSGA[" & (Source + 1).ToString & ":" & (i + 1).ToString & "]") And Target > -1 Then
                            SaveValue(File_ID, "PSGA", Values("PSGA[" & (Source + 1).ToString & ":" & (i + 1).ToString & "]"), ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, Target, i)
                        Else
                            SaveValue(File_ID, "PSGA", DefaultValue(BuildKey(File_ID, "PSGA", -1, -1)), ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, Max_DRN, i)
                        End If
                    Next

                    ' Last four-layer parameter in this group.
                    For i As Integer = 0 To 3
                        If Values.ContainsKey("PSGB[" & (Source + 1).ToString & ":" & (i + 1).ToString & "]") And Target > -1 Then
                            SaveValue(File_ID, "PSGB", Values("PSGB[" & (Source + 1).ToString & ":" & (i + 1).ToString & "]"), ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, Target, i)
                        Else
                            SaveValue(File_ID, "PSGB", DefaultValue(BuildKey(File_ID, "PSGB", -1, -1)), ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, Max_DRN, i)
                        End If
                    Next

                    ' From here the scalar parameters DRN to WFCI each use one key "NAME[s]" and
                    ' second index -1.
                    If Values.ContainsKey("DRN[" & (Source + 1).ToString & "]") And Target > -1 Then
                        SaveValue(File_ID, "DRN", Values("DRN[" & (Source + 1).ToString & "]"), ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, Target, -1)
                    Else
                        ' For a new unit this writes a DRN entry at slot Max_DRN. Max_DRN was
                        ' computed once from the snapshot before any writes, so this write does
                        ' not change the slot used by the parameters that follow.
                        SaveValue(File_ID, "DRN", DefaultValue(BuildKey(File_ID, "DRN", -1, -1)), ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, Max_DRN, -1)
                    End If
                    ' Same scalar copy-or-default rule, for SDEP.
                    If Values.ContainsKey("SDEP[" & (Source + 1).ToString & "]") And Target > -1 Then
                        SaveValue(File_ID, "SDEP", Values("SDEP[" & (Source + 1).ToString & "]"), ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, Target, -1)
                    Else
                        SaveValue(File_ID, "SDEP", DefaultValue(BuildKey(File_ID, "SDEP", -1, -1)), ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, Max_DRN, -1)
                    End If
                    ' Same scalar rule, for FARE.
                    If Values.ContainsKey("FARE[" & (Source + 1).ToString & "]") And Target > -1 Then
                        SaveValue(File_ID, "FARE", Values("FARE[" & (Source + 1).ToString & "]"), ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, Target, -1)
                    Else
                        SaveValue(File_ID, "FARE", DefaultValue(BuildKey(File_ID, "FARE", -1, -1)), ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, Max_DRN, -1)
                    End If
                    ' Same scalar rule, for DDEN.
                    If Values.ContainsKey("DDEN[" & (Source + 1).ToString & "]") And Target > -1 Then
                        SaveValue(File_ID, "DDEN", Values("DDEN[" & (Source + 1).ToString & "]"), ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, Target, -1)
                    Else
                        SaveValue(File_ID, "DDEN", DefaultValue(BuildKey(File_ID, "DDEN", -1, -1)), ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, Max_DRN, -1)
                    End If
                    ' Same scalar rule, for XSLP.
                    If Values.ContainsKey("XSLP[" & (Source + 1).ToString & "]") And Target > -1 Then
                        SaveValue(File_ID, "XSLP", Values("XSLP[" & (Source + 1).ToString & "]"), ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, Target, -1)
                    Else
                        SaveValue(File_ID, "XSLP", DefaultValue(BuildKey(File_ID, "XSLP", -1, -1)), ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, Max_DRN, -1)
                    End If
                    ' Same scalar rule, for GRKF.
                    If Values.ContainsKey("GRKF[" & (Source + 1).ToString & "]") And Target > -1 Then
                        SaveValue(File_ID, "GRKF", Values("GRKF[" & (Source + 1).ToString & "]"), ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, Target, -1)
                    Else
                        SaveValue(File_ID, "GRKF", DefaultValue(BuildKey(File_ID, "GRKF", -1, -1)), ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, Max_DRN, -1)
                    End If
                    ' Same scalar rule, for WFSF.
                    If Values.ContainsKey("WFSF[" & (Source + 1).ToString & "]") And Target > -1 Then
                        SaveValue(File_ID, "WFSF", Values("WFSF[" & (Source + 1).ToString & "]"), ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, Target, -1)
                    Else
                        SaveValue(File_ID, "WFSF", DefaultValue(BuildKey(File_ID, "WFSF", -1, -1)), ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, Max_DRN, -1)
                    End If
                    ' Last scalar of this run; three-layer parameters follow.
                    If Values.ContainsKey("WFCI[" & (Source + 1).ToString & "]") And Target > -1 Then
                        SaveValue(File_ID, "WFCI", Values("WFCI[" & (Source + 1).ToString & "]"), ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, Target, -1)
                    Else
                        SaveValue(File_ID, "WFCI", DefaultValue(BuildKey(File_ID, "WFCI", -1, -1)), ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, Max_DRN, -1)
                    End If
                    ' Three layers, i = 0 to 2, for SAND, CLAY, ORGM and TBAR, and later for THLQ
                    ' and THIC. Keys run from "SAND[s:1]" to "SAND[s:3]".
                    For i As Integer = 0 To 2
                        If Values.ContainsKey("SAND[" & (Source + 1).ToString & ":" & (i + 1).ToString & "]") And Target > -1 Then
                            SaveValue(File_ID, "SAND", Values("SAND[" & (Source + 1).ToString & ":" & (i + 1).ToString & "]"), ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, Target, i)
                        Else
                            SaveValue(File_ID, "SAND", DefaultValue(BuildKey(File_ID, "SAND", -1, -1)), ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, Max_DRN, i)
                        End If
                    Next
                    ' Same three-layer pattern, for CLAY.
                    For i As Integer = 0 To 2
                        If Values.ContainsKey("CLAY[" & (Source + 1).ToString & ":" & (i + 1).ToString & "]") And Target > -1 Then
                            SaveValue(File_ID, "CLAY", Values("CLAY[" & (Source + 1).ToString & ":" & (i + 1).ToString & "]"), ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, Target, i)
                        Else
                            SaveValue(File_ID, "CLAY", DefaultValue(BuildKey(File_ID, "CLAY", -1, -1)), ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, Max_DRN, i)
                        End If
                    Next
                    ' Same three-layer pattern, for ORGM.
                    For i As Integer = 0 To 2
                        If Values.ContainsKey("ORGM[" & (Source + 1).ToString & ":" & (i + 1).ToString & "]") And Target > -1 Then
                            SaveValue(File_ID, "ORGM", Values("ORGM[" & (Source + 1).ToString & ":" & (i + 1).ToString & "]"), ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, Target, i)
                        Else
                            SaveValue(File_ID, "ORGM", DefaultValue(BuildKey(File_ID, "ORGM", -1, -1)), ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, Max_DRN, i)
                        End If
                    Next
                    ' Same three-layer pattern, for TBAR.
                    For i As Integer = 0 To 2
                        If Values.ContainsKey("TBAR[" & (Source + 1).ToString & ":" & (i + 1).ToString & "]") And Target > -1 Then
                            SaveValue(File_ID, "TBAR", Values("TBAR[" & (Source + 1).ToString & ":" & (i + 1).ToString & "]"), ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, Target, i)
                        Else
                            SaveValue(File_ID, "TBAR", DefaultValue(BuildKey(File_ID, "TBAR", -1, -1)), ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, Max_DRN, i)
                        End If
                    Next
                    ' TCAN, TSNO and TPND are scalars with second index -1, placed between the two
                    ' groups of three-layer parameters.
                    If Values.ContainsKey("TCAN[" & (Source + 1).ToString & "]") And Target > -1 Then
                        SaveValue(File_ID, "TCAN", Values("TCAN[" & (Source + 1).ToString & "]"), ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, Target, -1)
                    Else
                        SaveValue(File_ID, "TCAN", DefaultValue(BuildKey(File_ID, "TCAN", -1, -1)), ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, Max_DRN, -1)
                    End If
                    ' Same scalar rule, for TSNO.
                    If Values.ContainsKey("TSNO[" & (Source + 1).ToString & "]") And Target > -1 Then
                        SaveValue(File_ID, "TSNO", Values("TSNO[" & (Source + 1).ToString & "]"), ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, Target, -1)
                    Else
                        SaveValue(File_ID, "TSNO", DefaultValue(BuildKey(File_ID, "TSNO", -1, -1)), ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, Max_DRN, -1)
                    End If
                    ' Same scalar rule, for TPND.
                    If Values.ContainsKey("TPND[" & (Source + 1).ToString & "]") And Target > -1 Then
                        SaveValue(File_ID, "TPND", Values("TPND[" & (Source + 1).ToString & "]"), ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, Target, -1)
                    Else
                        SaveValue(File_ID, "TPND", DefaultValue(BuildKey(File_ID, "TPND", -1, -1)), ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, Max_DRN, -1)
                    End If
                    ' Three-layer parameter; in a move, layer values are copied one to one, with
                    ' source layer i + 1 going to target index i.
                    For i As Integer = 0 To 2
                        If Values.ContainsKey("THLQ[" & (Source + 1).ToString & ":" & (i + 1).ToString & "]") And Target > -1 Then
                            SaveValue(File_ID, "THLQ", Values("THLQ[" & (Source + 1).ToString & ":" & (i + 1).ToString & "]"), ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, Target, i)
                        Else
                            SaveValue(File_ID, "THLQ", DefaultValue(BuildKey(File_ID, "THLQ", -1, -1)), ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, Max_DRN, i)
                        End If
                    Next
                    ' Same three-layer pattern, for THIC.
                    For i As Integer = 0 To 2
                        If Values.ContainsKey("THIC[" & (Source + 1).ToString & ":" & (i + 1).ToString & "]") And Target > -1 Then
                            SaveValue(File_ID, "THIC", Values("THIC[" & (Source + 1).ToString & ":" & (i + 1).ToString & "]"), ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, Target, i)
                        Else
                            SaveValue(File_ID, "THIC", DefaultValue(BuildKey(File_ID, "THIC", -1, -1)), ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, Max_DRN, i)
                        End If
                    Next
                    ' The remaining parameters, ZPND through GRO, are all scalars.
                    If Values.ContainsKey("ZPND[" & (Source + 1).ToString & "]") And Target > -1 Then
                        SaveValue(File_ID, "ZPND", Values("ZPND[" & (Source + 1).ToString & "]"), ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, Target, -1)
                    Else
                        SaveValue(File_ID, "ZPND", DefaultValue(BuildKey(File_ID, "ZPND", -1, -1)), ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, Max_DRN, -1)
                    End If
                    ' Same scalar rule, for RCAN.
                    If Values.ContainsKey("RCAN[" & (Source + 1).ToString & "]") And Target > -1 Then
                        SaveValue(File_ID, "RCAN", Values("RCAN[" & (Source + 1).ToString & "]"), ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, Target, -1)
                    Else
                        SaveValue(File_ID, "RCAN", DefaultValue(BuildKey(File_ID, "RCAN", -1, -1)), ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, Max_DRN, -1)
                    End If
                    ' Same scalar rule, for SCAN.
                    If Values.ContainsKey("SCAN[" & (Source + 1).ToString & "]") And Target > -1 Then
                        SaveValue(File_ID, "SCAN", Values("SCAN[" & (Source + 1).ToString & "]"), ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, Target, -1)
                    Else
                        SaveValue(File_ID, "SCAN", DefaultValue(BuildKey(File_ID, "SCAN", -1, -1)), ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, Max_DRN, -1)
                    End If
                    ' Same scalar rule, for SNO.
                    If Values.ContainsKey("SNO[" & (Source + 1).ToString & "]") And Target > -1 Then
                        SaveValue(File_ID, "SNO", Values("SNO[" & (Source + 1).ToString & "]"), ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, Target, -1)
                    Else
                        SaveValue(File_ID, "SNO", DefaultValue(BuildKey(File_ID, "SNO", -1, -1)), ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, Max_DRN, -1)
                    End If
                    ' Same scalar rule, for ALBS.
                    If Values.ContainsKey("ALBS[" & (Source + 1).ToString & "]") And Target > -1 Then
                        SaveValue(File_ID, "ALBS", Values("ALBS[" & (Source + 1).ToString & "]"), ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, Target, -1)
                    Else
                        SaveValue(File_ID, "ALBS", DefaultValue(BuildKey(File_ID, "ALBS", -1, -1)), ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, Max_DRN, -1)
                    End If
                    ' Same scalar rule, for RHOS.
                    If Values.ContainsKey("RHOS[" & (Source + 1).ToString & "]") And Target > -1 Then
                        SaveValue(File_ID, "RHOS", Values("RHOS[" & (Source + 1).ToString & "]"), ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, Target, -1)
                    Else
                        SaveValue(File_ID, "RHOS", DefaultValue(BuildKey(File_ID, "RHOS", -1, -1)), ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, Max_DRN, -1)
                    End If
                    ' GRO is the last parameter written for the unit. No rollback exists, so if a
                    ' SaveValue call throws partway through, the slots written before it keep
                    ' their new values.
                    If Values.ContainsKey("GRO[" & (Source + 1).ToString & "]") And Target > -1 Then
                        SaveValue(File_ID, "GRO", Values("GRO[" & (Source + 1).ToString & "]"), ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, Target, -1)
                    Else
                        SaveValue(File_ID, "GRO", DefaultValue(BuildKey(File_ID, "GRO", -1, -1)), ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, Max_DRN, -1)
                    End If
                Else
                    ' The limit checked is the highest DRN index currently present.
                    SaveMessage("00A28", "Maximum number of Grouped Response Units (GRUs) allowed: 12", Messages)
                End If

            Case Else
                ' Reports the full Obj_Key as received, including any ":STOP" suffix, so the
                ' message shows the exact key that was not recognised.
                SaveMessage("00A27", "ID: " & Obj_Key, Messages)
        End Select

        ' Holds only messages; the parameter changes themselves are returned through the ByRef
        ' dictionaries.
        Return Messages
    End Function

End Class
