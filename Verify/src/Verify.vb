''' <summary>
''' Per-key checks on parameter values, all held in string dictionaries keyed in the BuildKey
''' format. Obj_Value is only read here. Obj_ModValues holds the value under test for each key,
''' Obj_NewValue receives suggested values, and Obj_Error receives the messages. Assigning through
''' Item adds a key that is missing, so related fields gain entries in all three written
''' dictionaries.
''' </summary>
Public Class Verify
    ''' <summary>
    ''' Rewords messages and suggests values for one key that already has an error entry. Obj_Error
    ''' must contain Obj_Key, because every case reads that message before changing it. Obj_Value
    ''' must contain each related key a case reads, or Item throws KeyNotFoundException.
    ''' </summary>
    Public Sub QuickFix(ByRef Obj_Error As Dictionary(Of String, String), ByRef Obj_NewValue As Dictionary(Of String, String), ByVal Obj_Key As String, ByRef Obj_ModValues As Dictionary(Of String, String), ByVal Obj_Value As Dictionary(Of String, String), ByRef Obj_ShowWarn As Dictionary(Of String, Boolean), ByVal Obj_DefaultValue As String, ByVal Obj_GRU As Integer, ByVal Obj_Bound As Integer)
        ' Holds the file part with its bracket closed. For example, 'mesh_2[4;LAMN[2:1]]' gives
        ' 'mesh_2[4]'. It is the first argument of every BuildKey call in this method.
        Dim File_ID As String = ""
        ' Rebuilds the file part of the key so BuildKey can address sibling fields in the same
        ' file. For example, "mesh_2[3;SIM_STARTYEAR]" gives "mesh_2[3" plus "]", which is
        ' "mesh_2[3]". Without ";" File_ID stays empty, and any case that calls BuildKey would
        ' then throw. Only the cases that never build keys can handle such a key.
        If Obj_Key.Contains(";") Then
            ' IndexOf finds the first ';', so the parameter name and any index after it are cut
            ' away before ']' is appended. ReturnKey splits the same key at the same first ';', so
            ' the two parts do not overlap.
            File_ID = Obj_Key.Substring(0, Obj_Key.IndexOf(";")) & "]"
        End If
        ' Reduces the key to the bare parameter name used by Select Case. ReturnKey gives
        ' "LAMN[2:1]", which becomes "LAMN" after cutting at the first "[".
        Dim Temp_ID As String = ReturnKey(File_ID, Obj_Key)
        ' ReturnKey has already dropped the outer ']', so any '[' left belongs to an index such as
        ' '[2:1]' or '[3]'. A name with no index, such as 'DEGLAT', skips the cut and is matched
        ' as it stands.
        If Temp_ID.Contains("[") Then
            ' The GRU and index numbers written in the key are discarded here. Where a case below
            ' needs a GRU, it uses the Obj_GRU argument instead.
            Temp_ID = Temp_ID.Remove(Temp_ID.IndexOf("["))
        End If

        ' There is no Case Else, so a parameter name not listed below returns without reading or
        ' writing any dictionary.
        Select Case Temp_ID
            Case "DEGLAT"
                ' ToLower lets the phrase match whatever capitals the message used. A message that
                ' names both bounds also contains 'less than or equal to', so it enters this
                ' branch too.
                If Obj_Error.Item(Obj_Key).ToLower.Contains("less than or equal to") Then
                    If IsNumeric(Obj_ModValues.Item(Obj_Key)) Then
                        ' Only the upper-bound error is handled. A latitude above 90 is offered
                        ' its excess over 90, so 95 becomes 5. Values at or below 90 and
                        ' non-numeric entries get no new suggestion.
                        If Convert.ToDouble(Obj_ModValues.Item(Obj_Key)) > 90 Then
                            ' The suggestion is the double result turned back into text, so 95.5
                            ' is offered 5.5. A value of exactly 90 fails the test above and gets
                            ' nothing.
                            Obj_NewValue.Item(Obj_Key) = (Convert.ToDouble(Obj_ModValues.Item(Obj_Key)) - 90).ToString
                        End If
                    End If
                End If
            Case "DEGLON"
                ' Uses the same phrase test as DEGLAT, so a message naming both bounds also enters
                ' here.
                If Obj_Error.Item(Obj_Key).ToLower.Contains("less than or equal to") Then
                    If IsNumeric(Obj_ModValues.Item(Obj_Key)) Then
                        ' Triggers only for a negative longitude under an upper-bound message. The
                        ' suggestion adds 360, so -100 becomes 260, the same meridian.
                        If Convert.ToDouble(Obj_ModValues.Item(Obj_Key)) < 0 Then
                            ' A single 360 is added, so -0.5 is offered 359.5. A longitude above
                            ' the upper limit does not take this branch and keeps whatever
                            ' suggestion Obj_NewValue already holds.
                            Obj_NewValue.Item(Obj_Key) = (Convert.ToDouble(Obj_ModValues.Item(Obj_Key)) + 360).ToString
                        End If
                    End If
                End If
            Case "MetStartHour"
                ' Only messages that name an upper bound are considered. An hour below the lower
                ' limit is left alone.
                If Obj_Error.Item(Obj_Key).ToLower.Contains("less than or equal to") Then
                    If IsNumeric(Obj_ModValues.Item(Obj_Key)) Then
                        ' Only an hour of exactly 24 gets a suggestion, "0". Other out-of-range
                        ' hours get no new suggestion.
                        If Convert.ToDouble(Obj_ModValues.Item(Obj_Key)) = 24 Then
                            ' The comparison is numeric, so any text whose value is 24 qualifies,
                            ' while 25 gets no suggestion. The suggestion is a fixed string and is
                            ' not computed from the entered value.
                            Obj_NewValue.Item(Obj_Key) = "0"
                        End If
                    End If
                End If
            Case "GRU"
                ' The test looks at the message, not at the value. A GRU message without 'does not
                ' exist' keeps its current suggestion.
                If Obj_Error.Item(Obj_Key).ToLower.Contains("does not exist") Then
                    ' The &= operator reads the current suggestion before writing, so Obj_NewValue
                    ' must already hold Obj_Key. The GRU number is appended after a space, so "5"
                    ' with GRU 3 becomes "5 3".
                    Obj_NewValue(Obj_Key) &= " " & Obj_GRU.ToString
                End If
            Case "FARE"
                ' The replacement text says 'must be equal to', which does not contain 'must
                ' equal'. Calling QuickFix again for the same key therefore finds no match and
                ' leaves the rewritten message in place.
                If Obj_Error.Item(Obj_Key).ToLower.Contains("must equal") Then
                    ' The message is replaced entirely, and the suggestion is always "1" whatever
                    ' value was entered.
                    Obj_Error.Item(Obj_Key) = "This parameter is no longer used by CLASS.  The value {" & Obj_ModValues.Item(Obj_Key) & "} (GRU " & Obj_GRU.ToString & ") must be equal to {1}."
                    ' The suggestion is a fixed string. It is written even when the entered value
                    ' is already '1'.
                    Obj_NewValue.Item(Obj_Key) = "1"
                End If
            ' The Insert below runs on each call. Calling QuickFix twice for one SAND key, while
            ' its entry remains, puts the list of alternatives into the message twice.
            Case "SAND"
                ' The alternatives are inserted before the message's final character, so a message
                ' ending in "." keeps its period last. For example, "...to {0}." becomes "...to
                ' {0}, or equal to {-2}, {-3}, or {-4}.". This runs on every SAND error, before
                ' the test below, and an empty message would make Insert throw.
                Obj_Error.Item(Obj_Key) = Obj_Error.Item(Obj_Key).Insert(Obj_Error.Item(Obj_Key).Length - 1, ", or equal to {-2}, {-3}, or {-4}")
                ' For a lower-bound error on -2, -3 or -4, the whole error entry is removed rather
                ' than just reworded. Any other value keeps the widened message.
                If Obj_Error.Item(Obj_Key).ToLower.Contains("must be greater than or equal to") Then
                    ' The test runs on the widened message. The inserted text does not contain
                    ' 'must be greater than', so only an original lower-bound message passes.
                    If IsNumeric(Obj_ModValues.Item(Obj_Key)) Then
                        If Convert.ToDouble(Obj_ModValues.Item(Obj_Key)) = -2 Or Convert.ToDouble(Obj_ModValues.Item(Obj_Key)) = -3 Or Convert.ToDouble(Obj_ModValues.Item(Obj_Key)) = -4 Then
                            ' Only the message entry is removed, and the entries for this key in
                            ' Obj_NewValue and Obj_ModValues stay. A later QuickFix call for the
                            ' same key would then throw KeyNotFoundException at the first read of
                            ' Obj_Error.
                            Obj_Error.Remove(Obj_Key)
                        End If
                    End If
                End If
            ' The listed alternatives here are 1, 2 and 3 instead of -2, -3 and -4. As with SAND,
            ' each call inserts them again while the entry remains.
            Case "ORGM"
                ' Same pattern as SAND, with 1, 2 and 3 as the listed values. An entry for one of
                ' them under a lower-bound message is removed.
                Obj_Error.Item(Obj_Key) = Obj_Error.Item(Obj_Key).Insert(Obj_Error.Item(Obj_Key).Length - 1, ", or equal to {1}, {2}, or {3}")
                ' Example: a lower-bound message with the value 2 under test passes this test and
                ' the two below, so the entry is removed.
                If Obj_Error.Item(Obj_Key).ToLower.Contains("must be greater than or equal to") Then
                    If IsNumeric(Obj_ModValues.Item(Obj_Key)) Then
                        ' Only the exact values 1, 2 and 3 match. A value such as 2.5 keeps its
                        ' widened message.
                        If Convert.ToDouble(Obj_ModValues.Item(Obj_Key)) = 1 Or Convert.ToDouble(Obj_ModValues.Item(Obj_Key)) = 2 Or Convert.ToDouble(Obj_ModValues.Item(Obj_Key)) = 3 Then
                            ' As with SAND, the suggestion and the value under test stay in their
                            ' dictionaries after the message is removed.
                            Obj_Error.Remove(Obj_Key)
                        End If
                    End If
                End If
            ' The eight simulation start and stop fields are handled as a group. Each case in the
            ' group appends the reset hint to the source's own message. It then overwrites the
            ' entries of the other seven fields with the same referenced text, a suggestion equal
            ' to the file value, and a restored value under test.
            Case "SIM_STARTHOUR"
                ' An error on any one simulation start or stop field pulls in the other seven.
                ' Each of them is marked as referenced, and both its suggestion and its value in
                ' Obj_ModValues are reset to the file value. The appended hint names all zeros as
                ' the reset state, which the day and year checks in Special skip.
                Obj_Error.Item(Obj_Key) &= "  Set all other Sim. Start and Stop Times to {0} to reset this field."
                ' BuildKey turns 'mesh_2[3]' and 'SIM_STARTMIN' into 'mesh_2[3;SIM_STARTMIN]'.
                ' Assigning through Item replaces any message the field already had, including one
                ' from its own range check.
                Obj_Error.Item(BuildKey(File_ID, "SIM_STARTMIN")) = "This value may not be erroneous.  It has been referenced by another parameter value to help correct an error."
                ' The suggestion is the file value, so accepting it leaves the field as it was
                ' read. Obj_Value.Item throws KeyNotFoundException if the file values lack this
                ' field.
                Obj_NewValue.Item(BuildKey(File_ID, "SIM_STARTMIN")) = Obj_Value.Item(BuildKey(File_ID, "SIM_STARTMIN"))
                ' Restoring the value under test means that later checks reading this field from
                ' Obj_ModValues see the file value, not an edited one.
                Obj_ModValues.Item(BuildKey(File_ID, "SIM_STARTMIN")) = Obj_Value.Item(BuildKey(File_ID, "SIM_STARTMIN"))
                ' The referenced text contains 'correct an error'. If Special later runs for this
                ' field while the entry is unchanged, its final block sets the field's
                ' Obj_ShowWarn flag to False.
                Obj_Error.Item(BuildKey(File_ID, "SIM_STARTDAY")) = "This value may not be erroneous.  It has been referenced by another parameter value to help correct an error."
                Obj_NewValue.Item(BuildKey(File_ID, "SIM_STARTDAY")) = Obj_Value.Item(BuildKey(File_ID, "SIM_STARTDAY"))
                Obj_ModValues.Item(BuildKey(File_ID, "SIM_STARTDAY")) = Obj_Value.Item(BuildKey(File_ID, "SIM_STARTDAY"))
                ' While this entry exists, Special's SIM_STARTDAY and SIM_STOPDAY checks find an
                ' error on SIM_STARTYEAR and exit before comparing anything. For the 'mesh_2[3]'
                ' file, its MetStartYear check exits as well.
                Obj_Error.Item(BuildKey(File_ID, "SIM_STARTYEAR")) = "This value may not be erroneous.  It has been referenced by another parameter value to help correct an error."
                Obj_NewValue.Item(BuildKey(File_ID, "SIM_STARTYEAR")) = Obj_Value.Item(BuildKey(File_ID, "SIM_STARTYEAR"))
                Obj_ModValues.Item(BuildKey(File_ID, "SIM_STARTYEAR")) = Obj_Value.Item(BuildKey(File_ID, "SIM_STARTYEAR"))
                ' Each sibling gets the same three writes in the same order: message, then
                ' suggestion, then restored value. The three dictionaries end up holding matching
                ' keys for every field in the group.
                Obj_Error.Item(BuildKey(File_ID, "SIM_STOPHOUR")) = "This value may not be erroneous.  It has been referenced by another parameter value to help correct an error."
                Obj_NewValue.Item(BuildKey(File_ID, "SIM_STOPHOUR")) = Obj_Value.Item(BuildKey(File_ID, "SIM_STOPHOUR"))
                Obj_ModValues.Item(BuildKey(File_ID, "SIM_STOPHOUR")) = Obj_Value.Item(BuildKey(File_ID, "SIM_STOPHOUR"))
                ' BuildKey is called once for each dictionary access. Each call returns an equal
                ' string, so all three dictionaries are addressed with the same key.
                Obj_Error.Item(BuildKey(File_ID, "SIM_STOPMIN")) = "This value may not be erroneous.  It has been referenced by another parameter value to help correct an error."
                Obj_NewValue.Item(BuildKey(File_ID, "SIM_STOPMIN")) = Obj_Value.Item(BuildKey(File_ID, "SIM_STOPMIN"))
                Obj_ModValues.Item(BuildKey(File_ID, "SIM_STOPMIN")) = Obj_Value.Item(BuildKey(File_ID, "SIM_STOPMIN"))
                ' For 'mesh_2[3]' this key is 'mesh_2[3;SIM_STOPDAY]'. While this entry stays,
                ' Special's SIM_STARTDAY and SIM_STARTYEAR checks exit at their first guard,
                ' because both look for an entry on SIM_STOPDAY.
                Obj_Error.Item(BuildKey(File_ID, "SIM_STOPDAY")) = "This value may not be erroneous.  It has been referenced by another parameter value to help correct an error."
                Obj_NewValue.Item(BuildKey(File_ID, "SIM_STOPDAY")) = Obj_Value.Item(BuildKey(File_ID, "SIM_STOPDAY"))
                Obj_ModValues.Item(BuildKey(File_ID, "SIM_STOPDAY")) = Obj_Value.Item(BuildKey(File_ID, "SIM_STOPDAY"))
                ' After this line all eight fields of the group have an entry in Obj_Error. The
                ' source holds its own message plus the hint, and the seven others hold the
                ' referenced text.
                Obj_Error.Item(BuildKey(File_ID, "SIM_STOPYEAR")) = "This value may not be erroneous.  It has been referenced by another parameter value to help correct an error."
                Obj_NewValue.Item(BuildKey(File_ID, "SIM_STOPYEAR")) = Obj_Value.Item(BuildKey(File_ID, "SIM_STOPYEAR"))
                Obj_ModValues.Item(BuildKey(File_ID, "SIM_STOPYEAR")) = Obj_Value.Item(BuildKey(File_ID, "SIM_STOPYEAR"))
            ' With SIM_STARTMIN as the source, SIM_STARTHOUR is the first sibling written. The
            ' remaining six follow in the same order as in the SIM_STARTHOUR case.
            Case "SIM_STARTMIN"
                ' Same as SIM_STARTHOUR, with SIM_STARTMIN as the source. The other seven fields
                ' are reset to their file values.
                Obj_Error.Item(Obj_Key) &= "  Set all other Sim. Start and Stop Times to {0} to reset this field."
                ' The &= on the line above appends to the source's message, so a second call for
                ' the same key adds the hint a second time. The sibling entries are simply
                ' overwritten again.
                Obj_Error.Item(BuildKey(File_ID, "SIM_STARTHOUR")) = "This value may not be erroneous.  It has been referenced by another parameter value to help correct an error."
                Obj_NewValue.Item(BuildKey(File_ID, "SIM_STARTHOUR")) = Obj_Value.Item(BuildKey(File_ID, "SIM_STARTHOUR"))
                Obj_ModValues.Item(BuildKey(File_ID, "SIM_STARTHOUR")) = Obj_Value.Item(BuildKey(File_ID, "SIM_STARTHOUR"))
                Obj_Error.Item(BuildKey(File_ID, "SIM_STARTDAY")) = "This value may not be erroneous.  It has been referenced by another parameter value to help correct an error."
                Obj_NewValue.Item(BuildKey(File_ID, "SIM_STARTDAY")) = Obj_Value.Item(BuildKey(File_ID, "SIM_STARTDAY"))
                Obj_ModValues.Item(BuildKey(File_ID, "SIM_STARTDAY")) = Obj_Value.Item(BuildKey(File_ID, "SIM_STARTDAY"))
                Obj_Error.Item(BuildKey(File_ID, "SIM_STARTYEAR")) = "This value may not be erroneous.  It has been referenced by another parameter value to help correct an error."
                Obj_NewValue.Item(BuildKey(File_ID, "SIM_STARTYEAR")) = Obj_Value.Item(BuildKey(File_ID, "SIM_STARTYEAR"))
                Obj_ModValues.Item(BuildKey(File_ID, "SIM_STARTYEAR")) = Obj_Value.Item(BuildKey(File_ID, "SIM_STARTYEAR"))
                ' Every sibling key is built on the same File_ID as the source, so the group never
                ' reaches into a second file.
                Obj_Error.Item(BuildKey(File_ID, "SIM_STOPHOUR")) = "This value may not be erroneous.  It has been referenced by another parameter value to help correct an error."
                Obj_NewValue.Item(BuildKey(File_ID, "SIM_STOPHOUR")) = Obj_Value.Item(BuildKey(File_ID, "SIM_STOPHOUR"))
                Obj_ModValues.Item(BuildKey(File_ID, "SIM_STOPHOUR")) = Obj_Value.Item(BuildKey(File_ID, "SIM_STOPHOUR"))
                Obj_Error.Item(BuildKey(File_ID, "SIM_STOPMIN")) = "This value may not be erroneous.  It has been referenced by another parameter value to help correct an error."
                Obj_NewValue.Item(BuildKey(File_ID, "SIM_STOPMIN")) = Obj_Value.Item(BuildKey(File_ID, "SIM_STOPMIN"))
                Obj_ModValues.Item(BuildKey(File_ID, "SIM_STOPMIN")) = Obj_Value.Item(BuildKey(File_ID, "SIM_STOPMIN"))
                Obj_Error.Item(BuildKey(File_ID, "SIM_STOPDAY")) = "This value may not be erroneous.  It has been referenced by another parameter value to help correct an error."
                Obj_NewValue.Item(BuildKey(File_ID, "SIM_STOPDAY")) = Obj_Value.Item(BuildKey(File_ID, "SIM_STOPDAY"))
                Obj_ModValues.Item(BuildKey(File_ID, "SIM_STOPDAY")) = Obj_Value.Item(BuildKey(File_ID, "SIM_STOPDAY"))
                Obj_Error.Item(BuildKey(File_ID, "SIM_STOPYEAR")) = "This value may not be erroneous.  It has been referenced by another parameter value to help correct an error."
                Obj_NewValue.Item(BuildKey(File_ID, "SIM_STOPYEAR")) = Obj_Value.Item(BuildKey(File_ID, "SIM_STOPYEAR"))
                Obj_ModValues.Item(BuildKey(File_ID, "SIM_STOPYEAR")) = Obj_Value.Item(BuildKey(File_ID, "SIM_STOPYEAR"))
            ' SIM_STARTDAY is also a Case in Special. Here no day range is tested, and the
            ' source's own message only gains the hint.
            Case "SIM_STARTDAY"
                ' Same as SIM_STARTHOUR, with SIM_STARTDAY as the source.
                Obj_Error.Item(Obj_Key) &= "  Set all other Sim. Start and Stop Times to {0} to reset this field."
                ' For the key 'mesh_2[3;SIM_STARTDAY]', File_ID is 'mesh_2[3]', so this builds
                ' 'mesh_2[3;SIM_STARTHOUR]'.
                Obj_Error.Item(BuildKey(File_ID, "SIM_STARTHOUR")) = "This value may not be erroneous.  It has been referenced by another parameter value to help correct an error."
                Obj_NewValue.Item(BuildKey(File_ID, "SIM_STARTHOUR")) = Obj_Value.Item(BuildKey(File_ID, "SIM_STARTHOUR"))
                Obj_ModValues.Item(BuildKey(File_ID, "SIM_STARTHOUR")) = Obj_Value.Item(BuildKey(File_ID, "SIM_STARTHOUR"))
                ' This plain assignment also replaces any hint SIM_STARTMIN may carry from an
                ' earlier call that used SIM_STARTMIN as the source.
                Obj_Error.Item(BuildKey(File_ID, "SIM_STARTMIN")) = "This value may not be erroneous.  It has been referenced by another parameter value to help correct an error."
                Obj_NewValue.Item(BuildKey(File_ID, "SIM_STARTMIN")) = Obj_Value.Item(BuildKey(File_ID, "SIM_STARTMIN"))
                Obj_ModValues.Item(BuildKey(File_ID, "SIM_STARTMIN")) = Obj_Value.Item(BuildKey(File_ID, "SIM_STARTMIN"))
                Obj_Error.Item(BuildKey(File_ID, "SIM_STARTYEAR")) = "This value may not be erroneous.  It has been referenced by another parameter value to help correct an error."
                Obj_NewValue.Item(BuildKey(File_ID, "SIM_STARTYEAR")) = Obj_Value.Item(BuildKey(File_ID, "SIM_STARTYEAR"))
                Obj_ModValues.Item(BuildKey(File_ID, "SIM_STARTYEAR")) = Obj_Value.Item(BuildKey(File_ID, "SIM_STARTYEAR"))
                Obj_Error.Item(BuildKey(File_ID, "SIM_STOPHOUR")) = "This value may not be erroneous.  It has been referenced by another parameter value to help correct an error."
                Obj_NewValue.Item(BuildKey(File_ID, "SIM_STOPHOUR")) = Obj_Value.Item(BuildKey(File_ID, "SIM_STOPHOUR"))
                Obj_ModValues.Item(BuildKey(File_ID, "SIM_STOPHOUR")) = Obj_Value.Item(BuildKey(File_ID, "SIM_STOPHOUR"))
                Obj_Error.Item(BuildKey(File_ID, "SIM_STOPMIN")) = "This value may not be erroneous.  It has been referenced by another parameter value to help correct an error."
                Obj_NewValue.Item(BuildKey(File_ID, "SIM_STOPMIN")) = Obj_Value.Item(BuildKey(File_ID, "SIM_STOPMIN"))
                Obj_ModValues.Item(BuildKey(File_ID, "SIM_STOPMIN")) = Obj_Value.Item(BuildKey(File_ID, "SIM_STOPMIN"))
                Obj_Error.Item(BuildKey(File_ID, "SIM_STOPDAY")) = "This value may not be erroneous.  It has been referenced by another parameter value to help correct an error."
                Obj_NewValue.Item(BuildKey(File_ID, "SIM_STOPDAY")) = Obj_Value.Item(BuildKey(File_ID, "SIM_STOPDAY"))
                Obj_ModValues.Item(BuildKey(File_ID, "SIM_STOPDAY")) = Obj_Value.Item(BuildKey(File_ID, "SIM_STOPDAY"))
                Obj_Error.Item(BuildKey(File_ID, "SIM_STOPYEAR")) = "This value may not be erroneous.  It has been referenced by another parameter value to help correct an error."
                Obj_NewValue.Item(BuildKey(File_ID, "SIM_STOPYEAR")) = Obj_Value.Item(BuildKey(File_ID, "SIM_STOPYEAR"))
                Obj_ModValues.Item(BuildKey(File_ID, "SIM_STOPYEAR")) = Obj_Value.Item(BuildKey(File_ID, "SIM_STOPYEAR"))
            ' SIM_STARTYEAR is also a Case in Special, where it is compared with SIM_STOPYEAR.
            ' Here it only writes the seven sibling entries, SIM_STOPYEAR among them.
            Case "SIM_STARTYEAR"
                ' Same as SIM_STARTHOUR, with SIM_STARTYEAR as the source.
                Obj_Error.Item(Obj_Key) &= "  Set all other Sim. Start and Stop Times to {0} to reset this field."
                Obj_Error.Item(BuildKey(File_ID, "SIM_STARTHOUR")) = "This value may not be erroneous.  It has been referenced by another parameter value to help correct an error."
                Obj_NewValue.Item(BuildKey(File_ID, "SIM_STARTHOUR")) = Obj_Value.Item(BuildKey(File_ID, "SIM_STARTHOUR"))
                Obj_ModValues.Item(BuildKey(File_ID, "SIM_STARTHOUR")) = Obj_Value.Item(BuildKey(File_ID, "SIM_STARTHOUR"))
                Obj_Error.Item(BuildKey(File_ID, "SIM_STARTMIN")) = "This value may not be erroneous.  It has been referenced by another parameter value to help correct an error."
                Obj_NewValue.Item(BuildKey(File_ID, "SIM_STARTMIN")) = Obj_Value.Item(BuildKey(File_ID, "SIM_STARTMIN"))
                Obj_ModValues.Item(BuildKey(File_ID, "SIM_STARTMIN")) = Obj_Value.Item(BuildKey(File_ID, "SIM_STARTMIN"))
                Obj_Error.Item(BuildKey(File_ID, "SIM_STARTDAY")) = "This value may not be erroneous.  It has been referenced by another parameter value to help correct an error."
                Obj_NewValue.Item(BuildKey(File_ID, "SIM_STARTDAY")) = Obj_Value.Item(BuildKey(File_ID, "SIM_STARTDAY"))
                Obj_ModValues.Item(BuildKey(File_ID, "SIM_STARTDAY")) = Obj_Value.Item(BuildKey(File_ID, "SIM_STARTDAY"))
                Obj_Error.Item(BuildKey(File_ID, "SIM_STOPHOUR")) = "This value may not be erroneous.  It has been referenced by another parameter value to help correct an error."
                Obj_NewValue.Item(BuildKey(File_ID, "SIM_STOPHOUR")) = Obj_Value.Item(BuildKey(File_ID, "SIM_STOPHOUR"))
                Obj_ModValues.Item(BuildKey(File_ID, "SIM_STOPHOUR")) = Obj_Value.Item(BuildKey(File_ID, "SIM_STOPHOUR"))
                Obj_Error.Item(BuildKey(File_ID, "SIM_STOPMIN")) = "This value may not be erroneous.  It has been referenced by another parameter value to help correct an error."
                Obj_NewValue.Item(BuildKey(File_ID, "SIM_STOPMIN")) = Obj_Value.Item(BuildKey(File_ID, "SIM_STOPMIN"))
                Obj_ModValues.Item(BuildKey(File_ID, "SIM_STOPMIN")) = Obj_Value.Item(BuildKey(File_ID, "SIM_STOPMIN"))
                Obj_Error.Item(BuildKey(File_ID, "SIM_STOPDAY")) = "This value may not be erroneous.  It has been referenced by another parameter value to help correct an error."
                Obj_NewValue.Item(BuildKey(File_ID, "SIM_STOPDAY")) = Obj_Value.Item(BuildKey(File_ID, "SIM_STOPDAY"))
                Obj_ModValues.Item(BuildKey(File_ID, "SIM_STOPDAY")) = Obj_Value.Item(BuildKey(File_ID, "SIM_STOPDAY"))
                ' While the SIM_STOPYEAR entry stays, Special's SIM_STARTDAY, SIM_STOPDAY and
                ' SIM_STARTYEAR checks exit at their first guard. For the 'mesh_2[3]' file,
                ' MetStartYear exits as well.
                Obj_Error.Item(BuildKey(File_ID, "SIM_STOPYEAR")) = "This value may not be erroneous.  It has been referenced by another parameter value to help correct an error."
                Obj_NewValue.Item(BuildKey(File_ID, "SIM_STOPYEAR")) = Obj_Value.Item(BuildKey(File_ID, "SIM_STOPYEAR"))
                Obj_ModValues.Item(BuildKey(File_ID, "SIM_STOPYEAR")) = Obj_Value.Item(BuildKey(File_ID, "SIM_STOPYEAR"))
            ' With SIM_STOPHOUR as the source, the four start fields and the other three stop
            ' fields are written. SIM_STOPHOUR keeps its own message with the hint.
            Case "SIM_STOPHOUR"
                ' Same as SIM_STARTHOUR, with SIM_STOPHOUR as the source.
                Obj_Error.Item(Obj_Key) &= "  Set all other Sim. Start and Stop Times to {0} to reset this field."
                Obj_Error.Item(BuildKey(File_ID, "SIM_STARTHOUR")) = "This value may not be erroneous.  It has been referenced by another parameter value to help correct an error."
                Obj_NewValue.Item(BuildKey(File_ID, "SIM_STARTHOUR")) = Obj_Value.Item(BuildKey(File_ID, "SIM_STARTHOUR"))
                Obj_ModValues.Item(BuildKey(File_ID, "SIM_STARTHOUR")) = Obj_Value.Item(BuildKey(File_ID, "SIM_STARTHOUR"))
                Obj_Error.Item(BuildKey(File_ID, "SIM_STARTMIN")) = "This value may not be erroneous.  It has been referenced by another parameter value to help correct an error."
                Obj_NewValue.Item(BuildKey(File_ID, "SIM_STARTMIN")) = Obj_Value.Item(BuildKey(File_ID, "SIM_STARTMIN"))
                Obj_ModValues.Item(BuildKey(File_ID, "SIM_STARTMIN")) = Obj_Value.Item(BuildKey(File_ID, "SIM_STARTMIN"))
                Obj_Error.Item(BuildKey(File_ID, "SIM_STARTDAY")) = "This value may not be erroneous.  It has been referenced by another parameter value to help correct an error."
                Obj_NewValue.Item(BuildKey(File_ID, "SIM_STARTDAY")) = Obj_Value.Item(BuildKey(File_ID, "SIM_STARTDAY"))
                Obj_ModValues.Item(BuildKey(File_ID, "SIM_STARTDAY")) = Obj_Value.Item(BuildKey(File_ID, "SIM_STARTDAY"))
                Obj_Error.Item(BuildKey(File_ID, "SIM_STARTYEAR")) = "This value may not be erroneous.  It has been referenced by another parameter value to help correct an error."
                Obj_NewValue.Item(BuildKey(File_ID, "SIM_STARTYEAR")) = Obj_Value.Item(BuildKey(File_ID, "SIM_STARTYEAR"))
                Obj_ModValues.Item(BuildKey(File_ID, "SIM_STARTYEAR")) = Obj_Value.Item(BuildKey(File_ID, "SIM_STARTYEAR"))
                Obj_Error.Item(BuildKey(File_ID, "SIM_STOPMIN")) = "This value may not be erroneous.  It has been referenced by another parameter value to help correct an error."
                Obj_NewValue.Item(BuildKey(File_ID, "SIM_STOPMIN")) = Obj_Value.Item(BuildKey(File_ID, "SIM_STOPMIN"))
                Obj_ModValues.Item(BuildKey(File_ID, "SIM_STOPMIN")) = Obj_Value.Item(BuildKey(File_ID, "SIM_STOPMIN"))
                Obj_Error.Item(BuildKey(File_ID, "SIM_STOPDAY")) = "This value may not be erroneous.  It has been referenced by another parameter value to help correct an error."
                Obj_NewValue.Item(BuildKey(File_ID, "SIM_STOPDAY")) = Obj_Value.Item(BuildKey(File_ID, "SIM_STOPDAY"))
                Obj_ModValues.Item(BuildKey(File_ID, "SIM_STOPDAY")) = Obj_Value.Item(BuildKey(File_ID, "SIM_STOPDAY"))
                Obj_Error.Item(BuildKey(File_ID, "SIM_STOPYEAR")) = "This value may not be erroneous.  It has been referenced by another parameter value to help correct an error."
                Obj_NewValue.Item(BuildKey(File_ID, "SIM_STOPYEAR")) = Obj_Value.Item(BuildKey(File_ID, "SIM_STOPYEAR"))
                Obj_ModValues.Item(BuildKey(File_ID, "SIM_STOPYEAR")) = Obj_Value.Item(BuildKey(File_ID, "SIM_STOPYEAR"))
            ' With SIM_STOPMIN as the source, its seven siblings are the four start fields plus
            ' SIM_STOPHOUR, SIM_STOPDAY and SIM_STOPYEAR.
            Case "SIM_STOPMIN"
                ' Same as SIM_STARTHOUR, with SIM_STOPMIN as the source.
                Obj_Error.Item(Obj_Key) &= "  Set all other Sim. Start and Stop Times to {0} to reset this field."
                Obj_Error.Item(BuildKey(File_ID, "SIM_STARTHOUR")) = "This value may not be erroneous.  It has been referenced by another parameter value to help correct an error."
                Obj_NewValue.Item(BuildKey(File_ID, "SIM_STARTHOUR")) = Obj_Value.Item(BuildKey(File_ID, "SIM_STARTHOUR"))
                Obj_ModValues.Item(BuildKey(File_ID, "SIM_STARTHOUR")) = Obj_Value.Item(BuildKey(File_ID, "SIM_STARTHOUR"))
                Obj_Error.Item(BuildKey(File_ID, "SIM_STARTMIN")) = "This value may not be erroneous.  It has been referenced by another parameter value to help correct an error."
                Obj_NewValue.Item(BuildKey(File_ID, "SIM_STARTMIN")) = Obj_Value.Item(BuildKey(File_ID, "SIM_STARTMIN"))
                Obj_ModValues.Item(BuildKey(File_ID, "SIM_STARTMIN")) = Obj_Value.Item(BuildKey(File_ID, "SIM_STARTMIN"))
                Obj_Error.Item(BuildKey(File_ID, "SIM_STARTDAY")) = "This value may not be erroneous.  It has been referenced by another parameter value to help correct an error."
                Obj_NewValue.Item(BuildKey(File_ID, "SIM_STARTDAY")) = Obj_Value.Item(BuildKey(File_ID, "SIM_STARTDAY"))
                Obj_ModValues.Item(BuildKey(File_ID, "SIM_STARTDAY")) = Obj_Value.Item(BuildKey(File_ID, "SIM_STARTDAY"))
                Obj_Error.Item(BuildKey(File_ID, "SIM_STARTYEAR")) = "This value may not be erroneous.  It has been referenced by another parameter value to help correct an error."
                Obj_NewValue.Item(BuildKey(File_ID, "SIM_STARTYEAR")) = Obj_Value.Item(BuildKey(File_ID, "SIM_STARTYEAR"))
                Obj_ModValues.Item(BuildKey(File_ID, "SIM_STARTYEAR")) = Obj_Value.Item(BuildKey(File_ID, "SIM_STARTYEAR"))
                Obj_Error.Item(BuildKey(File_ID, "SIM_STOPHOUR")) = "This value may not be erroneous.  It has been referenced by another parameter value to help correct an error."
                Obj_NewValue.Item(BuildKey(File_ID, "SIM_STOPHOUR")) = Obj_Value.Item(BuildKey(File_ID, "SIM_STOPHOUR"))
                Obj_ModValues.Item(BuildKey(File_ID, "SIM_STOPHOUR")) = Obj_Value.Item(BuildKey(File_ID, "SIM_STOPHOUR"))
                Obj_Error.Item(BuildKey(File_ID, "SIM_STOPDAY")) = "This value may not be erroneous.  It has been referenced by another parameter value to help correct an error."
                Obj_NewValue.Item(BuildKey(File_ID, "SIM_STOPDAY")) = Obj_Value.Item(BuildKey(File_ID, "SIM_STOPDAY"))
                Obj_ModValues.Item(BuildKey(File_ID, "SIM_STOPDAY")) = Obj_Value.Item(BuildKey(File_ID, "SIM_STOPDAY"))
                Obj_Error.Item(BuildKey(File_ID, "SIM_STOPYEAR")) = "This value may not be erroneous.  It has been referenced by another parameter value to help correct an error."
                Obj_NewValue.Item(BuildKey(File_ID, "SIM_STOPYEAR")) = Obj_Value.Item(BuildKey(File_ID, "SIM_STOPYEAR"))
                Obj_ModValues.Item(BuildKey(File_ID, "SIM_STOPYEAR")) = Obj_Value.Item(BuildKey(File_ID, "SIM_STOPYEAR"))
            Case "SIM_STOPDAY"
                ' Here the writes to the referenced fields start before the append to this field's
                ' own message. All the keys differ, so the result matches the other cases.
                Obj_Error.Item(BuildKey(File_ID, "SIM_STOPHOUR")) = "This value may not be erroneous.  It has been referenced by another parameter value to help correct an error."
                Obj_NewValue.Item(BuildKey(File_ID, "SIM_STOPHOUR")) = Obj_Value.Item(BuildKey(File_ID, "SIM_STOPHOUR"))
                Obj_ModValues.Item(BuildKey(File_ID, "SIM_STOPHOUR")) = Obj_Value.Item(BuildKey(File_ID, "SIM_STOPHOUR"))
                ' The append reads the source's current message, so Obj_Error must already hold
                ' Obj_Key here, as QuickFix requires for every case.
                Obj_Error.Item(Obj_Key) &= "  Set all other Sim. Start and Stop Times to {0} to reset this field."
                Obj_Error.Item(BuildKey(File_ID, "SIM_STARTMIN")) = "This value may not be erroneous.  It has been referenced by another parameter value to help correct an error."
                Obj_NewValue.Item(BuildKey(File_ID, "SIM_STARTMIN")) = Obj_Value.Item(BuildKey(File_ID, "SIM_STARTMIN"))
                Obj_ModValues.Item(BuildKey(File_ID, "SIM_STARTMIN")) = Obj_Value.Item(BuildKey(File_ID, "SIM_STARTMIN"))
                Obj_Error.Item(BuildKey(File_ID, "SIM_STARTDAY")) = "This value may not be erroneous.  It has been referenced by another parameter value to help correct an error."
                Obj_NewValue.Item(BuildKey(File_ID, "SIM_STARTDAY")) = Obj_Value.Item(BuildKey(File_ID, "SIM_STARTDAY"))
                Obj_ModValues.Item(BuildKey(File_ID, "SIM_STARTDAY")) = Obj_Value.Item(BuildKey(File_ID, "SIM_STARTDAY"))
                Obj_Error.Item(BuildKey(File_ID, "SIM_STARTYEAR")) = "This value may not be erroneous.  It has been referenced by another parameter value to help correct an error."
                Obj_NewValue.Item(BuildKey(File_ID, "SIM_STARTYEAR")) = Obj_Value.Item(BuildKey(File_ID, "SIM_STARTYEAR"))
                Obj_ModValues.Item(BuildKey(File_ID, "SIM_STARTYEAR")) = Obj_Value.Item(BuildKey(File_ID, "SIM_STARTYEAR"))
                Obj_Error.Item(BuildKey(File_ID, "SIM_STOPMIN")) = "This value may not be erroneous.  It has been referenced by another parameter value to help correct an error."
                Obj_NewValue.Item(BuildKey(File_ID, "SIM_STOPMIN")) = Obj_Value.Item(BuildKey(File_ID, "SIM_STOPMIN"))
                Obj_ModValues.Item(BuildKey(File_ID, "SIM_STOPMIN")) = Obj_Value.Item(BuildKey(File_ID, "SIM_STOPMIN"))
                ' SIM_STARTHOUR comes last in this case instead of first. Each write targets its
                ' own key, so the final state matches the other cases.
                Obj_Error.Item(BuildKey(File_ID, "SIM_STARTHOUR")) = "This value may not be erroneous.  It has been referenced by another parameter value to help correct an error."
                Obj_NewValue.Item(BuildKey(File_ID, "SIM_STARTHOUR")) = Obj_Value.Item(BuildKey(File_ID, "SIM_STARTHOUR"))
                Obj_ModValues.Item(BuildKey(File_ID, "SIM_STARTHOUR")) = Obj_Value.Item(BuildKey(File_ID, "SIM_STARTHOUR"))
                ' SIM_STOPYEAR is marked here as in the other cases. With the day and year fields
                ' marked, Special's day and year checks on this file exit at their guards.
                Obj_Error.Item(BuildKey(File_ID, "SIM_STOPYEAR")) = "This value may not be erroneous.  It has been referenced by another parameter value to help correct an error."
                Obj_NewValue.Item(BuildKey(File_ID, "SIM_STOPYEAR")) = Obj_Value.Item(BuildKey(File_ID, "SIM_STOPYEAR"))
                Obj_ModValues.Item(BuildKey(File_ID, "SIM_STOPYEAR")) = Obj_Value.Item(BuildKey(File_ID, "SIM_STOPYEAR"))
            Case "SIM_STOPYEAR"
                ' Same as SIM_STOPDAY, with SIM_STOPYEAR as the source. The order of writes does
                ' not change the result.
                Obj_Error.Item(BuildKey(File_ID, "SIM_STOPHOUR")) = "This value may not be erroneous.  It has been referenced by another parameter value to help correct an error."
                Obj_NewValue.Item(BuildKey(File_ID, "SIM_STOPHOUR")) = Obj_Value.Item(BuildKey(File_ID, "SIM_STOPHOUR"))
                Obj_ModValues.Item(BuildKey(File_ID, "SIM_STOPHOUR")) = Obj_Value.Item(BuildKey(File_ID, "SIM_STOPHOUR"))
                ' Same append as in SIM_STOPDAY, placed after the first sibling's writes. The hint
                ' lands on SIM_STOPYEAR's own message.
                Obj_Error.Item(Obj_Key) &= "  Set all other Sim. Start and Stop Times to {0} to reset this field."
                Obj_Error.Item(BuildKey(File_ID, "SIM_STARTMIN")) = "This value may not be erroneous.  It has been referenced by another parameter value to help correct an error."
                Obj_NewValue.Item(BuildKey(File_ID, "SIM_STARTMIN")) = Obj_Value.Item(BuildKey(File_ID, "SIM_STARTMIN"))
                Obj_ModValues.Item(BuildKey(File_ID, "SIM_STARTMIN")) = Obj_Value.Item(BuildKey(File_ID, "SIM_STARTMIN"))
                Obj_Error.Item(BuildKey(File_ID, "SIM_STARTDAY")) = "This value may not be erroneous.  It has been referenced by another parameter value to help correct an error."
                Obj_NewValue.Item(BuildKey(File_ID, "SIM_STARTDAY")) = Obj_Value.Item(BuildKey(File_ID, "SIM_STARTDAY"))
                Obj_ModValues.Item(BuildKey(File_ID, "SIM_STARTDAY")) = Obj_Value.Item(BuildKey(File_ID, "SIM_STARTDAY"))
                Obj_Error.Item(BuildKey(File_ID, "SIM_STARTYEAR")) = "This value may not be erroneous.  It has been referenced by another parameter value to help correct an error."
                Obj_NewValue.Item(BuildKey(File_ID, "SIM_STARTYEAR")) = Obj_Value.Item(BuildKey(File_ID, "SIM_STARTYEAR"))
                Obj_ModValues.Item(BuildKey(File_ID, "SIM_STARTYEAR")) = Obj_Value.Item(BuildKey(File_ID, "SIM_STARTYEAR"))
                Obj_Error.Item(BuildKey(File_ID, "SIM_STOPMIN")) = "This value may not be erroneous.  It has been referenced by another parameter value to help correct an error."
                Obj_NewValue.Item(BuildKey(File_ID, "SIM_STOPMIN")) = Obj_Value.Item(BuildKey(File_ID, "SIM_STOPMIN"))
                Obj_ModValues.Item(BuildKey(File_ID, "SIM_STOPMIN")) = Obj_Value.Item(BuildKey(File_ID, "SIM_STOPMIN"))
                Obj_Error.Item(BuildKey(File_ID, "SIM_STOPDAY")) = "This value may not be erroneous.  It has been referenced by another parameter value to help correct an error."
                Obj_NewValue.Item(BuildKey(File_ID, "SIM_STOPDAY")) = Obj_Value.Item(BuildKey(File_ID, "SIM_STOPDAY"))
                Obj_ModValues.Item(BuildKey(File_ID, "SIM_STOPDAY")) = Obj_Value.Item(BuildKey(File_ID, "SIM_STOPDAY"))
                ' This last sibling completes the seven. After this case all eight group fields
                ' hold Obj_Error entries, as in every other case of the group.
                Obj_Error.Item(BuildKey(File_ID, "SIM_STARTHOUR")) = "This value may not be erroneous.  It has been referenced by another parameter value to help correct an error."
                Obj_NewValue.Item(BuildKey(File_ID, "SIM_STARTHOUR")) = Obj_Value.Item(BuildKey(File_ID, "SIM_STARTHOUR"))
                Obj_ModValues.Item(BuildKey(File_ID, "SIM_STARTHOUR")) = Obj_Value.Item(BuildKey(File_ID, "SIM_STARTHOUR"))
        End Select
    End Sub
    ''' <summary>
    ''' Runs cross-field checks for one key. The value under test comes from Obj_ModValues and the
    ''' related fields from Obj_Value. Messages go to Obj_Error and suggestions to Obj_NewValue.
    ''' Related fields that take part in a failed check are marked as referenced and restored to
    ''' their file values. Every case except ZBLD first leaves the Select when a related field
    ''' already has an error entry. The final block may clear Obj_ShowWarn for the key, so that
    ''' later calls return at once.
    ''' </summary>
    Public Sub Special(ByRef Obj_Error As Dictionary(Of String, String), ByRef Obj_NewValue As Dictionary(Of String, String), ByVal Obj_Key As String, ByRef Obj_ModValues As Dictionary(Of String, String), ByVal Obj_Value As Dictionary(Of String, String), ByRef Obj_ShowWarn As Dictionary(Of String, Boolean), ByVal Obj_DefaultValue As String, ByVal Obj_GRU As Integer, ByVal Obj_Bound As Integer)
        ' Item throws KeyNotFoundException when Obj_ShowWarn lacks Obj_Key. Once the final block
        ' has set this flag to False, later calls for the same key return here immediately.
        If Obj_ShowWarn(Obj_Key) = False Then
            ' Exit Sub also skips the final block, so the flag stays False and no dictionary is
            ' written.
            Exit Sub
        End If
        ' Same file-part extraction as in QuickFix, so 'mesh_2[4;FCAN[2:1]]' gives 'mesh_2[4]'.
        ' FCAN and every BuildKey call on File_ID below need this value to be non-empty.
        Dim File_ID As String = ""
        If Obj_Key.Contains(";") Then
            File_ID = Obj_Key.Substring(0, Obj_Key.IndexOf(";")) & "]"
        End If
        ' Cuts "LAMN[2:1]" down to "LAMN", as in QuickFix. The GRU and index come from the
        ' parameters, not from the key.
        Dim Temp_ID As String = ReturnKey(File_ID, Obj_Key)
        ' Only the part before '[' chooses the case, so every GRU and index of one parameter share
        ' a case.
        If Temp_ID.Contains("[") Then
            Temp_ID = Temp_ID.Remove(Temp_ID.IndexOf("["))
        End If

        ' A key whose name has no case here still reaches the final ShowWarn block.
        Select Case Temp_ID
            ' The canopy fractions of one GRU are checked as a set, and their sum in percent must
            ' come to 100.
            Case "FCAN"
                ' Collects the file values of the GRU's fractions, keyed by their full keys. It is
                ' filled only if the loop below finishes without leaving the Select.
                Dim Sum_FCAN_Temp As Dictionary(Of String, String) = New Dictionary(Of String, String)
                ' Every key in Obj_Value is scanned, so the work grows with the total number of
                ' file values, not just with this GRU's.
                For Each Temp_Key As String In Obj_Value.Keys
                    ' Matches every canopy fraction of this GRU in this file by its prefix, for
                    ' example "mesh_2[4;FCAN[2:". The "[" before the GRU number and the ":" after
                    ' it stop GRU 2 from also matching 12 or 21.
                    If Temp_Key.Contains(File_ID.Substring(0, File_ID.Length - 1) & ";FCAN[" & Obj_GRU.ToString & ":") = True Then
                        If Obj_Error.ContainsKey(Temp_Key) Then
                            ' Exit Select inside the loop leaves the whole Select Case. If any
                            ' fraction of this GRU, including this key itself, already has an
                            ' error entry, no sum check is made.
                            Exit Select
                        Else
                            ' Keys from Obj_Value.Keys are unique, so Add never meets a duplicate
                            ' here. The value stored is the file value, even for Obj_Key.
                            Sum_FCAN_Temp.Add(Temp_Key, Obj_Value.Item(Temp_Key))
                        End If
                    End If
                Next
                ' The sum is kept in percent, with each fraction multiplied by 100 before it is
                ' added.
                Dim Sum_FCAN As Double = 0
                For Each Temp_Key As String In Sum_FCAN_Temp.Keys
                    ' Fractions are scaled to percent before summing. The file value of the key
                    ' under test is skipped here, and its value from Obj_ModValues is added after
                    ' the loop instead. Non-numeric siblings count as zero.
                    If IsNumeric(Sum_FCAN_Temp.Item(Temp_Key)) And Not Temp_Key = Obj_Key Then
                        ' The And operator evaluates both sides, which does no harm here because
                        ' neither side can throw.
                        Sum_FCAN += (Convert.ToDouble(Sum_FCAN_Temp.Item(Temp_Key)) * 100)
                    End If
                Next
                Sum_FCAN += (Convert.ToDouble(Obj_ModValues.Item(Obj_Key)) * 100)
                ' Example: siblings 0.5 and 0.3 with 0.1 under test give 50 + 30 + 10 = 90, which
                ' is not 100. Every fraction of the GRU is flagged, and this one is offered (100 -
                ' 80) / 100 = 0.2. The sum is rounded, as 13 + 29 + 58 in floating point is not 100.
                If Not Math.Round(Sum_FCAN, 6) = 100 Then
                    ' The loop covers every matched fraction, including the key under test, so
                    ' each of them gets the same message naming the GRU.
                    For Each Temp_Key As String In Sum_FCAN_Temp.Keys
                        Obj_Error.Item(Temp_Key) = "The sum of the canopy types (GRU " & Obj_GRU.ToString & ") must equal {1}."
                        ' Each fraction is offered its file value. For Obj_Key, this suggestion is
                        ' replaced below by the remainder.
                        Obj_NewValue.Item(Temp_Key) = Obj_Value.Item(Temp_Key)
                        ' Siblings have their values in Obj_ModValues reset to the file values.
                        ' The key under test keeps its own.
                        If Not Temp_Key = Obj_Key Then Obj_ModValues.Item(Temp_Key) = Obj_Value.Item(Temp_Key)
                    Next
                    ' The removal must come after the loop, because changing Sum_FCAN_Temp while
                    ' enumerating its Keys throws InvalidOperationException. The recomputed sum
                    ' covers the siblings only.
                    Sum_FCAN_Temp.Remove(Obj_Key)
                    ' The sum is reset before the siblings are added again. With Obj_Key removed,
                    ' the result equals the sibling part of the first sum, 80 in the example
                    ' above.
                    Sum_FCAN = 0
                    For Each Temp_Key As String In Sum_FCAN_Temp.Keys
                        ' Non-numeric siblings again count as zero, so the remainder treats them
                        ' as empty.
                        If IsNumeric(Sum_FCAN_Temp.Item(Temp_Key)) Then
                            Sum_FCAN += (Convert.ToDouble(Sum_FCAN_Temp.Item(Temp_Key)) * 100)
                        End If
                    Next
                    ' Overwrites the file value the loop above set for this key with the
                    ' remainder. The result is negative when the siblings alone sum to more than
                    ' 1.
                    Obj_NewValue.Item(Obj_Key) = ((100 - Sum_FCAN) / 100).ToString
                End If
            ' The day and year keys are both built on File_ID, so a day is always compared with
            ' the year field of the same file.
            Case "HourlyStartDay"
                ' A day is checked only when its year has no error entry and is numeric. The year
                ' is read from the file values, not from Obj_ModValues.
                If Obj_Error.ContainsKey(BuildKey(File_ID, "HourlyStartYear")) Then
                    ' Exit Select skips the rest of this case but still reaches the final ShowWarn
                    ' block.
                    Exit Select
                ElseIf Not IsNumeric(Obj_Value.Item(BuildKey(File_ID, "HourlyStartYear"))) Then
                    ' A non-numeric year cannot be tested for a leap year, so the day is left
                    ' alone.
                    Exit Select
                ElseIf Not ((Convert.ToDouble(Obj_Value.Item(BuildKey(File_ID, "HourlyStartYear"))) Mod 4) = 0) Or (Convert.ToDouble(Obj_Value.Item(BuildKey(File_ID, "HourlyStartYear"))) Mod 100) = 0 And Not ((Convert.ToDouble(Obj_Value.Item(BuildKey(File_ID, "HourlyStartYear"))) Mod 400) = 0) Then
                    ' The bounds are inclusive: 1 and 365 pass, while 0 and 366 fail. A fractional
                    ' day such as 365.5 also fails. This value gets no IsNumeric check first.
                    If Convert.ToDouble(Obj_ModValues.Item(Obj_Key)) < 1 Or Convert.ToDouble(Obj_ModValues.Item(Obj_Key)) > 365 Then
                        ' The message contains neither 'a warning' nor 'correct an error', so the
                        ' final block leaves Obj_ShowWarn set and the check runs again on the next
                        ' call.
                        Obj_Error.Item(Obj_Key) = "The value {" & Obj_ModValues.Item(Obj_Key) & "} must be greater than or equal to {1} and less than or equal to {365}."
                        ' Days out of range in either direction get 365 as the suggestion, so 0 is
                        ' offered 365 just as 366 is.
                        Obj_NewValue.Item(Obj_Key) = "365"
                    End If
                End If
            ' Same common-year day check as HourlyStartDay, reading the hourly stop year instead.
            Case "HourlyStopDay"
                If Obj_Error.ContainsKey(BuildKey(File_ID, "HourlyStopYear")) Then
                    Exit Select
                ElseIf Not IsNumeric(Obj_Value.Item(BuildKey(File_ID, "HourlyStopYear"))) Then
                    Exit Select
                ElseIf Not ((Convert.ToDouble(Obj_Value.Item(BuildKey(File_ID, "HourlyStopYear"))) Mod 4) = 0) Or (Convert.ToDouble(Obj_Value.Item(BuildKey(File_ID, "HourlyStopYear"))) Mod 100) = 0 And Not ((Convert.ToDouble(Obj_Value.Item(BuildKey(File_ID, "HourlyStopYear"))) Mod 400) = 0) Then
                    If Convert.ToDouble(Obj_ModValues.Item(Obj_Key)) < 1 Or Convert.ToDouble(Obj_ModValues.Item(Obj_Key)) > 365 Then
                        Obj_Error.Item(Obj_Key) = "The value {" & Obj_ModValues.Item(Obj_Key) & "} must be greater than or equal to {1} and less than or equal to {365}."
                        ' A stop day out of range in either direction is offered 365, just as a
                        ' start day is.
                        Obj_NewValue.Item(Obj_Key) = "365"
                    End If
                End If
            ' The start year under test is compared with the file stop year, and equal years pass.
            Case "HourlyStartYear"
                If Obj_Error.ContainsKey(BuildKey(File_ID, "HourlyStopYear")) Then
                    Exit Select
                ElseIf Not IsNumeric(Obj_Value.Item(BuildKey(File_ID, "HourlyStopYear"))) Then
                    Exit Select
                ElseIf Convert.ToDouble(Obj_ModValues.Item(Obj_Key)) > Convert.ToDouble(Obj_Value.Item(BuildKey(File_ID, "HourlyStopYear"))) Then
                    Obj_Error.Item(Obj_Key) = "The value {" & Obj_ModValues.Item(Obj_Key) & "} must be less than or equal to the CLASS hourly output stop year {" & Obj_Value.Item(BuildKey(File_ID, "HourlyStopYear")) & "}."
                    ' The suggestion is the stop year's text as read from the file, not a computed
                    ' value.
                    Obj_NewValue.Item(Obj_Key) = Obj_Value.Item(BuildKey(File_ID, "HourlyStopYear"))
                    ' The stop year's referenced text contains 'correct an error'. The start
                    ' year's own message contains neither phrase, so the final block leaves the
                    ' start year's flag set.
                    Obj_Error.Item(BuildKey(File_ID, "HourlyStopYear")) = "This value may not be erroneous.  It has been referenced by another parameter value to help correct an error."
                    Obj_NewValue.Item(BuildKey(File_ID, "HourlyStopYear")) = Obj_Value.Item(BuildKey(File_ID, "HourlyStopYear"))
                    ' Restoring the stop year's value under test means later checks read the
                    ' unedited stop year.
                    Obj_ModValues.Item(BuildKey(File_ID, "HourlyStopYear")) = Obj_Value.Item(BuildKey(File_ID, "HourlyStopYear"))
                End If
            ' Daily start day, checked in a common daily start year by the same rule as the hourly
            ' days.
            Case "DailyStartDay"
                If Obj_Error.ContainsKey(BuildKey(File_ID, "DailyStartYear")) Then
                    Exit Select
                ElseIf Not IsNumeric(Obj_Value.Item(BuildKey(File_ID, "DailyStartYear"))) Then
                    Exit Select
                ElseIf Not ((Convert.ToDouble(Obj_Value.Item(BuildKey(File_ID, "DailyStartYear"))) Mod 4) = 0) Or (Convert.ToDouble(Obj_Value.Item(BuildKey(File_ID, "DailyStartYear"))) Mod 100) = 0 And Not ((Convert.ToDouble(Obj_Value.Item(BuildKey(File_ID, "DailyStartYear"))) Mod 400) = 0) Then
                    If Convert.ToDouble(Obj_ModValues.Item(Obj_Key)) < 1 Or Convert.ToDouble(Obj_ModValues.Item(Obj_Key)) > 365 Then
                        Obj_Error.Item(Obj_Key) = "The value {" & Obj_ModValues.Item(Obj_Key) & "} must be greater than or equal to {1} and less than or equal to {365}."
                        ' Out-of-range days in either direction are offered 365.
                        Obj_NewValue.Item(Obj_Key) = "365"
                    End If
                End If
            ' Daily stop day. In a common stop year such as 2019 it must lie in 1 to 365.
            Case "DailyStopDay"
                If Obj_Error.ContainsKey(BuildKey(File_ID, "DailyStopYear")) Then
                    Exit Select
                ElseIf Not IsNumeric(Obj_Value.Item(BuildKey(File_ID, "DailyStopYear"))) Then
                    Exit Select
                ElseIf Not ((Convert.ToDouble(Obj_Value.Item(BuildKey(File_ID, "DailyStopYear"))) Mod 4) = 0) Or (Convert.ToDouble(Obj_Value.Item(BuildKey(File_ID, "DailyStopYear"))) Mod 100) = 0 And Not ((Convert.ToDouble(Obj_Value.Item(BuildKey(File_ID, "DailyStopYear"))) Mod 400) = 0) Then
                    If Convert.ToDouble(Obj_ModValues.Item(Obj_Key)) < 1 Or Convert.ToDouble(Obj_ModValues.Item(Obj_Key)) > 365 Then
                        Obj_Error.Item(Obj_Key) = "The value {" & Obj_ModValues.Item(Obj_Key) & "} must be greater than or equal to {1} and less than or equal to {365}."
                        ' The message for this key contains neither final-block phrase, so the key
                        ' stays active after this call.
                        Obj_NewValue.Item(Obj_Key) = "365"
                    End If
                End If
            ' Daily start year against daily stop year, with the same rules as HourlyStartYear. A
            ' start year of 2015 with a stop year of 2014 is offered 2014.
            Case "DailyStartYear"
                If Obj_Error.ContainsKey(BuildKey(File_ID, "DailyStopYear")) Then
                    Exit Select
                ElseIf Not IsNumeric(Obj_Value.Item(BuildKey(File_ID, "DailyStopYear"))) Then
                    Exit Select
                ElseIf Convert.ToDouble(Obj_ModValues.Item(Obj_Key)) > Convert.ToDouble(Obj_Value.Item(BuildKey(File_ID, "DailyStopYear"))) Then
                    Obj_Error.Item(Obj_Key) = "The value {" & Obj_ModValues.Item(Obj_Key) & "} must be less than or equal to the CLASS daily output stop year {" & Obj_Value.Item(BuildKey(File_ID, "DailyStopYear")) & "}."
                    ' The suggestion is the stop year exactly as it appears in the file values.
                    Obj_NewValue.Item(Obj_Key) = Obj_Value.Item(BuildKey(File_ID, "DailyStopYear"))
                    ' The daily stop year is marked as referenced and restored, in the same way as
                    ' the hourly stop year.
                    Obj_Error.Item(BuildKey(File_ID, "DailyStopYear")) = "This value may not be erroneous.  It has been referenced by another parameter value to help correct an error."
                    Obj_NewValue.Item(BuildKey(File_ID, "DailyStopYear")) = Obj_Value.Item(BuildKey(File_ID, "DailyStopYear"))
                    Obj_ModValues.Item(BuildKey(File_ID, "DailyStopYear")) = Obj_Value.Item(BuildKey(File_ID, "DailyStopYear"))
                End If
            ' 'SimStartDay' differs from the 'SIM_STARTDAY' case further down, so the two names
            ' are separate keys with separate checks.
            Case "SimStartDay"
                If Obj_Error.ContainsKey(BuildKey(File_ID, "SimStartYear")) Then
                    Exit Select
                ElseIf Not IsNumeric(Obj_Value.Item(BuildKey(File_ID, "SimStartYear"))) Then
                    Exit Select
                ElseIf Not ((Convert.ToDouble(Obj_Value.Item(BuildKey(File_ID, "SimStartYear"))) Mod 4) = 0) Or (Convert.ToDouble(Obj_Value.Item(BuildKey(File_ID, "SimStartYear"))) Mod 100) = 0 And Not ((Convert.ToDouble(Obj_Value.Item(BuildKey(File_ID, "SimStartYear"))) Mod 400) = 0) Then
                    If Convert.ToDouble(Obj_ModValues.Item(Obj_Key)) < 1 Or Convert.ToDouble(Obj_ModValues.Item(Obj_Key)) > 365 Then
                        Obj_Error.Item(Obj_Key) = "The value {" & Obj_ModValues.Item(Obj_Key) & "} must be greater than or equal to {1} and less than or equal to {365}."
                        ' As with the other day checks, a day of 0 and a day of 366 are both
                        ' offered 365.
                        Obj_NewValue.Item(Obj_Key) = "365"
                    End If
                End If
            ' Simulation stop day, checked by the same rule in a common SimStopYear.
            Case "SimStopDay"
                If Obj_Error.ContainsKey(BuildKey(File_ID, "SimStopYear")) Then
                    Exit Select
                ElseIf Not IsNumeric(Obj_Value.Item(BuildKey(File_ID, "SimStopYear"))) Then
                    Exit Select
                ElseIf Not ((Convert.ToDouble(Obj_Value.Item(BuildKey(File_ID, "SimStopYear"))) Mod 4) = 0) Or (Convert.ToDouble(Obj_Value.Item(BuildKey(File_ID, "SimStopYear"))) Mod 100) = 0 And Not ((Convert.ToDouble(Obj_Value.Item(BuildKey(File_ID, "SimStopYear"))) Mod 400) = 0) Then
                    If Convert.ToDouble(Obj_ModValues.Item(Obj_Key)) < 1 Or Convert.ToDouble(Obj_ModValues.Item(Obj_Key)) > 365 Then
                        Obj_Error.Item(Obj_Key) = "The value {" & Obj_ModValues.Item(Obj_Key) & "} must be greater than or equal to {1} and less than or equal to {365}."
                        ' The suggestion is the fixed string '365'.
                        Obj_NewValue.Item(Obj_Key) = "365"
                    End If
                End If
            ' SimStartYear is compared with the file value of SimStopYear, and equal years pass.
            Case "SimStartYear"
                If Obj_Error.ContainsKey(BuildKey(File_ID, "SimStopYear")) Then
                    Exit Select
                ElseIf Not IsNumeric(Obj_Value.Item(BuildKey(File_ID, "SimStopYear"))) Then
                    Exit Select
                ElseIf Convert.ToDouble(Obj_ModValues.Item(Obj_Key)) > Convert.ToDouble(Obj_Value.Item(BuildKey(File_ID, "SimStopYear"))) Then
                    Obj_Error.Item(Obj_Key) = "The value {" & Obj_ModValues.Item(Obj_Key) & "} must be less than or equal to the CLASS simulation stop year {" & Obj_Value.Item(BuildKey(File_ID, "SimStopYear")) & "}."
                    Obj_NewValue.Item(Obj_Key) = Obj_Value.Item(BuildKey(File_ID, "SimStopYear"))
                    ' SimStopYear gets the referenced text and its file value, and its value under
                    ' test is restored.
                    Obj_Error.Item(BuildKey(File_ID, "SimStopYear")) = "This value may not be erroneous.  It has been referenced by another parameter value to help correct an error."
                    Obj_NewValue.Item(BuildKey(File_ID, "SimStopYear")) = Obj_Value.Item(BuildKey(File_ID, "SimStopYear"))
                    Obj_ModValues.Item(BuildKey(File_ID, "SimStopYear")) = Obj_Value.Item(BuildKey(File_ID, "SimStopYear"))
                End If
            ' MetStartDay is checked against MetStartYear of the same file with the same
            ' common-year rule.
            Case "MetStartDay"
                If Obj_Error.ContainsKey(BuildKey(File_ID, "MetStartYear")) Then
                    Exit Select
                ElseIf Not IsNumeric(Obj_Value.Item(BuildKey(File_ID, "MetStartYear"))) Then
                    Exit Select
                ElseIf Not ((Convert.ToDouble(Obj_Value.Item(BuildKey(File_ID, "MetStartYear"))) Mod 4) = 0) Or (Convert.ToDouble(Obj_Value.Item(BuildKey(File_ID, "MetStartYear"))) Mod 100) = 0 And Not ((Convert.ToDouble(Obj_Value.Item(BuildKey(File_ID, "MetStartYear"))) Mod 400) = 0) Then
                    If Convert.ToDouble(Obj_ModValues.Item(Obj_Key)) < 1 Or Convert.ToDouble(Obj_ModValues.Item(Obj_Key)) > 365 Then
                        Obj_Error.Item(Obj_Key) = "The value {" & Obj_ModValues.Item(Obj_Key) & "} must be greater than or equal to {1} and less than or equal to {365}."
                        ' A day out of range is offered 365, whatever side of the range it lies
                        ' on.
                        Obj_NewValue.Item(Obj_Key) = "365"
                    End If
                End If
            Case "MetStartYear"
                ' The simulation years are always read from "mesh_2[3]", whichever file this key
                ' came from.
                If Obj_Error.ContainsKey(BuildKey("mesh_2[3]", "SIM_STARTYEAR")) Or Obj_Error.ContainsKey(BuildKey("mesh_2[3]", "SIM_STOPYEAR")) Then
                    Exit Select
                ElseIf Not IsNumeric(Obj_Value.Item(BuildKey("mesh_2[3]", "SIM_STARTYEAR"))) Or Not IsNumeric(Obj_Value.Item(BuildKey("mesh_2[3]", "SIM_STOPYEAR"))) Then
                    Exit Select
                ElseIf Convert.ToDouble(Obj_Value.Item(BuildKey("mesh_2[3]", "SIM_STARTYEAR"))) = 0 And Convert.ToDouble(Obj_Value.Item(BuildKey("mesh_2[3]", "SIM_STOPYEAR"))) = 0 Then
                    Exit Select
                ElseIf Convert.ToDouble(Obj_ModValues.Item(Obj_Key)) < Convert.ToDouble(Obj_Value.Item(BuildKey("mesh_2[3]", "SIM_STARTYEAR"))) Or Convert.ToDouble(Obj_ModValues.Item(Obj_Key)) > Convert.ToDouble(Obj_Value.Item(BuildKey("mesh_2[3]", "SIM_STOPYEAR"))) Then
                    Obj_Error.Item(Obj_Key) = "The value {" & Obj_ModValues.Item(Obj_Key) & "} must be greater than or equal to the simulation start date {" & Obj_Value.Item(BuildKey("mesh_2[3]", "SIM_STARTYEAR")) & "} and less than or equal to simulation stop date {" & Obj_Value.Item(BuildKey("mesh_2[3]", "SIM_STOPYEAR")) & "}."
                    ' The suggestion is always the start year, even for a value above the stop
                    ' year. For example, 2015 in the 2000 to 2010 window is offered 2000.
                    Obj_NewValue.Item(Obj_Key) = Obj_Value.Item(BuildKey("mesh_2[3]", "SIM_STARTYEAR"))
                    ' Both simulation years are marked as referenced and restored, in the
                    ' 'mesh_2[3]' file, whatever file the met year came from.
                    Obj_Error.Item(BuildKey("mesh_2[3]", "SIM_STARTYEAR")) = "This value may not be erroneous.  It has been referenced by another parameter value to help correct an error."
                    Obj_NewValue.Item(BuildKey("mesh_2[3]", "SIM_STARTYEAR")) = Obj_Value.Item(BuildKey("mesh_2[3]", "SIM_STARTYEAR"))
                    Obj_ModValues.Item(BuildKey("mesh_2[3]", "SIM_STARTYEAR")) = Obj_Value.Item(BuildKey("mesh_2[3]", "SIM_STARTYEAR"))
                    Obj_Error.Item(BuildKey("mesh_2[3]", "SIM_STOPYEAR")) = "This value may not be erroneous.  It has been referenced by another parameter value to help correct an error."
                    Obj_NewValue.Item(BuildKey("mesh_2[3]", "SIM_STOPYEAR")) = Obj_Value.Item(BuildKey("mesh_2[3]", "SIM_STOPYEAR"))
                    Obj_ModValues.Item(BuildKey("mesh_2[3]", "SIM_STOPYEAR")) = Obj_Value.Item(BuildKey("mesh_2[3]", "SIM_STOPYEAR"))
                End If
            Case "LAMX"
                ' Compares against LAMN of the same GRU and canopy index, whose key has the form
                ' "...;LAMN[g:b]]".
                If Obj_Error.ContainsKey(BuildKey(File_ID, "LAMN", Obj_GRU, Obj_Bound)) Then
                    Exit Select
                ElseIf Not IsNumeric(Obj_Value.Item(BuildKey(File_ID, "LAMN", Obj_GRU, Obj_Bound))) Then
                    Exit Select
                ElseIf Convert.ToDouble(Obj_ModValues.Item(Obj_Key)) < Convert.ToDouble(Obj_Value.Item(BuildKey(File_ID, "LAMN", Obj_GRU, Obj_Bound))) Then
                    ' The LAMN message contains 'a warning', and LAMN's file value is kept as its
                    ' suggestion, so the field is flagged but not changed.
                    Obj_Error.Item(BuildKey(File_ID, "LAMN", Obj_GRU, Obj_Bound)) = "The value {" & Obj_Value.Item(BuildKey(File_ID, "LAMN", Obj_GRU, Obj_Bound)) & "} (GRU " & Obj_GRU.ToString & ", Canopy Type " & Obj_Bound.ToString & ") should be less than or equal to {" & Obj_ModValues.Item(Obj_Key) & "}, the maximum leaf-area index (LAMX) of this canopy.  This is a warning, the value may not be erroneous and has not been changed."
                    Obj_NewValue.Item(BuildKey(File_ID, "LAMN", Obj_GRU, Obj_Bound)) = Obj_Value.Item(BuildKey(File_ID, "LAMN", Obj_GRU, Obj_Bound))
                    ' LAMN's value under test is restored to its file value, which is the value
                    ' just compared against.
                    Obj_ModValues.Item(BuildKey(File_ID, "LAMN", Obj_GRU, Obj_Bound)) = Obj_Value.Item(BuildKey(File_ID, "LAMN", Obj_GRU, Obj_Bound))
                    ' The LAMX message contains 'correct an error', so the final block switches
                    ' this key's Obj_ShowWarn flag to False in the same call.
                    Obj_Error.Item(Obj_Key) = "This value (GRU " & Obj_GRU.ToString & ", Canopy Type " & Obj_Bound.ToString & ") may not be erroneous.  It has been referenced by another parameter value to help correct an error."
                    ' LAMX is offered its own value under test, so accepting the suggestion keeps
                    ' it.
                    Obj_NewValue.Item(Obj_Key) = Obj_ModValues.Item(Obj_Key)
                End If
            Case "TBAR"
                ' THLQ and THIC of the same GRU and index are checked against the sign of TBAR. A
                ' TBAR of exactly 0 falls in the first branch.
                If Obj_Error.ContainsKey(BuildKey(File_ID, "THLQ", Obj_GRU, Obj_Bound)) Or Obj_Error.ContainsKey(BuildKey(File_ID, "THIC", Obj_GRU, Obj_Bound)) Then
                    Exit Select
                ElseIf Not IsNumeric(Obj_Value.Item(BuildKey(File_ID, "THLQ", Obj_GRU, Obj_Bound))) Or Not IsNumeric(Obj_Value.Item(BuildKey(File_ID, "THIC", Obj_GRU, Obj_Bound))) Then
                    Exit Select
                ElseIf Convert.ToDouble(Obj_ModValues.Item(Obj_Key)) <= 0 Then
                    ' Examples: TBAR -2 with THLQ 0.1 and THIC 0 flags both fields, and TBAR 5
                    ' with THLQ 0.04 and THIC 0.2 also flags both. A THLQ of exactly 0.04 counts
                    ' as "equal to {0.04}". All of these are warnings, and the values are kept.
                    If Convert.ToDouble(Obj_Value.Item(BuildKey(File_ID, "THLQ", Obj_GRU, Obj_Bound))) > 0.04 Then
                        ' The THLQ message contains 'a warning', and THLQ keeps its file value as
                        ' both its suggestion and its value under test.
                        Obj_Error.Item(BuildKey(File_ID, "THLQ", Obj_GRU, Obj_Bound)) = "The value {" & Obj_Value.Item(BuildKey(File_ID, "THLQ", Obj_GRU, Obj_Bound)) & "} (GRU " & Obj_GRU.ToString & ", Field " & Obj_Bound.ToString & ") should be equal to {0.04} because the temperature of the soil layer is less than or equal to {0}.  This is a warning, the value may not be erroneous and has not been changed."
                        Obj_NewValue.Item(BuildKey(File_ID, "THLQ", Obj_GRU, Obj_Bound)) = Obj_Value.Item(BuildKey(File_ID, "THLQ", Obj_GRU, Obj_Bound))
                        Obj_ModValues.Item(BuildKey(File_ID, "THLQ", Obj_GRU, Obj_Bound)) = Obj_Value.Item(BuildKey(File_ID, "THLQ", Obj_GRU, Obj_Bound))
                    End If
                    ' In the cold branch only a THIC of exactly 0 is flagged. Any other value,
                    ' including a negative one, passes.
                    If Convert.ToDouble(Obj_Value.Item(BuildKey(File_ID, "THIC", Obj_GRU, Obj_Bound))) = 0 Then
                        Obj_Error.Item(BuildKey(File_ID, "THIC", Obj_GRU, Obj_Bound)) = "The value {" & Obj_Value.Item(BuildKey(File_ID, "THIC", Obj_GRU, Obj_Bound)) & "} (GRU " & Obj_GRU.ToString & ", Field " & Obj_Bound.ToString & ") should be greater than {0} because the temperature of the soil layer is less than or equal to {0}.  This is a warning, the value may not be erroneous and has not been changed."
                        Obj_NewValue.Item(BuildKey(File_ID, "THIC", Obj_GRU, Obj_Bound)) = Obj_Value.Item(BuildKey(File_ID, "THIC", Obj_GRU, Obj_Bound))
                        Obj_ModValues.Item(BuildKey(File_ID, "THIC", Obj_GRU, Obj_Bound)) = Obj_Value.Item(BuildKey(File_ID, "THIC", Obj_GRU, Obj_Bound))
                    End If
                ElseIf Convert.ToDouble(Obj_ModValues.Item(Obj_Key)) > 0 Then
                    ' In this warm branch a THLQ at or below 0.04 is flagged, so 0.04 itself is
                    ' flagged here although it passes in the cold branch.
                    If Convert.ToDouble(Obj_Value.Item(BuildKey(File_ID, "THLQ", Obj_GRU, Obj_Bound))) <= 0.04 Then
                        Obj_Error.Item(BuildKey(File_ID, "THLQ", Obj_GRU, Obj_Bound)) = "The value {" & Obj_Value.Item(BuildKey(File_ID, "THLQ", Obj_GRU, Obj_Bound)) & "} (GRU " & Obj_GRU.ToString & ", Field " & Obj_Bound.ToString & ") should be greater than {0.04} because the temperature of the soil layer is greater than {0}.  This is a warning, the value may not be erroneous and has not been changed."
                        Obj_NewValue.Item(BuildKey(File_ID, "THLQ", Obj_GRU, Obj_Bound)) = Obj_Value.Item(BuildKey(File_ID, "THLQ", Obj_GRU, Obj_Bound))
                        Obj_ModValues.Item(BuildKey(File_ID, "THLQ", Obj_GRU, Obj_Bound)) = Obj_Value.Item(BuildKey(File_ID, "THLQ", Obj_GRU, Obj_Bound))
                    End If
                    ' When the layer is above 0, any positive THIC is flagged.
                    If Convert.ToDouble(Obj_Value.Item(BuildKey(File_ID, "THIC", Obj_GRU, Obj_Bound))) > 0 Then
                        Obj_Error.Item(BuildKey(File_ID, "THIC", Obj_GRU, Obj_Bound)) = "The value {" & Obj_Value.Item(BuildKey(File_ID, "THIC", Obj_GRU, Obj_Bound)) & "} (GRU " & Obj_GRU.ToString & ", Field " & Obj_Bound.ToString & ") should be less than or equal to {0} because the temperature of the soil layer is greater than {0}.  This is a warning, the value may not be erroneous and has not been changed."
                        Obj_NewValue.Item(BuildKey(File_ID, "THIC", Obj_GRU, Obj_Bound)) = Obj_Value.Item(BuildKey(File_ID, "THIC", Obj_GRU, Obj_Bound))
                        Obj_ModValues.Item(BuildKey(File_ID, "THIC", Obj_GRU, Obj_Bound)) = Obj_Value.Item(BuildKey(File_ID, "THIC", Obj_GRU, Obj_Bound))
                    End If
                End If
                ' The guard at the top of this case exits when either field already had an entry.
                ' An entry found here was therefore written in this call, so TBAR is marked only
                ' when one of the checks above fired.
                If Obj_Error.ContainsKey(BuildKey(File_ID, "THLQ", Obj_GRU, Obj_Bound)) Or Obj_Error.ContainsKey(BuildKey(File_ID, "THIC", Obj_GRU, Obj_Bound)) Then
                    ' The TBAR message contains 'correct an error', so the final block switches
                    ' this key off.
                    Obj_Error.Item(Obj_Key) = "This value (GRU " & Obj_GRU.ToString & ", Canopy Type " & Obj_Bound.ToString & ") may not be erroneous.  It has been referenced by another parameter value to help correct an error."
                    Obj_NewValue.Item(Obj_Key) = Obj_ModValues.Item(Obj_Key)
                End If
            Case "SNO"
                ' RHOS is keyed by GRU only, in the form "...;RHOS[g]]".
                If Obj_Error.ContainsKey(BuildKey(File_ID, "RHOS", Obj_GRU)) Then
                    Exit Select
                ElseIf Not IsNumeric(Obj_Value.Item(BuildKey(File_ID, "RHOS", Obj_GRU))) Then
                    Exit Select
                ElseIf Convert.ToDouble(Obj_Value.Item(BuildKey(File_ID, "RHOS", Obj_GRU))) = 0 And Convert.ToDouble(Obj_ModValues.Item(Obj_Key)) > 0 Then
                    ' SNO's own value is kept as the suggestion. The message contains 'a warning',
                    ' so the final block switches this key off.
                    Obj_Error.Item(Obj_Key) = "The value {" & Obj_ModValues.Item(Obj_Key) & "} (GRU " & Obj_GRU.ToString & ") should be greater than {0} because the snow cover of the GRU is greater than {0}.  This is a warning, the value may not be erroneous and has not been changed."
                    Obj_NewValue.Item(Obj_Key) = Obj_ModValues.Item(Obj_Key)
                ElseIf Convert.ToDouble(Obj_Value.Item(BuildKey(File_ID, "RHOS", Obj_GRU))) > 0 And Convert.ToDouble(Obj_ModValues.Item(Obj_Key)) = 0 Then
                    Obj_Error.Item(Obj_Key) = "The value {" & Obj_ModValues.Item(Obj_Key) & "} (GRU " & Obj_GRU.ToString & ") should be equal to {0} because the snow cover of the GRU is equal to {0}.  This is a warning, the value may not be erroneous and has not been changed."
                    Obj_NewValue.Item(Obj_Key) = Obj_ModValues.Item(Obj_Key)
                End If
                ' The guards above look only at RHOS, so this test holds for any error entry on
                ' SNO at this point, not only one set just above. RHOS is then marked as
                ' referenced.
                If Obj_Error.ContainsKey(Obj_Key) Then
                    ' RHOS gets the referenced text and its file value as suggestion, and its
                    ' value under test is restored.
                    Obj_Error.Item(BuildKey(File_ID, "RHOS", Obj_GRU)) = "This value (GRU " & Obj_GRU.ToString & ") may not be erroneous.  It has been referenced by another parameter value to help correct an error."
                    Obj_NewValue.Item(BuildKey(File_ID, "RHOS", Obj_GRU)) = Obj_Value.Item(BuildKey(File_ID, "RHOS", Obj_GRU))
                    Obj_ModValues.Item(BuildKey(File_ID, "RHOS", Obj_GRU)) = Obj_Value.Item(BuildKey(File_ID, "RHOS", Obj_GRU))
                End If
            Case "ZBLD"
                ' Set every time Special runs for a ZBLD key that still shows warnings. The
                ' suggestion keeps the value under test.
                Obj_Error.Item(Obj_Key) = "The value {" & Obj_ModValues.Item(Obj_Key) & "} should not be less than the vegetation height of the canopy.  This is a warning, the value may not be erroneous and has not been changed."
                ' Because the message contains 'a warning', the final block sets Obj_ShowWarn for
                ' this key to False in the same call. The ZBLD warning is therefore written once,
                ' and later calls return at the top.
                Obj_NewValue.Item(Obj_Key) = Obj_ModValues.Item(Obj_Key)
            ' Sand plus clay for the same GRU and layer must not exceed 100, and a sum of exactly
            ' 100 passes.
            Case "SAND"
                If Obj_Error.ContainsKey(BuildKey(File_ID, "CLAY", Obj_GRU, Obj_Bound)) Then
                    Exit Select
                ElseIf Not IsNumeric(Obj_Value.Item(BuildKey(File_ID, "CLAY", Obj_GRU, Obj_Bound))) Then
                    Exit Select
                ElseIf Convert.ToDouble(Obj_ModValues.Item(Obj_Key)) + Convert.ToDouble(Obj_Value.Item(BuildKey(File_ID, "CLAY", Obj_GRU, Obj_Bound))) > 100 Then
                    ' Example: a SAND of 70 under test with a CLAY of 40 gives 110, so SAND is
                    ' offered 100 - 40 = 60. The SAND message contains neither final-block phrase,
                    ' so this key stays active.
                    Obj_Error.Item(Obj_Key) = "The sum of the percent-sand content {" & Obj_ModValues.Item(Obj_Key) & "} and percent-clay content {" & Obj_Value.Item(BuildKey(File_ID, "CLAY", Obj_GRU, Obj_Bound)) & "} values for Soil Layer " & Obj_Bound.ToString & " (GRU " & Obj_GRU.ToString & ") must be less than or equal to {100}."
                    Obj_NewValue.Item(Obj_Key) = (100 - Convert.ToDouble(Obj_Value.Item(BuildKey(File_ID, "CLAY", Obj_GRU, Obj_Bound)))).ToString
                    ' CLAY's referenced message contains 'correct an error'. Its value under test
                    ' is restored so that later checks see the file clay value.
                    Obj_Error.Item(BuildKey(File_ID, "CLAY", Obj_GRU, Obj_Bound)) = "This value (GRU " & Obj_GRU.ToString & ", Canopy Type " & Obj_Bound.ToString & ") may not be erroneous.  It has been referenced by another parameter value to help correct an error."
                    Obj_NewValue.Item(BuildKey(File_ID, "CLAY", Obj_GRU, Obj_Bound)) = Obj_Value.Item(BuildKey(File_ID, "CLAY", Obj_GRU, Obj_Bound))
                    Obj_ModValues.Item(BuildKey(File_ID, "CLAY", Obj_GRU, Obj_Bound)) = Obj_Value.Item(BuildKey(File_ID, "CLAY", Obj_GRU, Obj_Bound))
                End If
            ' Mirror of SAND, with clay as the value under test and sand read from the file
            ' values.
            Case "CLAY"
                If Obj_Error.ContainsKey(BuildKey(File_ID, "SAND", Obj_GRU, Obj_Bound)) Then
                    Exit Select
                ElseIf Not IsNumeric(Obj_Value.Item(BuildKey(File_ID, "SAND", Obj_GRU, Obj_Bound))) Then
                    Exit Select
                ElseIf Convert.ToDouble(Obj_ModValues.Item(Obj_Key)) + Convert.ToDouble(Obj_Value.Item(BuildKey(File_ID, "SAND", Obj_GRU, Obj_Bound))) > 100 Then
                    ' Example: a CLAY of 50 under test with a SAND of 60 gives 110, so CLAY is
                    ' offered 40. The message names sand first and clay second, as in the SAND
                    ' case.
                    Obj_Error.Item(Obj_Key) = "The sum of the percent-sand content {" & Obj_Value.Item(BuildKey(File_ID, "SAND", Obj_GRU, Obj_Bound)) & "} and percent-clay content {" & Obj_ModValues.Item(Obj_Key) & "} values for Soil Layer " & Obj_Bound.ToString & " (GRU " & Obj_GRU.ToString & ") must be less than or equal to {100}."
                    Obj_NewValue.Item(Obj_Key) = (100 - Convert.ToDouble(Obj_Value.Item(BuildKey(File_ID, "SAND", Obj_GRU, Obj_Bound)))).ToString
                    ' SAND is marked as referenced and restored, in the same way as CLAY in the
                    ' SAND case.
                    Obj_Error.Item(BuildKey(File_ID, "SAND", Obj_GRU, Obj_Bound)) = "This value (GRU " & Obj_GRU.ToString & ", Canopy Type " & Obj_Bound.ToString & ") may not be erroneous.  It has been referenced by another parameter value to help correct an error."
                    Obj_NewValue.Item(BuildKey(File_ID, "SAND", Obj_GRU, Obj_Bound)) = Obj_Value.Item(BuildKey(File_ID, "SAND", Obj_GRU, Obj_Bound))
                    Obj_ModValues.Item(BuildKey(File_ID, "SAND", Obj_GRU, Obj_Bound)) = Obj_Value.Item(BuildKey(File_ID, "SAND", Obj_GRU, Obj_Bound))
                End If
            ' Only the pure-peat case is checked: an organic content of exactly 100 together with
            ' sand or clay above 0.
            Case "ORGM"
                ' If sand or clay already has an entry, nothing is checked. This also keeps the
                ' marking test at the end of this case from firing on older entries.
                If Obj_Error.ContainsKey(BuildKey(File_ID, "SAND", Obj_GRU, Obj_Bound)) Or Obj_Error.ContainsKey(BuildKey(File_ID, "CLAY", Obj_GRU, Obj_Bound)) Then
                    Exit Select
                ElseIf Not IsNumeric(Obj_Value.Item(BuildKey(File_ID, "SAND", Obj_GRU, Obj_Bound))) Or Not IsNumeric(Obj_Value.Item(BuildKey(File_ID, "CLAY", Obj_GRU, Obj_Bound))) Then
                    Exit Select
                ElseIf Convert.ToDouble(Obj_ModValues.Item(Obj_Key)) = 100 And Convert.ToDouble(Obj_Value.Item(BuildKey(File_ID, "SAND", Obj_GRU, Obj_Bound))) > 0 Then
                    ' The sand message contains 'a warning', and sand keeps its file value as its
                    ' suggestion.
                    Obj_Error.Item(BuildKey(File_ID, "SAND", Obj_GRU, Obj_Bound)) = "The percent sand content (GRU " & Obj_GRU.ToString & ", Soil Layer " & Obj_Bound.ToString & ") should be equal to {0} while the percent organic matter content is equal to {" & Obj_ModValues.Item(Obj_Key) & "} and the soil layer is assumed to be pure peat.  This is a warning, the value may not be erroneous and has not been changed."
                    Obj_NewValue.Item(BuildKey(File_ID, "SAND", Obj_GRU, Obj_Bound)) = Obj_Value.Item(BuildKey(File_ID, "SAND", Obj_GRU, Obj_Bound))
                    Obj_ModValues.Item(BuildKey(File_ID, "SAND", Obj_GRU, Obj_Bound)) = Obj_Value.Item(BuildKey(File_ID, "SAND", Obj_GRU, Obj_Bound))
                End If
                ' Runs whether or not the sand check above fired, so sand and clay can both be
                ' flagged in one call.
                If Convert.ToDouble(Obj_ModValues.Item(Obj_Key)) = 100 And Convert.ToDouble(Obj_Value.Item(BuildKey(File_ID, "CLAY", Obj_GRU, Obj_Bound))) > 0 Then
                    ' This line is reached only when both guards above passed, because each guard
                    ' leaves the Select with Exit Select. The clay value is therefore known to be
                    ' numeric here.
                    Obj_Error.Item(BuildKey(File_ID, "CLAY", Obj_GRU, Obj_Bound)) = "The percent clay content (GRU " & Obj_GRU.ToString & ", Soil Layer " & Obj_Bound.ToString & ") should be equal to {0} while the percent organic matter content is equal to {" & Obj_ModValues.Item(Obj_Key) & "} and the soil layer is assumed to be pure peat.  This is a warning, the value may not be erroneous and has not been changed."
                    Obj_NewValue.Item(BuildKey(File_ID, "CLAY", Obj_GRU, Obj_Bound)) = Obj_Value.Item(BuildKey(File_ID, "CLAY", Obj_GRU, Obj_Bound))
                    Obj_ModValues.Item(BuildKey(File_ID, "CLAY", Obj_GRU, Obj_Bound)) = Obj_Value.Item(BuildKey(File_ID, "CLAY", Obj_GRU, Obj_Bound))
                End If
                ' An entry on sand or clay here was written in this call, because the guard at the
                ' top exits when either had one before.
                If Obj_Error.ContainsKey(BuildKey(File_ID, "SAND", Obj_GRU, Obj_Bound)) Or Obj_Error.ContainsKey(BuildKey(File_ID, "CLAY", Obj_GRU, Obj_Bound)) Then
                    ' The ORGM message contains 'correct an error', so the final block switches
                    ' this key off.
                    Obj_Error.Item(Obj_Key) = "This value (GRU " & Obj_GRU.ToString & ", Canopy Type " & Obj_Bound.ToString & ") may not be erroneous.  It has been referenced by another parameter value to help correct an error."
                    Obj_NewValue.Item(Obj_Key) = Obj_ModValues.Item(Obj_Key)
                End If
            Case "SIM_STARTDAY"
                ' The start day is checked only when all seven other simulation fields are free of
                ' errors and numeric.
                If Obj_Error.ContainsKey(BuildKey(File_ID, "SIM_STARTMIN")) Or Obj_Error.ContainsKey(BuildKey(File_ID, "SIM_STARTHOUR")) Or Obj_Error.ContainsKey(BuildKey(File_ID, "SIM_STARTYEAR")) Or Obj_Error.ContainsKey(BuildKey(File_ID, "SIM_STOPMIN")) Or Obj_Error.ContainsKey(BuildKey(File_ID, "SIM_STOPHOUR")) Or Obj_Error.ContainsKey(BuildKey(File_ID, "SIM_STOPYEAR")) Or Obj_Error.ContainsKey(BuildKey(File_ID, "SIM_STOPDAY")) Then
                    Exit Select
                ElseIf Not IsNumeric(Obj_Value.Item(BuildKey(File_ID, "SIM_STARTMIN"))) Or Not IsNumeric(Obj_Value.Item(BuildKey(File_ID, "SIM_STARTHOUR"))) Or Not IsNumeric(Obj_Value.Item(BuildKey(File_ID, "SIM_STARTYEAR"))) Or Not IsNumeric(Obj_Value.Item(BuildKey(File_ID, "SIM_STOPMIN"))) Or Not IsNumeric(Obj_Value.Item(BuildKey(File_ID, "SIM_STOPHOUR"))) Or Not IsNumeric(Obj_Value.Item(BuildKey(File_ID, "SIM_STOPYEAR"))) Or Not IsNumeric(Obj_Value.Item(BuildKey(File_ID, "SIM_STOPDAY"))) Then
                    Exit Select
                ElseIf Convert.ToDouble(Obj_Value.Item(BuildKey(File_ID, "SIM_STARTMIN"))) = 0 And Convert.ToDouble(Obj_Value.Item(BuildKey(File_ID, "SIM_STARTHOUR"))) = 0 And Convert.ToDouble(Obj_Value.Item(BuildKey(File_ID, "SIM_STARTYEAR"))) = 0 And Convert.ToDouble(Obj_Value.Item(BuildKey(File_ID, "SIM_STOPMIN"))) = 0 And Convert.ToDouble(Obj_Value.Item(BuildKey(File_ID, "SIM_STOPHOUR"))) = 0 And Convert.ToDouble(Obj_Value.Item(BuildKey(File_ID, "SIM_STOPYEAR"))) = 0 And Convert.ToDouble(Obj_Value.Item(BuildKey(File_ID, "SIM_STOPDAY"))) = 0 And Convert.ToDouble(Obj_ModValues.Item(Obj_Key)) = 0 Then
                    ' All eight fields at zero, with this day taken from Obj_ModValues, is the
                    ' reset state named by QuickFix's hint, and it skips the day check. A single
                    ' non-zero field is enough to go on.
                    Exit Select
                ElseIf Not ((Convert.ToDouble(Obj_Value.Item(BuildKey(File_ID, "SIM_STARTYEAR"))) Mod 4) = 0) Or (Convert.ToDouble(Obj_Value.Item(BuildKey(File_ID, "SIM_STARTYEAR"))) Mod 100) = 0 And Not ((Convert.ToDouble(Obj_Value.Item(BuildKey(File_ID, "SIM_STARTYEAR"))) Mod 400) = 0) Then
                    If Convert.ToDouble(Obj_ModValues.Item(Obj_Key)) < 1 Or Convert.ToDouble(Obj_ModValues.Item(Obj_Key)) > 365 Then
                        Obj_Error.Item(Obj_Key) = "The value {" & Obj_ModValues.Item(Obj_Key) & "} must be greater than or equal to {1} and less than or equal to {365}."
                        ' The suggestion is the fixed string '365' for days out of range on either
                        ' side.
                        Obj_NewValue.Item(Obj_Key) = "365"
                    End If
                End If
            Case "SIM_STOPDAY"
                ' Mirror of SIM_STARTDAY: the other seven fields must be free of errors and
                ' numeric.
                If Obj_Error.ContainsKey(BuildKey(File_ID, "SIM_STARTMIN")) Or Obj_Error.ContainsKey(BuildKey(File_ID, "SIM_STARTHOUR")) Or Obj_Error.ContainsKey(BuildKey(File_ID, "SIM_STARTYEAR")) Or Obj_Error.ContainsKey(BuildKey(File_ID, "SIM_STOPMIN")) Or Obj_Error.ContainsKey(BuildKey(File_ID, "SIM_STOPHOUR")) Or Obj_Error.ContainsKey(BuildKey(File_ID, "SIM_STOPYEAR")) Or Obj_Error.ContainsKey(BuildKey(File_ID, "SIM_STARTDAY")) Then
                    ' As for the start day, any entry on another field of the group stops the
                    ' check.
                    Exit Select
                ElseIf Not IsNumeric(Obj_Value.Item(BuildKey(File_ID, "SIM_STARTMIN"))) Or Not IsNumeric(Obj_Value.Item(BuildKey(File_ID, "SIM_STARTHOUR"))) Or Not IsNumeric(Obj_Value.Item(BuildKey(File_ID, "SIM_STARTYEAR"))) Or Not IsNumeric(Obj_Value.Item(BuildKey(File_ID, "SIM_STOPMIN"))) Or Not IsNumeric(Obj_Value.Item(BuildKey(File_ID, "SIM_STOPHOUR"))) Or Not IsNumeric(Obj_Value.Item(BuildKey(File_ID, "SIM_STOPYEAR"))) Or Not IsNumeric(Obj_Value.Item(BuildKey(File_ID, "SIM_STARTDAY"))) Then
                    Exit Select
                ElseIf Convert.ToDouble(Obj_Value.Item(BuildKey(File_ID, "SIM_STARTMIN"))) = 0 And Convert.ToDouble(Obj_Value.Item(BuildKey(File_ID, "SIM_STARTHOUR"))) = 0 And Convert.ToDouble(Obj_Value.Item(BuildKey(File_ID, "SIM_STARTYEAR"))) = 0 And Convert.ToDouble(Obj_Value.Item(BuildKey(File_ID, "SIM_STOPMIN"))) = 0 And Convert.ToDouble(Obj_Value.Item(BuildKey(File_ID, "SIM_STOPHOUR"))) = 0 And Convert.ToDouble(Obj_Value.Item(BuildKey(File_ID, "SIM_STOPYEAR"))) = 0 And Convert.ToDouble(Obj_Value.Item(BuildKey(File_ID, "SIM_STARTDAY"))) = 0 And Convert.ToDouble(Obj_ModValues.Item(Obj_Key)) = 0 Then
                    ' All eight fields at zero again skip the check.
                    Exit Select
                ElseIf Not ((Convert.ToDouble(Obj_Value.Item(BuildKey(File_ID, "SIM_STOPYEAR"))) Mod 4) = 0) Or (Convert.ToDouble(Obj_Value.Item(BuildKey(File_ID, "SIM_STOPYEAR"))) Mod 100) = 0 And Not ((Convert.ToDouble(Obj_Value.Item(BuildKey(File_ID, "SIM_STOPYEAR"))) Mod 400) = 0) Then
                    If Convert.ToDouble(Obj_ModValues.Item(Obj_Key)) < 1 Or Convert.ToDouble(Obj_ModValues.Item(Obj_Key)) > 365 Then
                        Obj_Error.Item(Obj_Key) = "The value {" & Obj_ModValues.Item(Obj_Key) & "} must be greater than or equal to {1} and less than or equal to {365}."
                        Obj_NewValue.Item(Obj_Key) = "365"
                    End If
                End If
            ' The start year under test is compared with the file stop year only when the other
            ' seven fields have no entries, are numeric, and are not all zero.
            Case "SIM_STARTYEAR"
                If Obj_Error.ContainsKey(BuildKey(File_ID, "SIM_STARTMIN")) Or Obj_Error.ContainsKey(BuildKey(File_ID, "SIM_STARTHOUR")) Or Obj_Error.ContainsKey(BuildKey(File_ID, "SIM_STOPYEAR")) Or Obj_Error.ContainsKey(BuildKey(File_ID, "SIM_STOPMIN")) Or Obj_Error.ContainsKey(BuildKey(File_ID, "SIM_STOPHOUR")) Or Obj_Error.ContainsKey(BuildKey(File_ID, "SIM_STOPDAY")) Or Obj_Error.ContainsKey(BuildKey(File_ID, "SIM_STARTDAY")) Then
                    Exit Select
                ElseIf Not IsNumeric(Obj_Value.Item(BuildKey(File_ID, "SIM_STARTMIN"))) Or Not IsNumeric(Obj_Value.Item(BuildKey(File_ID, "SIM_STARTHOUR"))) Or Not IsNumeric(Obj_Value.Item(BuildKey(File_ID, "SIM_STOPYEAR"))) Or Not IsNumeric(Obj_Value.Item(BuildKey(File_ID, "SIM_STOPMIN"))) Or Not IsNumeric(Obj_Value.Item(BuildKey(File_ID, "SIM_STOPHOUR"))) Or Not IsNumeric(Obj_Value.Item(BuildKey(File_ID, "SIM_STOPDAY"))) Or Not IsNumeric(Obj_Value.Item(BuildKey(File_ID, "SIM_STARTDAY"))) Then
                    Exit Select
                ElseIf Convert.ToDouble(Obj_Value.Item(BuildKey(File_ID, "SIM_STARTMIN"))) = 0 And Convert.ToDouble(Obj_Value.Item(BuildKey(File_ID, "SIM_STARTHOUR"))) = 0 And Convert.ToDouble(Obj_Value.Item(BuildKey(File_ID, "SIM_STOPYEAR"))) = 0 And Convert.ToDouble(Obj_Value.Item(BuildKey(File_ID, "SIM_STOPMIN"))) = 0 And Convert.ToDouble(Obj_Value.Item(BuildKey(File_ID, "SIM_STOPHOUR"))) = 0 And Convert.ToDouble(Obj_Value.Item(BuildKey(File_ID, "SIM_STOPDAY"))) = 0 And Convert.ToDouble(Obj_Value.Item(BuildKey(File_ID, "SIM_STARTDAY"))) = 0 And Convert.ToDouble(Obj_ModValues.Item(Obj_Key)) = 0 Then
                    Exit Select
                ElseIf Convert.ToDouble(Obj_ModValues.Item(Obj_Key)) > Convert.ToDouble(Obj_Value.Item(BuildKey(File_ID, "SIM_STOPYEAR"))) Then
                    Obj_Error.Item(Obj_Key) = "The value {" & Obj_ModValues.Item(Obj_Key) & "} must be less than or equal to the simulation stop year {" & Obj_Value.Item(BuildKey(File_ID, "SIM_STOPYEAR")) & "}."
                    Obj_NewValue.Item(Obj_Key) = Obj_Value.Item(BuildKey(File_ID, "SIM_STOPYEAR"))
                    ' Marking SIM_STOPYEAR makes this method's SIM_STARTDAY and SIM_STOPDAY checks
                    ' exit while the entry stays.
                    Obj_Error.Item(BuildKey(File_ID, "SIM_STOPYEAR")) = "This value may not be erroneous.  It has been referenced by another parameter value to help correct an error."
                    Obj_NewValue.Item(BuildKey(File_ID, "SIM_STOPYEAR")) = Obj_Value.Item(BuildKey(File_ID, "SIM_STOPYEAR"))
                    Obj_ModValues.Item(BuildKey(File_ID, "SIM_STOPYEAR")) = Obj_Value.Item(BuildKey(File_ID, "SIM_STOPYEAR"))
                End If
            Case "SOIL_DEPTH1"
                ' The layer sum is compared with SDEP[1] in "mesh_2[4]", whose key is
                ' "mesh_2[4;SDEP[1]]", whichever file this key came from.
                If Obj_Error.ContainsKey(BuildKey(File_ID, "SOIL_DEPTH2")) Or Obj_Error.ContainsKey(BuildKey(File_ID, "SOIL_DEPTH3")) Or Obj_Error.ContainsKey(BuildKey(File_ID, "SOIL_DEPTH4")) Or Obj_Error.ContainsKey(BuildKey(File_ID, "SOIL_DEPTH5")) Or Obj_Error.ContainsKey(BuildKey(File_ID, "SOIL_DEPTH6")) Or Obj_Error.ContainsKey(BuildKey("mesh_2[4]", "SDEP", 1)) Then
                    Exit Select
                ElseIf Not IsNumeric(Obj_Value.Item(BuildKey(File_ID, "SOIL_DEPTH2"))) Or Not IsNumeric(Obj_Value.Item(BuildKey(File_ID, "SOIL_DEPTH3"))) Or Not IsNumeric(Obj_Value.Item(BuildKey(File_ID, "SOIL_DEPTH4"))) Or Not IsNumeric(Obj_Value.Item(BuildKey(File_ID, "SOIL_DEPTH5"))) Or Not IsNumeric(Obj_Value.Item(BuildKey(File_ID, "SOIL_DEPTH6"))) Or Not IsNumeric(Obj_Value.Item(BuildKey("mesh_2[4]", "SDEP", 1))) Then
                    Exit Select
                Else
                    ' This layer's value from Obj_ModValues plus the file values of the other five
                    ' layers must equal SDEP. Example: SDEP 100, others 10, 20, 20, 20, 20 and 15
                    ' under test give 105. All six layers are flagged, the other five keep their
                    ' file values, and this layer is offered 100 - 90 = 10. SDEP is marked as
                    ' referenced. The suggestion is negative when the other five alone exceed
                    ' SDEP. The sum is rounded, as a sum of decimal fractions is inexact.
                    Dim Sum_Soil_Depth As Double = Convert.ToDouble(Obj_ModValues.Item(Obj_Key)) + Convert.ToDouble(Obj_Value.Item(BuildKey(File_ID, "SOIL_DEPTH2"))) + Convert.ToDouble(Obj_Value.Item(BuildKey(File_ID, "SOIL_DEPTH3"))) + Convert.ToDouble(Obj_Value.Item(BuildKey(File_ID, "SOIL_DEPTH4"))) + Convert.ToDouble(Obj_Value.Item(BuildKey(File_ID, "SOIL_DEPTH5"))) + Convert.ToDouble(Obj_Value.Item(BuildKey(File_ID, "SOIL_DEPTH6")))
                    ' Only the sum is rounded, not SDEP. With an SDEP of 1.2, layers of 0.1, 0.1,
                    ' 0.1, 0.2, 0.3 and 0.4 sum to 1.2 after rounding and pass.
                    If Not Math.Round(Sum_Soil_Depth, 6) = Convert.ToDouble(Obj_Value.Item(BuildKey("mesh_2[4]", "SDEP", 1))) Then
                        ' The message is the same for all six layers. It contains neither
                        ' final-block phrase, so the layer under test stays active.
                        Obj_Error.Item(Obj_Key) = "The thickness of all six soil layers must sum to the total depth of the soil column {" & Obj_Value.Item(BuildKey("mesh_2[4]", "SDEP", 1)) & "}"
                        ' The remainder comes from SDEP and the file values of the other five
                        ' layers, and the layer's own value under test plays no part in it.
                        Obj_NewValue.Item(Obj_Key) = (Convert.ToDouble(Obj_Value.Item(BuildKey("mesh_2[4]", "SDEP", 1))) - Convert.ToDouble(Obj_Value.Item(BuildKey(File_ID, "SOIL_DEPTH2"))) - Convert.ToDouble(Obj_Value.Item(BuildKey(File_ID, "SOIL_DEPTH3"))) - Convert.ToDouble(Obj_Value.Item(BuildKey(File_ID, "SOIL_DEPTH4"))) - Convert.ToDouble(Obj_Value.Item(BuildKey(File_ID, "SOIL_DEPTH5"))) - Convert.ToDouble(Obj_Value.Item(BuildKey(File_ID, "SOIL_DEPTH6")))).ToString
                        ' Sibling layers get the sum message, not the referenced text, so their
                        ' flags stay set if Special later runs for them. While their entries stay,
                        ' each such call exits at its first guard.
                        Obj_Error.Item(BuildKey(File_ID, "SOIL_DEPTH2")) = "The thickness of all six soil layers must sum to the total depth of the soil column {" & Obj_Value.Item(BuildKey("mesh_2[4]", "SDEP", 1)) & "}"
                        Obj_NewValue.Item(BuildKey(File_ID, "SOIL_DEPTH2")) = Obj_Value.Item(BuildKey(File_ID, "SOIL_DEPTH2"))
                        Obj_ModValues.Item(BuildKey(File_ID, "SOIL_DEPTH2")) = Obj_Value.Item(BuildKey(File_ID, "SOIL_DEPTH2"))
                        Obj_Error.Item(BuildKey(File_ID, "SOIL_DEPTH3")) = "The thickness of all six soil layers must sum to the total depth of the soil column {" & Obj_Value.Item(BuildKey("mesh_2[4]", "SDEP", 1)) & "}"
                        Obj_NewValue.Item(BuildKey(File_ID, "SOIL_DEPTH3")) = Obj_Value.Item(BuildKey(File_ID, "SOIL_DEPTH3"))
                        Obj_ModValues.Item(BuildKey(File_ID, "SOIL_DEPTH3")) = Obj_Value.Item(BuildKey(File_ID, "SOIL_DEPTH3"))
                        Obj_Error.Item(BuildKey(File_ID, "SOIL_DEPTH4")) = "The thickness of all six soil layers must sum to the total depth of the soil column {" & Obj_Value.Item(BuildKey("mesh_2[4]", "SDEP", 1)) & "}"
                        Obj_NewValue.Item(BuildKey(File_ID, "SOIL_DEPTH4")) = Obj_Value.Item(BuildKey(File_ID, "SOIL_DEPTH4"))
                        Obj_ModValues.Item(BuildKey(File_ID, "SOIL_DEPTH4")) = Obj_Value.Item(BuildKey(File_ID, "SOIL_DEPTH4"))
                        Obj_Error.Item(BuildKey(File_ID, "SOIL_DEPTH5")) = "The thickness of all six soil layers must sum to the total depth of the soil column {" & Obj_Value.Item(BuildKey("mesh_2[4]", "SDEP", 1)) & "}"
                        Obj_NewValue.Item(BuildKey(File_ID, "SOIL_DEPTH5")) = Obj_Value.Item(BuildKey(File_ID, "SOIL_DEPTH5"))
                        Obj_ModValues.Item(BuildKey(File_ID, "SOIL_DEPTH5")) = Obj_Value.Item(BuildKey(File_ID, "SOIL_DEPTH5"))
                        Obj_Error.Item(BuildKey(File_ID, "SOIL_DEPTH6")) = "The thickness of all six soil layers must sum to the total depth of the soil column {" & Obj_Value.Item(BuildKey("mesh_2[4]", "SDEP", 1)) & "}"
                        Obj_NewValue.Item(BuildKey(File_ID, "SOIL_DEPTH6")) = Obj_Value.Item(BuildKey(File_ID, "SOIL_DEPTH6"))
                        Obj_ModValues.Item(BuildKey(File_ID, "SOIL_DEPTH6")) = Obj_Value.Item(BuildKey(File_ID, "SOIL_DEPTH6"))
                        ' Only SDEP receives the referenced text, which contains 'correct an
                        ' error', and its value under test is restored.
                        Obj_Error.Item(BuildKey("mesh_2[4]", "SDEP", 1)) = "This value may not be erroneous.  It has been referenced by another parameter value to help correct an error."
                        Obj_NewValue.Item(BuildKey("mesh_2[4]", "SDEP", 1)) = Obj_Value.Item(BuildKey("mesh_2[4]", "SDEP", 1))
                        Obj_ModValues.Item(BuildKey("mesh_2[4]", "SDEP", 1)) = Obj_Value.Item(BuildKey("mesh_2[4]", "SDEP", 1))
                    End If
                End If
            Case "SOIL_DEPTH2"
                If Obj_Error.ContainsKey(BuildKey(File_ID, "SOIL_DEPTH1")) Or Obj_Error.ContainsKey(BuildKey(File_ID, "SOIL_DEPTH3")) Or Obj_Error.ContainsKey(BuildKey(File_ID, "SOIL_DEPTH4")) Or Obj_Error.ContainsKey(BuildKey(File_ID, "SOIL_DEPTH5")) Or Obj_Error.ContainsKey(BuildKey(File_ID, "SOIL_DEPTH6")) Or Obj_Error.ContainsKey(BuildKey("mesh_2[4]", "SDEP", 1)) Then
                    Exit Select
                ElseIf Not IsNumeric(Obj_Value.Item(BuildKey(File_ID, "SOIL_DEPTH1"))) Or Not IsNumeric(Obj_Value.Item(BuildKey(File_ID, "SOIL_DEPTH3"))) Or Not IsNumeric(Obj_Value.Item(BuildKey(File_ID, "SOIL_DEPTH4"))) Or Not IsNumeric(Obj_Value.Item(BuildKey(File_ID, "SOIL_DEPTH5"))) Or Not IsNumeric(Obj_Value.Item(BuildKey(File_ID, "SOIL_DEPTH6"))) Or Not IsNumeric(Obj_Value.Item(BuildKey("mesh_2[4]", "SDEP", 1))) Then
                    Exit Select
                Else
                    ' Same rule as SOIL_DEPTH1, with layer 2 as the one recomputed.
                    Dim Sum_Soil_Depth As Double = Convert.ToDouble(Obj_ModValues.Item(Obj_Key)) + Convert.ToDouble(Obj_Value.Item(BuildKey(File_ID, "SOIL_DEPTH1"))) + Convert.ToDouble(Obj_Value.Item(BuildKey(File_ID, "SOIL_DEPTH3"))) + Convert.ToDouble(Obj_Value.Item(BuildKey(File_ID, "SOIL_DEPTH4"))) + Convert.ToDouble(Obj_Value.Item(BuildKey(File_ID, "SOIL_DEPTH5"))) + Convert.ToDouble(Obj_Value.Item(BuildKey(File_ID, "SOIL_DEPTH6")))
                    ' Example: an SDEP of 100, with layers 1, 3, 4, 5 and 6 at 20, 20, 20, 20 and
                    ' 10 and layer 2 at 15 under test, sums to 105. Layer 2 is offered 100 - 90 =
                    ' 10.
                    If Not Math.Round(Sum_Soil_Depth, 6) = Convert.ToDouble(Obj_Value.Item(BuildKey("mesh_2[4]", "SDEP", 1))) Then
                        Obj_Error.Item(BuildKey(File_ID, "SOIL_DEPTH1")) = "The thickness of all six soil layers must sum to the total depth of the soil column {" & Obj_Value.Item(BuildKey("mesh_2[4]", "SDEP", 1)) & "}"
                        Obj_NewValue.Item(BuildKey(File_ID, "SOIL_DEPTH1")) = Obj_Value.Item(BuildKey(File_ID, "SOIL_DEPTH1"))
                        Obj_ModValues.Item(BuildKey(File_ID, "SOIL_DEPTH1")) = Obj_Value.Item(BuildKey(File_ID, "SOIL_DEPTH1"))
                        ' This layer's writes sit between those for layers 1 and 3, so all six
                        ' entries are written in layer order.
                        Obj_Error.Item(Obj_Key) = "The thickness of all six soil layers must sum to the total depth of the soil column {" & Obj_Value.Item(BuildKey("mesh_2[4]", "SDEP", 1)) & "}"
                        Obj_NewValue.Item(Obj_Key) = (Convert.ToDouble(Obj_Value.Item(BuildKey("mesh_2[4]", "SDEP", 1))) - Convert.ToDouble(Obj_Value.Item(BuildKey(File_ID, "SOIL_DEPTH1"))) - Convert.ToDouble(Obj_Value.Item(BuildKey(File_ID, "SOIL_DEPTH3"))) - Convert.ToDouble(Obj_Value.Item(BuildKey(File_ID, "SOIL_DEPTH4"))) - Convert.ToDouble(Obj_Value.Item(BuildKey(File_ID, "SOIL_DEPTH5"))) - Convert.ToDouble(Obj_Value.Item(BuildKey(File_ID, "SOIL_DEPTH6")))).ToString
                        Obj_Error.Item(BuildKey(File_ID, "SOIL_DEPTH3")) = "The thickness of all six soil layers must sum to the total depth of the soil column {" & Obj_Value.Item(BuildKey("mesh_2[4]", "SDEP", 1)) & "}"
                        Obj_NewValue.Item(BuildKey(File_ID, "SOIL_DEPTH3")) = Obj_Value.Item(BuildKey(File_ID, "SOIL_DEPTH3"))
                        Obj_ModValues.Item(BuildKey(File_ID, "SOIL_DEPTH3")) = Obj_Value.Item(BuildKey(File_ID, "SOIL_DEPTH3"))
                        Obj_Error.Item(BuildKey(File_ID, "SOIL_DEPTH4")) = "The thickness of all six soil layers must sum to the total depth of the soil column {" & Obj_Value.Item(BuildKey("mesh_2[4]", "SDEP", 1)) & "}"
                        Obj_NewValue.Item(BuildKey(File_ID, "SOIL_DEPTH4")) = Obj_Value.Item(BuildKey(File_ID, "SOIL_DEPTH4"))
                        Obj_ModValues.Item(BuildKey(File_ID, "SOIL_DEPTH4")) = Obj_Value.Item(BuildKey(File_ID, "SOIL_DEPTH4"))
                        Obj_Error.Item(BuildKey(File_ID, "SOIL_DEPTH5")) = "The thickness of all six soil layers must sum to the total depth of the soil column {" & Obj_Value.Item(BuildKey("mesh_2[4]", "SDEP", 1)) & "}"
                        Obj_NewValue.Item(BuildKey(File_ID, "SOIL_DEPTH5")) = Obj_Value.Item(BuildKey(File_ID, "SOIL_DEPTH5"))
                        Obj_ModValues.Item(BuildKey(File_ID, "SOIL_DEPTH5")) = Obj_Value.Item(BuildKey(File_ID, "SOIL_DEPTH5"))
                        Obj_Error.Item(BuildKey(File_ID, "SOIL_DEPTH6")) = "The thickness of all six soil layers must sum to the total depth of the soil column {" & Obj_Value.Item(BuildKey("mesh_2[4]", "SDEP", 1)) & "}"
                        Obj_NewValue.Item(BuildKey(File_ID, "SOIL_DEPTH6")) = Obj_Value.Item(BuildKey(File_ID, "SOIL_DEPTH6"))
                        Obj_ModValues.Item(BuildKey(File_ID, "SOIL_DEPTH6")) = Obj_Value.Item(BuildKey(File_ID, "SOIL_DEPTH6"))
                        Obj_Error.Item(BuildKey("mesh_2[4]", "SDEP", 1)) = "This value may not be erroneous.  It has been referenced by another parameter value to help correct an error."
                        Obj_NewValue.Item(BuildKey("mesh_2[4]", "SDEP", 1)) = Obj_Value.Item(BuildKey("mesh_2[4]", "SDEP", 1))
                        Obj_ModValues.Item(BuildKey("mesh_2[4]", "SDEP", 1)) = Obj_Value.Item(BuildKey("mesh_2[4]", "SDEP", 1))
                    End If
                End If
            Case "SOIL_DEPTH3"
                If Obj_Error.ContainsKey(BuildKey(File_ID, "SOIL_DEPTH1")) Or Obj_Error.ContainsKey(BuildKey(File_ID, "SOIL_DEPTH2")) Or Obj_Error.ContainsKey(BuildKey(File_ID, "SOIL_DEPTH4")) Or Obj_Error.ContainsKey(BuildKey(File_ID, "SOIL_DEPTH5")) Or Obj_Error.ContainsKey(BuildKey(File_ID, "SOIL_DEPTH6")) Or Obj_Error.ContainsKey(BuildKey("mesh_2[4]", "SDEP", 1)) Then
                    Exit Select
                ElseIf Not IsNumeric(Obj_Value.Item(BuildKey(File_ID, "SOIL_DEPTH1"))) Or Not IsNumeric(Obj_Value.Item(BuildKey(File_ID, "SOIL_DEPTH2"))) Or Not IsNumeric(Obj_Value.Item(BuildKey(File_ID, "SOIL_DEPTH4"))) Or Not IsNumeric(Obj_Value.Item(BuildKey(File_ID, "SOIL_DEPTH5"))) Or Not IsNumeric(Obj_Value.Item(BuildKey(File_ID, "SOIL_DEPTH6"))) Or Not IsNumeric(Obj_Value.Item(BuildKey("mesh_2[4]", "SDEP", 1))) Then
                    Exit Select
                Else
                    ' Same rule as SOIL_DEPTH1, with layer 3 as the one recomputed.
                    Dim Sum_Soil_Depth As Double = Convert.ToDouble(Obj_ModValues.Item(Obj_Key)) + Convert.ToDouble(Obj_Value.Item(BuildKey(File_ID, "SOIL_DEPTH1"))) + Convert.ToDouble(Obj_Value.Item(BuildKey(File_ID, "SOIL_DEPTH2"))) + Convert.ToDouble(Obj_Value.Item(BuildKey(File_ID, "SOIL_DEPTH4"))) + Convert.ToDouble(Obj_Value.Item(BuildKey(File_ID, "SOIL_DEPTH5"))) + Convert.ToDouble(Obj_Value.Item(BuildKey(File_ID, "SOIL_DEPTH6")))
                    ' Example: an SDEP of 300, with layers 1, 2, 4, 5 and 6 at 10, 20, 40, 50 and
                    ' 60 and layer 3 at 100 under test, sums to 280. Layer 3 is offered 300 - 180
                    ' = 120.
                    If Not Math.Round(Sum_Soil_Depth, 6) = Convert.ToDouble(Obj_Value.Item(BuildKey("mesh_2[4]", "SDEP", 1))) Then
                        Obj_Error.Item(BuildKey(File_ID, "SOIL_DEPTH1")) = "The thickness of all six soil layers must sum to the total depth of the soil column {" & Obj_Value.Item(BuildKey("mesh_2[4]", "SDEP", 1)) & "}"
                        Obj_NewValue.Item(BuildKey(File_ID, "SOIL_DEPTH1")) = Obj_Value.Item(BuildKey(File_ID, "SOIL_DEPTH1"))
                        Obj_ModValues.Item(BuildKey(File_ID, "SOIL_DEPTH1")) = Obj_Value.Item(BuildKey(File_ID, "SOIL_DEPTH1"))
                        Obj_Error.Item(BuildKey(File_ID, "SOIL_DEPTH2")) = "The thickness of all six soil layers must sum to the total depth of the soil column {" & Obj_Value.Item(BuildKey("mesh_2[4]", "SDEP", 1)) & "}"
                        Obj_NewValue.Item(BuildKey(File_ID, "SOIL_DEPTH2")) = Obj_Value.Item(BuildKey(File_ID, "SOIL_DEPTH2"))
                        Obj_ModValues.Item(BuildKey(File_ID, "SOIL_DEPTH2")) = Obj_Value.Item(BuildKey(File_ID, "SOIL_DEPTH2"))
                        Obj_Error.Item(Obj_Key) = "The thickness of all six soil layers must sum to the total depth of the soil column {" & Obj_Value.Item(BuildKey("mesh_2[4]", "SDEP", 1)) & "}"
                        Obj_NewValue.Item(Obj_Key) = (Convert.ToDouble(Obj_Value.Item(BuildKey("mesh_2[4]", "SDEP", 1))) - Convert.ToDouble(Obj_Value.Item(BuildKey(File_ID, "SOIL_DEPTH1"))) - Convert.ToDouble(Obj_Value.Item(BuildKey(File_ID, "SOIL_DEPTH2"))) - Convert.ToDouble(Obj_Value.Item(BuildKey(File_ID, "SOIL_DEPTH4"))) - Convert.ToDouble(Obj_Value.Item(BuildKey(File_ID, "SOIL_DEPTH5"))) - Convert.ToDouble(Obj_Value.Item(BuildKey(File_ID, "SOIL_DEPTH6")))).ToString
                        Obj_Error.Item(BuildKey(File_ID, "SOIL_DEPTH4")) = "The thickness of all six soil layers must sum to the total depth of the soil column {" & Obj_Value.Item(BuildKey("mesh_2[4]", "SDEP", 1)) & "}"
                        Obj_NewValue.Item(BuildKey(File_ID, "SOIL_DEPTH4")) = Obj_Value.Item(BuildKey(File_ID, "SOIL_DEPTH4"))
                        Obj_ModValues.Item(BuildKey(File_ID, "SOIL_DEPTH4")) = Obj_Value.Item(BuildKey(File_ID, "SOIL_DEPTH4"))
                        Obj_Error.Item(BuildKey(File_ID, "SOIL_DEPTH5")) = "The thickness of all six soil layers must sum to the total depth of the soil column {" & Obj_Value.Item(BuildKey("mesh_2[4]", "SDEP", 1)) & "}"
                        Obj_NewValue.Item(BuildKey(File_ID, "SOIL_DEPTH5")) = Obj_Value.Item(BuildKey(File_ID, "SOIL_DEPTH5"))
                        Obj_ModValues.Item(BuildKey(File_ID, "SOIL_DEPTH5")) = Obj_Value.Item(BuildKey(File_ID, "SOIL_DEPTH5"))
                        Obj_Error.Item(BuildKey(File_ID, "SOIL_DEPTH6")) = "The thickness of all six soil layers must sum to the total depth of the soil column {" & Obj_Value.Item(BuildKey("mesh_2[4]", "SDEP", 1)) & "}"
                        Obj_NewValue.Item(BuildKey(File_ID, "SOIL_DEPTH6")) = Obj_Value.Item(BuildKey(File_ID, "SOIL_DEPTH6"))
                        Obj_ModValues.Item(BuildKey(File_ID, "SOIL_DEPTH6")) = Obj_Value.Item(BuildKey(File_ID, "SOIL_DEPTH6"))
                        Obj_Error.Item(BuildKey("mesh_2[4]", "SDEP", 1)) = "This value may not be erroneous.  It has been referenced by another parameter value to help correct an error."
                        Obj_NewValue.Item(BuildKey("mesh_2[4]", "SDEP", 1)) = Obj_Value.Item(BuildKey("mesh_2[4]", "SDEP", 1))
                        Obj_ModValues.Item(BuildKey("mesh_2[4]", "SDEP", 1)) = Obj_Value.Item(BuildKey("mesh_2[4]", "SDEP", 1))
                    End If
                End If
            Case "SOIL_DEPTH4"
                If Obj_Error.ContainsKey(BuildKey(File_ID, "SOIL_DEPTH1")) Or Obj_Error.ContainsKey(BuildKey(File_ID, "SOIL_DEPTH2")) Or Obj_Error.ContainsKey(BuildKey(File_ID, "SOIL_DEPTH3")) Or Obj_Error.ContainsKey(BuildKey(File_ID, "SOIL_DEPTH5")) Or Obj_Error.ContainsKey(BuildKey(File_ID, "SOIL_DEPTH6")) Or Obj_Error.ContainsKey(BuildKey("mesh_2[4]", "SDEP", 1)) Then
                    Exit Select
                ElseIf Not IsNumeric(Obj_Value.Item(BuildKey(File_ID, "SOIL_DEPTH1"))) Or Not IsNumeric(Obj_Value.Item(BuildKey(File_ID, "SOIL_DEPTH2"))) Or Not IsNumeric(Obj_Value.Item(BuildKey(File_ID, "SOIL_DEPTH3"))) Or Not IsNumeric(Obj_Value.Item(BuildKey(File_ID, "SOIL_DEPTH5"))) Or Not IsNumeric(Obj_Value.Item(BuildKey(File_ID, "SOIL_DEPTH6"))) Or Not IsNumeric(Obj_Value.Item(BuildKey("mesh_2[4]", "SDEP", 1))) Then
                    Exit Select
                Else
                    ' Same rule as SOIL_DEPTH1, with layer 4 as the one recomputed.
                    Dim Sum_Soil_Depth As Double = Convert.ToDouble(Obj_ModValues.Item(Obj_Key)) + Convert.ToDouble(Obj_Value.Item(BuildKey(File_ID, "SOIL_DEPTH1"))) + Convert.ToDouble(Obj_Value.Item(BuildKey(File_ID, "SOIL_DEPTH2"))) + Convert.ToDouble(Obj_Value.Item(BuildKey(File_ID, "SOIL_DEPTH3"))) + Convert.ToDouble(Obj_Value.Item(BuildKey(File_ID, "SOIL_DEPTH5"))) + Convert.ToDouble(Obj_Value.Item(BuildKey(File_ID, "SOIL_DEPTH6")))
                    ' Example: an SDEP of 250, with layers 1, 2, 3, 5 and 6 at 30, 30, 30, 50 and
                    ' 50 and layer 4 at 70 under test, sums to 260. Layer 4 is offered 250 - 190 =
                    ' 60.
                    If Not Math.Round(Sum_Soil_Depth, 6) = Convert.ToDouble(Obj_Value.Item(BuildKey("mesh_2[4]", "SDEP", 1))) Then
                        Obj_Error.Item(BuildKey(File_ID, "SOIL_DEPTH1")) = "The thickness of all six soil layers must sum to the total depth of the soil column {" & Obj_Value.Item(BuildKey("mesh_2[4]", "SDEP", 1)) & "}"
                        Obj_NewValue.Item(BuildKey(File_ID, "SOIL_DEPTH1")) = Obj_Value.Item(BuildKey(File_ID, "SOIL_DEPTH1"))
                        Obj_ModValues.Item(BuildKey(File_ID, "SOIL_DEPTH1")) = Obj_Value.Item(BuildKey(File_ID, "SOIL_DEPTH1"))
                        Obj_Error.Item(BuildKey(File_ID, "SOIL_DEPTH2")) = "The thickness of all six soil layers must sum to the total depth of the soil column {" & Obj_Value.Item(BuildKey("mesh_2[4]", "SDEP", 1)) & "}"
                        Obj_NewValue.Item(BuildKey(File_ID, "SOIL_DEPTH2")) = Obj_Value.Item(BuildKey(File_ID, "SOIL_DEPTH2"))
                        Obj_ModValues.Item(BuildKey(File_ID, "SOIL_DEPTH2")) = Obj_Value.Item(BuildKey(File_ID, "SOIL_DEPTH2"))
                        Obj_Error.Item(BuildKey(File_ID, "SOIL_DEPTH3")) = "The thickness of all six soil layers must sum to the total depth of the soil column {" & Obj_Value.Item(BuildKey("mesh_2[4]", "SDEP", 1)) & "}"
                        Obj_NewValue.Item(BuildKey(File_ID, "SOIL_DEPTH3")) = Obj_Value.Item(BuildKey(File_ID, "SOIL_DEPTH3"))
                        Obj_ModValues.Item(BuildKey(File_ID, "SOIL_DEPTH3")) = Obj_Value.Item(BuildKey(File_ID, "SOIL_DEPTH3"))
                        Obj_Error.Item(Obj_Key) = "The thickness of all six soil layers must sum to the total depth of the soil column {" & Obj_Value.Item(BuildKey("mesh_2[4]", "SDEP", 1)) & "}"
                        Obj_NewValue.Item(Obj_Key) = (Convert.ToDouble(Obj_Value.Item(BuildKey("mesh_2[4]", "SDEP", 1))) - Convert.ToDouble(Obj_Value.Item(BuildKey(File_ID, "SOIL_DEPTH1"))) - Convert.ToDouble(Obj_Value.Item(BuildKey(File_ID, "SOIL_DEPTH2"))) - Convert.ToDouble(Obj_Value.Item(BuildKey(File_ID, "SOIL_DEPTH3"))) - Convert.ToDouble(Obj_Value.Item(BuildKey(File_ID, "SOIL_DEPTH5"))) - Convert.ToDouble(Obj_Value.Item(BuildKey(File_ID, "SOIL_DEPTH6")))).ToString
                        Obj_Error.Item(BuildKey(File_ID, "SOIL_DEPTH5")) = "The thickness of all six soil layers must sum to the total depth of the soil column {" & Obj_Value.Item(BuildKey("mesh_2[4]", "SDEP", 1)) & "}"
                        Obj_NewValue.Item(BuildKey(File_ID, "SOIL_DEPTH5")) = Obj_Value.Item(BuildKey(File_ID, "SOIL_DEPTH5"))
                        Obj_ModValues.Item(BuildKey(File_ID, "SOIL_DEPTH5")) = Obj_Value.Item(BuildKey(File_ID, "SOIL_DEPTH5"))
                        Obj_Error.Item(BuildKey(File_ID, "SOIL_DEPTH6")) = "The thickness of all six soil layers must sum to the total depth of the soil column {" & Obj_Value.Item(BuildKey("mesh_2[4]", "SDEP", 1)) & "}"
                        Obj_NewValue.Item(BuildKey(File_ID, "SOIL_DEPTH6")) = Obj_Value.Item(BuildKey(File_ID, "SOIL_DEPTH6"))
                        Obj_ModValues.Item(BuildKey(File_ID, "SOIL_DEPTH6")) = Obj_Value.Item(BuildKey(File_ID, "SOIL_DEPTH6"))
                        Obj_Error.Item(BuildKey("mesh_2[4]", "SDEP", 1)) = "This value may not be erroneous.  It has been referenced by another parameter value to help correct an error."
                        Obj_NewValue.Item(BuildKey("mesh_2[4]", "SDEP", 1)) = Obj_Value.Item(BuildKey("mesh_2[4]", "SDEP", 1))
                        Obj_ModValues.Item(BuildKey("mesh_2[4]", "SDEP", 1)) = Obj_Value.Item(BuildKey("mesh_2[4]", "SDEP", 1))
                    End If
                End If
            Case "SOIL_DEPTH5"
                If Obj_Error.ContainsKey(BuildKey(File_ID, "SOIL_DEPTH1")) Or Obj_Error.ContainsKey(BuildKey(File_ID, "SOIL_DEPTH2")) Or Obj_Error.ContainsKey(BuildKey(File_ID, "SOIL_DEPTH3")) Or Obj_Error.ContainsKey(BuildKey(File_ID, "SOIL_DEPTH4")) Or Obj_Error.ContainsKey(BuildKey(File_ID, "SOIL_DEPTH6")) Or Obj_Error.ContainsKey(BuildKey("mesh_2[4]", "SDEP", 1)) Then
                    Exit Select
                ElseIf Not IsNumeric(Obj_Value.Item(BuildKey(File_ID, "SOIL_DEPTH1"))) Or Not IsNumeric(Obj_Value.Item(BuildKey(File_ID, "SOIL_DEPTH2"))) Or Not IsNumeric(Obj_Value.Item(BuildKey(File_ID, "SOIL_DEPTH3"))) Or Not IsNumeric(Obj_Value.Item(BuildKey(File_ID, "SOIL_DEPTH4"))) Or Not IsNumeric(Obj_Value.Item(BuildKey(File_ID, "SOIL_DEPTH6"))) Or Not IsNumeric(Obj_Value.Item(BuildKey("mesh_2[4]", "SDEP", 1))) Then
                    Exit Select
                Else
                    ' Same rule as SOIL_DEPTH1, with layer 5 as the one recomputed.
                    Dim Sum_Soil_Depth As Double = Convert.ToDouble(Obj_ModValues.Item(Obj_Key)) + Convert.ToDouble(Obj_Value.Item(BuildKey(File_ID, "SOIL_DEPTH1"))) + Convert.ToDouble(Obj_Value.Item(BuildKey(File_ID, "SOIL_DEPTH2"))) + Convert.ToDouble(Obj_Value.Item(BuildKey(File_ID, "SOIL_DEPTH3"))) + Convert.ToDouble(Obj_Value.Item(BuildKey(File_ID, "SOIL_DEPTH4"))) + Convert.ToDouble(Obj_Value.Item(BuildKey(File_ID, "SOIL_DEPTH6")))
                    ' A sum equal to SDEP passes and writes nothing. For example, an SDEP of 150
                    ' with every layer at 25 passes.
                    If Not Math.Round(Sum_Soil_Depth, 6) = Convert.ToDouble(Obj_Value.Item(BuildKey("mesh_2[4]", "SDEP", 1))) Then
                        Obj_Error.Item(BuildKey(File_ID, "SOIL_DEPTH1")) = "The thickness of all six soil layers must sum to the total depth of the soil column {" & Obj_Value.Item(BuildKey("mesh_2[4]", "SDEP", 1)) & "}"
                        Obj_NewValue.Item(BuildKey(File_ID, "SOIL_DEPTH1")) = Obj_Value.Item(BuildKey(File_ID, "SOIL_DEPTH1"))
                        Obj_ModValues.Item(BuildKey(File_ID, "SOIL_DEPTH1")) = Obj_Value.Item(BuildKey(File_ID, "SOIL_DEPTH1"))
                        Obj_Error.Item(BuildKey(File_ID, "SOIL_DEPTH2")) = "The thickness of all six soil layers must sum to the total depth of the soil column {" & Obj_Value.Item(BuildKey("mesh_2[4]", "SDEP", 1)) & "}"
                        Obj_NewValue.Item(BuildKey(File_ID, "SOIL_DEPTH2")) = Obj_Value.Item(BuildKey(File_ID, "SOIL_DEPTH2"))
                        Obj_ModValues.Item(BuildKey(File_ID, "SOIL_DEPTH2")) = Obj_Value.Item(BuildKey(File_ID, "SOIL_DEPTH2"))
                        Obj_Error.Item(BuildKey(File_ID, "SOIL_DEPTH3")) = "The thickness of all six soil layers must sum to the total depth of the soil column {" & Obj_Value.Item(BuildKey("mesh_2[4]", "SDEP", 1)) & "}"
                        Obj_NewValue.Item(BuildKey(File_ID, "SOIL_DEPTH3")) = Obj_Value.Item(BuildKey(File_ID, "SOIL_DEPTH3"))
                        Obj_ModValues.Item(BuildKey(File_ID, "SOIL_DEPTH3")) = Obj_Value.Item(BuildKey(File_ID, "SOIL_DEPTH3"))
                        Obj_Error.Item(BuildKey(File_ID, "SOIL_DEPTH4")) = "The thickness of all six soil layers must sum to the total depth of the soil column {" & Obj_Value.Item(BuildKey("mesh_2[4]", "SDEP", 1)) & "}"
                        Obj_NewValue.Item(BuildKey(File_ID, "SOIL_DEPTH4")) = Obj_Value.Item(BuildKey(File_ID, "SOIL_DEPTH4"))
                        Obj_ModValues.Item(BuildKey(File_ID, "SOIL_DEPTH4")) = Obj_Value.Item(BuildKey(File_ID, "SOIL_DEPTH4"))
                        Obj_Error.Item(Obj_Key) = "The thickness of all six soil layers must sum to the total depth of the soil column {" & Obj_Value.Item(BuildKey("mesh_2[4]", "SDEP", 1)) & "}"
                        Obj_NewValue.Item(Obj_Key) = (Convert.ToDouble(Obj_Value.Item(BuildKey("mesh_2[4]", "SDEP", 1))) - Convert.ToDouble(Obj_Value.Item(BuildKey(File_ID, "SOIL_DEPTH1"))) - Convert.ToDouble(Obj_Value.Item(BuildKey(File_ID, "SOIL_DEPTH2"))) - Convert.ToDouble(Obj_Value.Item(BuildKey(File_ID, "SOIL_DEPTH3"))) - Convert.ToDouble(Obj_Value.Item(BuildKey(File_ID, "SOIL_DEPTH4"))) - Convert.ToDouble(Obj_Value.Item(BuildKey(File_ID, "SOIL_DEPTH6")))).ToString
                        Obj_Error.Item(BuildKey(File_ID, "SOIL_DEPTH6")) = "The thickness of all six soil layers must sum to the total depth of the soil column {" & Obj_Value.Item(BuildKey("mesh_2[4]", "SDEP", 1)) & "}"
                        Obj_NewValue.Item(BuildKey(File_ID, "SOIL_DEPTH6")) = Obj_Value.Item(BuildKey(File_ID, "SOIL_DEPTH6"))
                        Obj_ModValues.Item(BuildKey(File_ID, "SOIL_DEPTH6")) = Obj_Value.Item(BuildKey(File_ID, "SOIL_DEPTH6"))
                        Obj_Error.Item(BuildKey("mesh_2[4]", "SDEP", 1)) = "This value may not be erroneous.  It has been referenced by another parameter value to help correct an error."
                        Obj_NewValue.Item(BuildKey("mesh_2[4]", "SDEP", 1)) = Obj_Value.Item(BuildKey("mesh_2[4]", "SDEP", 1))
                        Obj_ModValues.Item(BuildKey("mesh_2[4]", "SDEP", 1)) = Obj_Value.Item(BuildKey("mesh_2[4]", "SDEP", 1))
                    End If
                End If
            Case "SOIL_DEPTH6"
                If Obj_Error.ContainsKey(BuildKey(File_ID, "SOIL_DEPTH1")) Or Obj_Error.ContainsKey(BuildKey(File_ID, "SOIL_DEPTH2")) Or Obj_Error.ContainsKey(BuildKey(File_ID, "SOIL_DEPTH3")) Or Obj_Error.ContainsKey(BuildKey(File_ID, "SOIL_DEPTH4")) Or Obj_Error.ContainsKey(BuildKey(File_ID, "SOIL_DEPTH5")) Or Obj_Error.ContainsKey(BuildKey("mesh_2[4]", "SDEP", 1)) Then
                    Exit Select
                ElseIf Not IsNumeric(Obj_Value.Item(BuildKey(File_ID, "SOIL_DEPTH1"))) Or Not IsNumeric(Obj_Value.Item(BuildKey(File_ID, "SOIL_DEPTH2"))) Or Not IsNumeric(Obj_Value.Item(BuildKey(File_ID, "SOIL_DEPTH3"))) Or Not IsNumeric(Obj_Value.Item(BuildKey(File_ID, "SOIL_DEPTH4"))) Or Not IsNumeric(Obj_Value.Item(BuildKey(File_ID, "SOIL_DEPTH5"))) Or Not IsNumeric(Obj_Value.Item(BuildKey("mesh_2[4]", "SDEP", 1))) Then
                    Exit Select
                Else
                    ' Same rule as SOIL_DEPTH1, with layer 6 as the one recomputed.
                    Dim Sum_Soil_Depth As Double = Convert.ToDouble(Obj_ModValues.Item(Obj_Key)) + Convert.ToDouble(Obj_Value.Item(BuildKey(File_ID, "SOIL_DEPTH1"))) + Convert.ToDouble(Obj_Value.Item(BuildKey(File_ID, "SOIL_DEPTH2"))) + Convert.ToDouble(Obj_Value.Item(BuildKey(File_ID, "SOIL_DEPTH3"))) + Convert.ToDouble(Obj_Value.Item(BuildKey(File_ID, "SOIL_DEPTH4"))) + Convert.ToDouble(Obj_Value.Item(BuildKey(File_ID, "SOIL_DEPTH5")))
                    ' Layer 6 is the last term. Example: an SDEP of 120, with layers 1 to 5 at 20
                    ' each and layer 6 at 30, gives 130, and layer 6 is offered 20.
                    If Not Math.Round(Sum_Soil_Depth, 6) = Convert.ToDouble(Obj_Value.Item(BuildKey("mesh_2[4]", "SDEP", 1))) Then
                        Obj_Error.Item(BuildKey(File_ID, "SOIL_DEPTH1")) = "The thickness of all six soil layers must sum to the total depth of the soil column {" & Obj_Value.Item(BuildKey("mesh_2[4]", "SDEP", 1)) & "}"
                        Obj_NewValue.Item(BuildKey(File_ID, "SOIL_DEPTH1")) = Obj_Value.Item(BuildKey(File_ID, "SOIL_DEPTH1"))
                        Obj_ModValues.Item(BuildKey(File_ID, "SOIL_DEPTH1")) = Obj_Value.Item(BuildKey(File_ID, "SOIL_DEPTH1"))
                        Obj_Error.Item(BuildKey(File_ID, "SOIL_DEPTH2")) = "The thickness of all six soil layers must sum to the total depth of the soil column {" & Obj_Value.Item(BuildKey("mesh_2[4]", "SDEP", 1)) & "}"
                        Obj_NewValue.Item(BuildKey(File_ID, "SOIL_DEPTH2")) = Obj_Value.Item(BuildKey(File_ID, "SOIL_DEPTH2"))
                        Obj_ModValues.Item(BuildKey(File_ID, "SOIL_DEPTH2")) = Obj_Value.Item(BuildKey(File_ID, "SOIL_DEPTH2"))
                        Obj_Error.Item(BuildKey(File_ID, "SOIL_DEPTH3")) = "The thickness of all six soil layers must sum to the total depth of the soil column {" & Obj_Value.Item(BuildKey("mesh_2[4]", "SDEP", 1)) & "}"
                        Obj_NewValue.Item(BuildKey(File_ID, "SOIL_DEPTH3")) = Obj_Value.Item(BuildKey(File_ID, "SOIL_DEPTH3"))
                        Obj_ModValues.Item(BuildKey(File_ID, "SOIL_DEPTH3")) = Obj_Value.Item(BuildKey(File_ID, "SOIL_DEPTH3"))
                        Obj_Error.Item(BuildKey(File_ID, "SOIL_DEPTH4")) = "The thickness of all six soil layers must sum to the total depth of the soil column {" & Obj_Value.Item(BuildKey("mesh_2[4]", "SDEP", 1)) & "}"
                        Obj_NewValue.Item(BuildKey(File_ID, "SOIL_DEPTH4")) = Obj_Value.Item(BuildKey(File_ID, "SOIL_DEPTH4"))
                        Obj_ModValues.Item(BuildKey(File_ID, "SOIL_DEPTH4")) = Obj_Value.Item(BuildKey(File_ID, "SOIL_DEPTH4"))
                        Obj_Error.Item(BuildKey(File_ID, "SOIL_DEPTH5")) = "The thickness of all six soil layers must sum to the total depth of the soil column {" & Obj_Value.Item(BuildKey("mesh_2[4]", "SDEP", 1)) & "}"
                        Obj_NewValue.Item(BuildKey(File_ID, "SOIL_DEPTH5")) = Obj_Value.Item(BuildKey(File_ID, "SOIL_DEPTH5"))
                        Obj_ModValues.Item(BuildKey(File_ID, "SOIL_DEPTH5")) = Obj_Value.Item(BuildKey(File_ID, "SOIL_DEPTH5"))
                        Obj_Error.Item(Obj_Key) = "The thickness of all six soil layers must sum to the total depth of the soil column {" & Obj_Value.Item(BuildKey("mesh_2[4]", "SDEP", 1)) & "}"
                        ' As in the other layer cases, the suggestion ignores the value under test
                        ' and uses only SDEP and the five file values.
                        Obj_NewValue.Item(Obj_Key) = (Convert.ToDouble(Obj_Value.Item(BuildKey("mesh_2[4]", "SDEP", 1))) - Convert.ToDouble(Obj_Value.Item(BuildKey(File_ID, "SOIL_DEPTH1"))) - Convert.ToDouble(Obj_Value.Item(BuildKey(File_ID, "SOIL_DEPTH2"))) - Convert.ToDouble(Obj_Value.Item(BuildKey(File_ID, "SOIL_DEPTH3"))) - Convert.ToDouble(Obj_Value.Item(BuildKey(File_ID, "SOIL_DEPTH4"))) - Convert.ToDouble(Obj_Value.Item(BuildKey(File_ID, "SOIL_DEPTH5")))).ToString
                        Obj_Error.Item(BuildKey("mesh_2[4]", "SDEP", 1)) = "This value may not be erroneous.  It has been referenced by another parameter value to help correct an error."
                        Obj_NewValue.Item(BuildKey("mesh_2[4]", "SDEP", 1)) = Obj_Value.Item(BuildKey("mesh_2[4]", "SDEP", 1))
                        Obj_ModValues.Item(BuildKey("mesh_2[4]", "SDEP", 1)) = Obj_Value.Item(BuildKey("mesh_2[4]", "SDEP", 1))
                    End If
                End If
        End Select
        ' Further checks for this key are turned off only when its message contains "a warning" or
        ' "correct an error", compared in lower case. The hard-limit messages in this method
        ' (canopy sum, day range, year order, sand plus clay, soil depth sum) contain neither
        ' phrase, so those keys stay active. Keys that were only referenced are not touched here,
        ' even though their messages match. Rewording any message changes which keys get switched
        ' off.
        If Obj_Error.ContainsKey(Obj_Key) Then
            ' With evaluates the lower-cased message once, and both Contains calls below use that
            ' result.
            With Obj_Error.Item(Obj_Key).ToLower
                ' Or evaluates both Contains calls, and either phrase is enough. For example, the
                ' LAMX referenced text has 'correct an error' and the ZBLD text has 'a warning'.
                If .Contains("a warning") Or .Contains("correct an error") Then
                    ' Obj_ShowWarn already holds Obj_Key, since the test at the top read it.
                    ' Assigning False makes the next call for this key return immediately.
                    Obj_ShowWarn.Item(Obj_Key) = False
                End If
            End With
        End If
    End Sub

    ''' <summary>
    ''' Builds a dictionary key by inserting ";" and Obj_ID before the last character of File_ID,
    ''' which must end in "]". For example, BuildKey("mesh_2[4]", "SDEP", 1) first gives
    ''' "mesh_2[4;SDEP]" and then "mesh_2[4;SDEP[1]]". With GRU 2 and bound 1, "LAMN" gives
    ''' "mesh_2[4;LAMN[2:1]]". An empty File_ID makes Insert at index -1 throw
    ''' ArgumentOutOfRangeException.
    ''' </summary>
    Public Function BuildKey(ByVal File_ID As String, ByVal Obj_ID As String, Optional ByVal Obj_GRU As Integer = -1, Optional ByVal Obj_Bound As Integer = -1) As String
        ' Length - 1 is the index of the final ']', so ';' and the name go in before it. For
        ' example, 'mesh_2[3]' and 'SIM_STOPDAY' give 'mesh_2[3;SIM_STOPDAY]'.
        Dim Key As String = File_ID.Insert(File_ID.Length - 1, ";" & Obj_ID)
        ' Obj_Bound is only used together with Obj_GRU. A bound passed while GRU keeps its default
        ' of -1 is ignored, and the key gets no index at all.
        If Obj_GRU > -1 And Obj_Bound > -1 Then
            ' The index is inserted before the same final ']', so it sits between the name and
            ' that bracket. A GRU of 0 with a bound of 0 counts as set and gives '[0:0]'.
            Key = Key.Insert(Key.Length - 1, "[" & Obj_GRU.ToString & ":" & Obj_Bound.ToString & "]")
        ElseIf Obj_GRU > -1 Then
            ' GRU only. For example, 'RHOS' with GRU 3 in 'mesh_2[4]' gives 'mesh_2[4;RHOS[3]]'.
            Key = Key.Insert(Key.Length - 1, "[" & Obj_GRU.ToString & "]")
        End If
        ' The key is rebuilt on every call, and equal inputs always give equal strings. QuickFix
        ' and Special rely on this when they address the same field from different cases.
        Return Key
    End Function
    ''' <summary>
    ''' Reverses BuildKey by returning the text between the first ";" and the last "]". For example,
    ''' "mesh_2[4;LAMN[2:1]]" gives "LAMN[2:1]". A key that lacks either character is returned
    ''' unchanged.
    ''' </summary>
    Public Function ReturnKey(ByVal File_ID As String, ByRef Obj_ID As String) As String
        ' And evaluates both Contains calls. For 'mesh_2[3;DEGLAT]', IndexOf(';') is 8 and
        ' LastIndexOf(']') is 15, so Substring(9, 6) gives 'DEGLAT'. A key with ']' before ';',
        ' such as 'a]b;c', passes this test but gives a negative length, and Substring then throws
        ' ArgumentOutOfRangeException.
        If Obj_ID.Contains(";") And Obj_ID.Contains("]") Then
            ' The length is LastIndexOf("]") minus IndexOf(";") minus one. This drops only the
            ' outermost closing bracket, so the caller still has to strip index brackets such as
            ' "[2:1]".
            Return Obj_ID.Substring((Obj_ID.IndexOf(";") + 1), (Obj_ID.LastIndexOf("]") - Obj_ID.IndexOf(";") - 1))
        Else
            ' Without both characters the whole string comes back, so the callers' Select Case
            ' compares it as it stands.
            Return Obj_ID
        End If
    End Function
End Class
