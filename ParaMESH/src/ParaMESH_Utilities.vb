''' <summary>
''' Formats field values to their parameter's type and width, keeps a per-field history of earlier
''' values, and adds or removes bounds through a file's own assembly. Field IDs and stored entries
''' use a bracketed "[name;value]" text form, which the two small readers take apart. SetValue takes
''' a TextBox whose Name is the field ID, chooses the new text by action, and stores it through
''' FormatValue, which splits ASCII repeats with SplitRepeats and formats each one. Earlier values
''' live in File.Field.BackupValue as one colon-joined string, newest first. SetBound passes the
''' shared Store tables to the assembly's File.IO methods and shows the warnings those methods
''' return.
''' </summary>
Module ParaMESH_Utilities
    Public Function ReturnVariable(ByVal Value As String) As String

        ' Gives the text between the first '[' and the first ';', so "[a;5]" gives "a"; without
        ' both characters the result is "".
        If Value.Contains("["c) And Value.Contains(";"c) Then
            Dim Open_index As Integer = Value.IndexOf("["c)
            Return Value.Substring(Open_index + 1, Value.IndexOf(";"c) - Open_index - 1)
        Else : Return ""
        End If
    End Function

    ''' <summary>
    ''' With Parsed the value starts after the first ';', so "[a;5]" gives "5"; with Parsed False it
    ''' starts after '[' and gives "a;5". The end is the last ']', so any inner brackets stay in the
    ''' result.
    ''' </summary>
    Public Function ReturnValue(ByVal Value As String, Optional ByVal Parsed As Boolean = True) As String

        Dim Open_Index As Integer = Value.IndexOf("["c)

        If Value.Contains("["c) And Value.Contains("]"c) Then
            If Parsed And Value.Contains(";"c) Then Open_Index = Value.IndexOf(";"c)

            Return Value.Substring(Open_Index + 1, Value.LastIndexOf("]"c) - Open_Index - 1)
        Else : Return ""
        End If

    End Function

    Public Function FormatValue(ByVal Value As String, ByVal Field_ID As String) As String

        ' Unknown fields are returned exactly as given, with no type formatting.
        If Not File.Field.ContainsKey(Field_ID) Then Return Value
        ' Each repeat of an ASCII collection is formatted on its own.
        Dim Repeats As String() = SplitRepeats(Value, Field_ID)
        ' Each repeat holds no ':', so the recursion goes one level deep, and the formatted
        ' repeats are joined back with ':'.
        If Repeats.Length > 1 Then Return String.Join(":", Repeats.Select(Function(Repeat) FormatValue(Repeat, Field_ID)))

        Dim Parameter_ID As String = File.Field.ParameterID(Field_ID)
        ' The type is compared case-insensitively, and types other than DOUBLE and INTEGER pass
        ' through unchanged.
        Select Case File.Parameter.Type(Parameter_ID).ToUpper
            Case "DOUBLE"
                Try
                    ' Text that is not numeric, including empty text, becomes "0.0" with no
                    ' warning.
                    If IsNumeric(Value) Then
                        Value = Convert.ToDouble(Value).ToString

                        Dim MaxLength As Integer = File.Parameter.MaxLength(Parameter_ID)
                        Dim Format_String As String = ""
                        ' SignLength is 2 for negatives and is used only when the scientific
                        ' format string is built.
                        Dim SignLength As Integer = 1


                        If Convert.ToDouble(Value) < 0 Then SignLength += 1

                        ' Ensures a decimal point is present, so "5" becomes "5.0" and "1E-05"
                        ' becomes "1.0E-05".
                        If Not Value.Contains("."c) Then
                            If Value.Contains("E"c) Then
                                Value = Value.Insert(Value.IndexOf("E"c), ".0")
                            Else : Value &= ".0"
                            End If

                        End If

                        ' Drops a leading '0' of the exponent, so "1.0E-05" becomes
                        ' "1.0E-5".
                        If Value.Contains("E"c) AndAlso Value.Substring(Value.IndexOf("E"c) + 1).TrimStart("+"c, "-"c).StartsWith("0") Then
                            Value = Value.Remove(Value.IndexOf("0"c, Value.IndexOf("E"c) + 1), 1)
                        End If

                        ' Values are only shortened when they are longer than MaxLength and
                        ' MaxLength is above 1.
                        If Value.Length > MaxLength And MaxLength > 1 Then

                            If Value.Contains("E"c) Then

                                ' Shortens the mantissa only when it has more digits after '.'
                                ' than the overflow to remove. Otherwise the value stays too long.
                                If Value.IndexOf("E"c) - Value.IndexOf("."c) - 1 > Value.Length - MaxLength Then
                                    ' Checks the first digit to be dropped. For "1.23456E-5" with
                                    ' MaxLength 8 the overflow is 2, and the digit at index 5 is
                                    ' '5'. The value is then rounded to "0.000E+0", giving
                                    ' "1.235E-5".
                                    If Convert.ToInt32(Value.Substring(Value.IndexOf("E"c) - (Value.Length - MaxLength), 1)) > 4 AndAlso Value.IndexOf("E"c) - Value.IndexOf("."c) - 1 > 0 Then
                                        Value = Convert.ToDouble(Value).ToString("0." & New String("0"c, Value.IndexOf("E"c) - Value.IndexOf("."c) - 1 - (Value.Length - MaxLength)) & "E+0")
                                    End If
                                    ' When no rounding was done, the overflow digits just before
                                    ' 'E' are cut. For example, "1.23416E-5" becomes "1.234E-5".
                                    If Value.Length > MaxLength Then Value = Value.Remove(Value.IndexOf("E"c) - (Value.Length - MaxLength), Value.Length - MaxLength)
                                End If
                            Else
                                ' For fixed notation, the decimals fill what is left after the
                                ' point. With MaxLength 6, "3.14159265" uses F4 to give "3.1416",
                                ' and "-3.14159" uses F3 to give "-3.142".
                                If Value.IndexOf("."c) < MaxLength - 1 Then
                                    Format_String = "F" & (MaxLength - Value.IndexOf("."c) - 1).ToString
                                Else
                                    Format_String = "0.0"
                                    ' Switches to scientific notation when the integer part is too
                                    ' long. For "123456789.0" with MaxLength 8 the format is
                                    ' "0.0##E+0", giving "1.235E+8". The \10 term reserves one
                                    ' more exponent digit once the point index reaches 11.
                                    Format_String = Format_String.PadRight(MaxLength - (Value.IndexOf("."c) - 1) \ 10 - SignLength - 2, "#"c)
                                    Format_String &= "E+"
                                    Format_String = Format_String.PadRight(MaxLength, "0"c)
                                End If

                                Value = Convert.ToDouble(Value).ToString(Format_String)

                            End If
                        End If
                    Else : Value = "0.0"
                    End If
                Catch ex As Exception
                    CallWarning("00A10", Field_ID & "Converting to Double: " & Value)
                    Value = "0.0"
                End Try
            Case "INTEGER"
                Try
                    If IsNumeric(Value) Then
                        ' Text that passes IsNumeric but is not a whole Int32, such as "2.5" or an
                        ' out-of-range number, throws and ends in the warning below.
                        Value = Convert.ToInt32(Value).ToString("D")
                    Else : Value = "0"
                    End If
                Catch ex As Exception
                    CallWarning("00A10", Field_ID & "Converting to Int32: " & Value)
                    Value = "0"
                End Try
            Case Else
                'Do Nothing
        End Select

        Return Value

    End Function

    ''' <summary>
    ''' A field of an ASCII file holds its collection's repeats in one value, "a:b:c", as Files.ASCII
    ''' reads and writes them; each repeat is a value of its own. Any other value is one value.
    ''' </summary>
    Public Function SplitRepeats(ByVal Value As String, ByVal Field_ID As String) As String()
        ' The file key is the field ID cut at the first ';' and closed with ']', so "[F1;X]" is
        ' looked up as "[F1]".
        If Field_ID.Contains(";") AndAlso File.Format(Field_ID.Substring(0, Field_ID.IndexOf(";")) & "]").ToUpper = "ASCII" Then Return Value.Split(":"c)
        Return New String() {Value}
    End Function

    ''' <summary>
    ''' Returns the value stored for the field after the action. In every branch the stored value is
    ''' FormatValue of the chosen text, and the old history is rewritten.
    ''' </summary>
    Public Function SetValue(ByVal Action As String, ByVal Control As TextBox, Optional ByVal ExtendedBackup As Boolean = False) As String
        Dim Field_ID As String = Control.Name
        Dim Cache As String = Control.Text
        Dim Parameter_ID As String = File.Field.ParameterID(Field_ID)
        Dim Cont As Boolean = True
        Dim PreviousValue_List As New List(Of String)
        Dim PreviousValue As String = ""


        If File.Field.ContainsKey(Field_ID) Then
            PreviousValue_List.AddRange(File.Field.BackupValue(Field_ID).Split(":".ToCharArray))

            Select Case Action.ToUpper
                Case "SAVE"
                    ' Modified is set before any verification, so it stays True even if Verify
                    ' later rejects the text.
                    If FormatValue(File.Field.Value(Field_ID), Field_ID) <> FormatValue(Cache, Field_ID) And Cache.Length > 0 Then
                        File.Field.Modified(Field_ID) = True
                    End If

                    ' Verify gets the candidate text, and the stored value is compared afterwards.
                    ' If the value did not change, nothing more is written. Otherwise the accepted
                    ' value becomes the text to store, and the old value goes to the front of the
                    ' history.
                    If Setting.Verify Then
                        PreviousValue = File.Field.Value(Field_ID)
                        If FormatValue(PreviousValue, Field_ID) <> FormatValue(Cache, Field_ID) Then
                            File.Field.ShowWarn(Field_ID) = True
                        End If
                        Dim FieldList As New Dictionary(Of String, String)
                        FieldList.Add(Field_ID, Cache)
                        Verify(FieldList)
                        If File.Field.Value(Field_ID) = PreviousValue Then
                            Cont = False
                        Else
                            Cache = File.Field.Value(Field_ID)
                            PreviousValue_List.Insert(0, PreviousValue)
                        End If
                    Else
                        ' Equal formatted values stop the save only for non-empty text. Empty text
                        ' continues and is stored as FormatValue(""), which is "0.0" for a DOUBLE.
                        If FormatValue(File.Field.Value(Field_ID), Field_ID) = FormatValue(Cache, Field_ID) And Cache.Length > 0 Then
                            Cont = False
                        End If
                        If Cont Then
                            PreviousValue_List.Insert(0, File.Field.Value(Field_ID))
                        End If
                    End If

                Case "RESTORE"
                    If PreviousValue_List.Count > 0 Then
                        ' The chooser dialog is used only for extended backups, and only when
                        ' message 00D04 is not the "PLEASE WAIT..." text. Otherwise the newest
                        ' history entry is swapped in.
                        If ExtendedBackup And Message.List("00D04").ToUpper <> ("PLEASE WAIT...") Then
                            Using Choose As New ParaMESH_Choose
                                With Choose
                                    .Box_Message.Text = Message.List("00D04")
                                    .Box_Choose.Items.AddRange(PreviousValue_List.ToArray)
                                    .Opt_Save.Visible = False
                                    .Height -= 15
                                    .ShowDialog()
                                    With .Box_Choose
                                        ' An empty selection leaves the value as it was, but the
                                        ' history is still deduplicated and the value reformatted
                                        ' below.
                                        If .Text.Length > 0 Then
                                            PreviousValue_List.Insert(0, File.Field.Value(Field_ID))
                                            Cache = .Text
                                        End If
                                    End With
                                End With
                            End Using
                        Else
                            ' The newest history entry and the current text trade places, so
                            ' repeated Restores toggle between two values.
                            If FormatValue(Cache, Field_ID) = FormatValue(PreviousValue_List.Item(0), Field_ID) Then
                                Cont = False
                            End If
                            If Cont Then
                                PreviousValue = PreviousValue_List.Item(0)
                                PreviousValue_List.Item(0) = Cache
                                Cache = PreviousValue
                            End If
                        End If
                    End If
                Case "DEFAULT"
                    If File.Parameter.ContainsKey(Parameter_ID) Then
                        PreviousValue = File.Parameter.DefaultValue(Parameter_ID)
                        ' An empty default or one equal to the current text changes nothing.
                        ' Otherwise the current text is pushed into the history.
                        If FormatValue(PreviousValue, Field_ID) = FormatValue(Cache, Field_ID) Or PreviousValue = "" Then
                            Cont = False
                        End If
                        If Cont Then
                            PreviousValue_List.Insert(0, Cache)
                            Cache = PreviousValue
                        End If
                    End If
                Case "LOAD"
                    ' LOAD only returns the stored value.
                    Cont = False
                Case "SETDEFAULT"
                    If File.Parameter.ContainsKey(Parameter_ID) Then
                        If FormatValue(Cache, Field_ID) = FormatValue(File.Parameter.DefaultValue(Parameter_ID), Field_ID) Or Cache = "" Then
                            Cont = False
                        End If
                        ' The confirmation is asked even when the text already matches the
                        ' default. Once confirmed, the field itself is also stored from the text
                        ' below.
                        If Not CallYesNo("00P02", True, "Parameter: " & File.Parameter.Name(Parameter_ID)) Then Cont = False
                        If Cont Then
                            File.Parameter.DefaultValue(Parameter_ID) = Cache
                        End If
                    End If
                Case "OPTIMIZE"
                    'Do nothing
                Case Else
                    Cont = False
            End Select

            If Cont Then
                Dim Counter As Integer
                With PreviousValue_List
                    ' Walking backward keeps the remaining indices valid and removes later copies,
                    ' so the newest occurrence is kept. For example, ["b","a","b"] becomes
                    ' ["b","a"].
                    For Counter = .Count - 1 To 0 Step -1
                        If .LastIndexOf(.Item(Counter)) <> .IndexOf(.Item(Counter)) Then .RemoveAt(.LastIndexOf(.Item(Counter)))
                    Next
                End With
                PreviousValue = ""
                For Counter = 0 To PreviousValue_List.Count - 1
                    PreviousValue &= PreviousValue_List.Item(Counter)
                    If Counter < PreviousValue_List.Count - 1 Then PreviousValue &= ":"
                Next

                File.Field.BackupValue(Field_ID) = PreviousValue
                File.Field.Value(Field_ID) = FormatValue(Cache, Field_ID)
            End If

            Return File.Field.Value(Field_ID)
        ElseIf File.Field.ContainsKey(Field_ID) Then
            File.Field.Value(Field_ID) = Cache
            Return Cache
        End If

        ' Fields not in File.Field come back as the control's text, and nothing is stored.
        Return Cache
    End Function

    ''' <summary>
    ''' Loads the assembly at the file's Source path and creates its File.IO type with a
    ''' parameterless constructor. If that type or method is not found, nothing happens.
    ''' </summary>
    Public Sub SetBound(ByVal Action As String, ByVal File_ID As String, ByVal Field_ID As String)
        Select Case Action.ToUpper
            Case "ADD"
                Dim Assembly As Reflection.Assembly = Reflection.Assembly.LoadFrom(File.Source(File_ID))
                Dim Type As Type = Assembly.GetType("File.IO")
                If Not IsNothing(Type) Then
                    Dim Method As Reflection.MethodInfo = Type.GetMethod("MoveBound")
                    If Not IsNothing(Method) Then
                        Dim obj As Object = Activator.CreateInstance(Type)

                        ' MoveBound receives 13 arguments, with the shared Store tables passed in
                        ' as they are. Its returned list is shown through CallWarnList.
                        Dim Parameters() As Object = New Object() {File_ID, Field_ID, Store.Field_ParameterID, Store.Field_Value, Store.Field_BackupValue, Store.Field_Modified, Store.Field_Optimize, Store.Field_Verify, Store.Field_ShowWarn, Store.Parameter_Name, Store.Parameter_DefaultValue, -1, -1}
                        Dim RetParameters As List(Of SortedList)

                        Try
                            RetParameters = Method.Invoke(obj, Parameters)
                            CallWarnList(RetParameters)
                        Catch ex As Exception
                            ' A failure inside the invoked method is reported with the assembly's
                            ' module name and does not stop the caller.
                            CallWarning("00A22", Assembly.ManifestModule.Name & ": " & ex.Message)
                        End Try
                    End If
                End If
            Case "REMOVE"
                ' Removal happens only after the user confirms with message 00B15. RemoveBound
                ' takes 12 arguments, ending with a single -1.
                If CallYesNo("00B15", False, "") Then
                    Dim Assembly As Reflection.Assembly = Reflection.Assembly.LoadFrom(File.Source(File_ID))
                    Dim Type As Type = Assembly.GetType("File.IO")
                    If Not IsNothing(Type) Then
                        Dim Method As Reflection.MethodInfo = Type.GetMethod("RemoveBound")
                        If Not IsNothing(Method) Then
                            Dim obj As Object = Activator.CreateInstance(Type)

                            Dim Parameters() As Object = New Object() {File_ID, Field_ID, Store.Field_ParameterID, Store.Field_Value, Store.Field_BackupValue, Store.Field_Modified, Store.Field_Optimize, Store.Field_Verify, Store.Field_ShowWarn, Store.Parameter_Name, Store.Parameter_DefaultValue, -1}
                            Dim RetParameters As List(Of SortedList)

                            Try
                                RetParameters = Method.Invoke(obj, Parameters)
                                CallWarnList(RetParameters)
                            Catch ex As Exception
                                CallWarning("00A22", Assembly.ManifestModule.Name & ": " & ex.Message)
                            End Try
                        End If
                    End If
                End If
        End Select
    End Sub
End Module
