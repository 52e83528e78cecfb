Option Explicit On
Option Strict On
''' <summary>
''' Verify_Store is shared module state, and every call clears it, including the recursive calls
''' made after a dialog. After the list dialog's recursive call, the listed fields are put back.
''' </summary>
Friend Module ParaMESH_Verify
    '********************************************************************************************************************************
    '                                                      PACKAGE DESCRIPTION
    '********************************************************************************************************************************
    'This module verifies the values of changed fields.

    '********************************************************************************************************************************
    '                                                          DIMENSIONS
    '********************************************************************************************************************************
    Public Verify_Store As New Dictionary(Of String, String)

    '********************************************************************************************************************************
    '                                                          PROCEDURE
    '********************************************************************************************************************************
    Public Sub Verify(ByVal Obj_Values As Dictionary(Of String, String))
        'This sub verifies that the values of changed fields are valid

        'Dimension variable
        Dim Local_Obj As New Dictionary(Of String, String)
        ' Save_Obj is handed to the add-in. Whatever it holds after the loop overwrites
        ' Verify_Store.
        Dim Save_Obj As New Dictionary(Of String, String)
        Dim Error_Obj As New Dictionary(Of String, String)
        ' Keys here must stay the same as in Error_Obj, because the dialogs read NewValue_Obj
        ' for every Error_Obj key.
        Dim NewValue_Obj As New Dictionary(Of String, String)

        'Reset verify store
        Verify_Store.Clear()

        'Loop
        For Each FieldID As String In Obj_Values.Keys
            'Store field value
            Verify_Store(FieldID) = Obj_Values(FieldID)
            Dim EmbeddedID = Field.ParameterID(FieldID)

            ' Only fields still flagged for verification, changed, and tied to a known
            ' parameter are checked. All other fields are only copied into Verify_Store.
            If Field.Verify(FieldID) = True And Field.Modified(FieldID) = True And Parameter.ContainsKey(EmbeddedID) = True Then
                'Initialize variable
                Dim Bound As Integer = 0
                Dim Field As Integer = 0

                'Retrieve Bound and Field
                If FieldID.Contains("[") And FieldID.Contains("]") Then

                    ' Both branches require at least two "[" in the ID. Bound is read from the
                    ' last "[" up to ":" or "]". Field is read from the last ":" up to the
                    ' first "]".
                    If FieldID.Contains(":") And FieldID.LastIndexOf("[") > FieldID.IndexOf("[") Then
                        Try
                            Bound = Convert.ToInt32(FieldID.Substring(FieldID.LastIndexOf("[") + 1,
                                                                      FieldID.IndexOf(":") - FieldID.LastIndexOf("[") - 1))
                            Field = Convert.ToInt32(FieldID.Substring(FieldID.LastIndexOf(":") + 1,
                                                                      FieldID.IndexOf("]") - FieldID.LastIndexOf(":") - 1))
                        Catch FieldError1 As Exception
                            ' On any parse failure, both are reset to 0, which Check treats as
                            ' not subscripted.
                            Bound = 0
                            Field = 0
                        End Try

                    ElseIf FieldID.LastIndexOf("[") > FieldID.IndexOf("[") Then
                        Try
                            Bound = Convert.ToInt32(FieldID.Substring(FieldID.LastIndexOf("[") + 1,
                                                                  FieldID.IndexOf("]") - FieldID.LastIndexOf("[") - 1))
                        Catch FieldError3 As Exception
                            Bound = 0
                        End Try
                    End If
                End If

                'Verify that the value is valid, each repeat of an ASCII collection on its own: the
                'first that fails gives the message
                For Each Repeat As String In ParaMESH_Utilities.SplitRepeats(Obj_Values(FieldID), FieldID)
                    Local_Obj = Check(Repeat,
                                      Parameter.MaxLength(EmbeddedID), Parameter.DefaultValue(EmbeddedID), Parameter.Type(EmbeddedID),
                                      Parameter.Range(EmbeddedID), Parameter.RangeSet(EmbeddedID),
                                      Parameter.Bound(EmbeddedID), Bound,
                                      Parameter.Field(EmbeddedID), Field)
                    If Local_Obj("Message").Length > 0 Then Exit For
                Next

                ' Check always fills both keys. An empty Message means the value passed.
                If Local_Obj.ContainsKey("Message") = True And Local_Obj.ContainsKey("NewValue") = True Then
                    If Local_Obj("Message").Length > 0 Then
                        'The value is invalid
                        Error_Obj.Add(FieldID, Local_Obj("Message"))
                        NewValue_Obj.Add(FieldID, Local_Obj("NewValue"))
                    End If

                    'Initialize variable
                    If IO.File.Exists(Environment.Verify(Setting.EnvironmentID)) = True Then
                        ' The add-in is loaded for each changed field that reaches this point,
                        ' only when its file exists.
                        Dim LoadAssembly As System.Reflection.Assembly = System.Reflection.Assembly.LoadFrom(Environment.Verify(Setting.EnvironmentID))
                        ' The type is looked up by name. If it is absent, no add-in method is
                        ' called.
                        Dim LoadType As Type = LoadAssembly.GetType("ParaMESH.Verify")
                        ' The order must match the add-in method's parameters. The
                        ' dictionaries go by reference, so the add-in can add, change or
                        ' remove errors and suggested values. Bound and Field go in as copies.
                        Dim Parameters() As Object = {Error_Obj, NewValue_Obj, FieldID, Save_Obj,
                                                      Store.Field_Value, Store.Field_ShowWarn, Parameter.DefaultValue(EmbeddedID), Bound, Field}
                        ' This is set before the invoke, and the array holds the same
                        ' dictionary, so the add-in sees the current field in Save_Obj.
                        Save_Obj(FieldID) = Obj_Values(FieldID)

                        If IsNothing(LoadType) = False Then
                            ' QuickFix is called only for values that failed Check, and
                            ' Special only for values that passed.
                            If Local_Obj("Message").Length > 0 Then
                                Dim QuickFix As System.Reflection.MethodInfo = LoadType.GetMethod("QuickFix")
                                Dim CallFix As Object

                                '****Checks to see if QuickFix exists in external assembly
                                If IsNothing(QuickFix) = False Then
                                    ' A new instance is made per call, so no add-in state
                                    ' carries from one field to the next.
                                    CallFix = Activator.CreateInstance(LoadType)

                                    Try
                                        QuickFix.Invoke(CallFix, Parameters)
                                    Catch CallError1 As Exception
                                        ' A failing add-in call is reported as a warning, and
                                        ' the loop goes on with the next field.
                                        ParaMESH_Main.CallWarning("00A22", LoadAssembly.ManifestModule.Name & ", QuickFix: " & FieldID)
                                    End Try
                                End If

                            Else
                                Dim Special As System.Reflection.MethodInfo = LoadType.GetMethod("Special")
                                Dim CallSpecial As Object

                                '****Checks to see if Special exists in external assembly
                                If IsNothing(Special) = False Then
                                    CallSpecial = Activator.CreateInstance(LoadType)

                                    Try
                                        Special.Invoke(CallSpecial, Parameters)
                                    Catch CallError1 As Exception
                                        ParaMESH_Main.CallWarning("00A22", LoadAssembly.ManifestModule.Name & ", Special: " & FieldID)
                                    End Try
                                End If
                            End If
                        End If
                    End If
                End If
            End If
        Next

        'Return save values
        For Each FieldID In Save_Obj.Keys
            ' The values are the entered ones unless the add-in rewrote Save_Obj.
            Verify_Store(FieldID) = Save_Obj(FieldID)
        Next FieldID

        'Initialize local variable
        For Each FieldID As String In Verify_Store.Keys
            ' Fields without errors are committed now, before a dialog's recursive call clears the
            ' store; with no errors, that is every stored value, including fields that were not
            ' checked. Fields with errors wait for the dialog's result.
            If Error_Obj.ContainsKey(FieldID) = False Then
                Field.Value(FieldID) = ParaMESH_Utilities.FormatValue(Verify_Store(FieldID), FieldID)
                Field.Modified(FieldID) = False
            End If
        Next

        'Loop
        If Error_Obj.Count = 1 Then
            ' Only one key is iterated, so the recursive Verify below, which clears
            ' Verify_Store, runs once here.
            For Each FieldID In Error_Obj.Keys
                Dim Box As New Verify_Value

                Try
                    With Box
                        'Initialize local variable
                        Dim Name As String = Parameter.Name(Field.ParameterID(FieldID))
                        Dim Description As String = Parameter.Description(Field.ParameterID(FieldID))
                        Dim Units As String = Parameter.Units(Field.ParameterID(FieldID))

                        If Name.Length > 0 Then
                            .Box_Name.Text = Name
                        Else
                            .Lbl_Name.Visible = False
                            .Box_Name.Visible = False
                        End If

                        If Description.Length > 0 Then
                            .Box_Description.Text = Description
                        Else
                            .Lbl_Description.Visible = False
                            .Box_Description.Visible = False
                        End If

                        If Units.Length > 0 Then
                            .Box_Units.Text = Units
                        Else
                            .Lbl_Units.Visible = False
                            .Box_Units.Visible = False
                        End If

                        ' With no detail text at all, the whole detail bar is hidden.
                        If Name.Length = 0 And Description.Length = 0 And Units.Length = 0 Then
                            .Bar_Detail.Visible = False
                        End If

                        'Specify the error
                        .Box_Error.Text = Error_Obj(FieldID)

                        'Set the default value
                        .Box_NewValue.Text = ParaMESH_Utilities.FormatValue(NewValue_Obj(FieldID), FieldID)

                        'Show the form
                        Box.ShowDialog()

                        'Initialize variable
                        Local_Obj.Clear()

                        'Ignore value
                        If .Opt_Ignore.Checked = True Then
                            ' Clearing Verify stops later passes from flagging this field
                            ' again. The value entered is kept, and Local_Obj stays empty, so
                            ' the recursive call re-checks nothing.
                            Field.Verify(FieldID) = False
                            Field.Value(FieldID) = ParaMESH_Utilities.FormatValue(Verify_Store(FieldID), FieldID)
                        Else
                            'Initialize variable
                            Local_Obj.Add(FieldID, .Box_NewValue.Text)

                            'Set the new value
                            Field.Value(FieldID) = ParaMESH_Utilities.FormatValue(.Box_NewValue.Text, FieldID)
                        End If
                    End With
                Finally

                    'Dispose of memory
                    If Box IsNot Nothing Then
                        Box.Dispose()
                    End If
                End Try

                'Verify values
                Verify(Local_Obj)

                'Set field as unmodified
                Field.Modified(FieldID) = False
            Next

        ElseIf Error_Obj.Count > 1 Then
            Dim Box As New Verify_Range

            Try
                With Box
                    'Load the table
                    With .Arr_CheckList
                        For Each FieldID As String In Error_Obj.Keys
                            'Initialize variable
                            .Rows.Add()
                            Dim Name As String = Parameter.Name(Field.ParameterID(FieldID))

                            'Initialize local variable
                            If Name = "" Then
                                ' The field ID is used as the row name when the parameter has
                                ' none.
                                Name = FieldID
                            End If

                            .Item("Grd_Name", .Rows.Count - 1).Value = Name
                            .Item("Grd_Error", .Rows.Count - 1).Value = Error_Obj(FieldID)
                            ' This shows the value as entered. The next column holds the
                            ' suggested correction.
                            .Item("Grd_Value", .Rows.Count - 1).Value = Verify_Store(FieldID)
                            .Item("Grd_NewValue", .Rows.Count - 1).Value = ParaMESH_Utilities.FormatValue(NewValue_Obj(FieldID), FieldID)
                            .Item("Grd_FieldID", .Rows.Count - 1).Value = FieldID
                        Next
                    End With

                    'Show the form
                    Box.ShowDialog()

                    'Initialize variable
                    Local_Obj.Clear()

                    'Save changes
                    With Box.Arr_CheckList
                        'Loop
                        For Y As Integer = 0 To .Rows.Count - 1
                            'Initialize variable
                            Dim FieldID As String = .Item("Grd_FieldID", Y).Value.ToString

                            ' Row IDs come from the grid cells, so each one is confirmed as an
                            ' existing field before use.
                            If Field.ContainsKey(FieldID) = True Then
                                'Ignore value
                                If Convert.ToBoolean(.Item("Grd_Ignore", Y).Value) = True Then
                                    ' As with Verify_Value, the value entered is kept.
                                    Field.Verify(FieldID) = False
                                    Field.Value(FieldID) = ParaMESH_Utilities.FormatValue(Verify_Store(FieldID), FieldID)
                                Else
                                    'Set the new value
                                    Field.Value(FieldID) = ParaMESH_Utilities.FormatValue(.Item("Grd_NewValue", Y).Value.ToString, FieldID)
                                    ' Only accepted replacements are collected to be verified
                                    ' again. Ignored rows keep their Modified flag, but with
                                    ' Verify cleared they are skipped by the check above.
                                    Local_Obj.Add(FieldID, .Item("Grd_NewValue", Y).Value.ToString)
                                End If
                            End If
                        Next
                    End With
                End With

            Finally
                If Box IsNot Nothing Then
                    Box.Dispose()
                End If
            End Try

            'Verify changes
            Verify(Local_Obj)
            ' The nested check left only its own fields in Verify_Store. The listed fields go back
            ' in, so that RefreshForms shows every value the list set.
            For Each FieldID As String In Error_Obj.Keys
                Verify_Store(FieldID) = Field.Value(FieldID)
            Next

            'Set field as unmodified
            For Each FieldID As String In Local_Obj.Keys
                ' Only fields whose replacements were re-verified are marked unmodified here.
                Field.Modified(FieldID) = False
            Next
        End If
    End Sub

    ''' <summary>
    ''' A verdict is reached once Output ends in "."; each later stage runs only while the last
    ''' character is not a period. The first message appended therefore wins. Output = "." is
    ''' the marker for "equals default", which becomes an empty message.
    ''' </summary>
    Private Function Check(ByVal Value As String, ByVal MaxLength As Integer, ByVal DefaultValue As String, ByVal Type As String, ByVal Range As String, ByVal RangeSet As String,
  ByVal Bound_Name As String, ByVal Bound As Integer, ByVal Field_Name As String, ByVal Field As Integer) As Dictionary(Of String, String)
        'This function verifies that field value and field value type match the parameter
        '   and returns an error message if value does not

        'Return:        Output = Error message
        'Arguments:     Value = Processed value beings verified
        '               MaxLength = Maximum string length
        '               DefaultValue = Value to be used if error is found
        '               Type = Data type (INTEGER, STRING, DOUBLE, or LOGICAL [LOGICAL not used])
        '               Range = Range of values
        '               RangeSet = Describes value options (Continuous, Discontinuous, Less Than Or Equal To, Greater Than Or Equal To)   
        '               Bound_Name = Bound name for subscripted array
        '               Bound = Bound count for subscripted array (Equals 0 for non-subscripted array)
        '               Field_Name = Field name for subscripted array
        '               Field = Field count for subscripted array (Equals 0 if not given)

        'Dimension variables
        Dim Output As String
        Dim Save_NewValue As String
        Dim Local_Obj As New Dictionary(Of String, String)

        'Specify the parameter description
        Output = "The value "

        'Initialize variable
        Save_NewValue = DefaultValue

        'Complete the parameter description
        If Value <> "" Then
            Output += "{" & Value & "} "
        End If

        ' The subscript text is added only when a Bound or Field was parsed above zero. Zero
        ' means not subscripted.
        If Bound > 0 Or Field > 0 Then
            Output += "("

            If Bound > 0 Then
                Output += Bound_Name & " " & Bound.ToString
            End If

            If Bound > 0 And Field > 0 Then
                Output += ", "
            End If

            If Field > 0 Then
                Output += Field_Name & " " & Field.ToString
            End If

            Output += ") "
        End If

        ' An empty value ends the check here with "does not exist."
        If Output.LastIndexOf(".") < Output.Length - 1 Then
            If Value = "" Then
                Output += "does not exist."
            End If
        End If

        'Check for invalid character
        If Output.LastIndexOf(".") < Output.Length - 1 Then
            Select Case Type.ToUpper
                Case "DOUBLE"
                    If Microsoft.VisualBasic.IsNumeric(Value) = False Then
                        'Specify error message                        
                        Output += "is not a number.  Check that the value is a valid number."
                    End If

                Case "INTEGER"
                    ' A zero decimal part such as "5.00" passes. "5.25" fails, and the
                    ' suggested value becomes the whole part, "5".
                    If Microsoft.VisualBasic.IsNumeric(Value) = False Then
                        'Specify error message
                        Output += "is not a number.  Check that the value is a valid whole number."

                    ElseIf Value.Contains(".") = True AndAlso Value.Substring(Value.IndexOf(".") + 1).Trim().TrimEnd("0"c).Length > 0 Then
                        'Specify error message
                        Output += "must be a whole number."

                        'Change default value
                        Save_NewValue = Convert.ToInt32(Value.Substring(0, Value.IndexOf("."))).ToString
                    End If
            End Select
        End If

        'Check if value = default value
        If Output.LastIndexOf(".") < Output.Length - 1 Then
            ' This runs after the type checks but before the range and length checks, so a
            ' value equal to its default passes even if outside the range or too long. Numeric
            ' comparison makes "1.0" match a default of "1".
            If IsNumeric(Value) = True And IsNumeric(DefaultValue) = True Then
                If Convert.ToDouble(Value) = Convert.ToDouble(DefaultValue) Then
                    Output = "."
                End If

            ElseIf Value.Trim = DefaultValue.Trim Then
                Output = "."
            End If
        End If

        'Check for value type mismatch
        If Output.LastIndexOf(".") < Output.Length - 1 Then
            'Initialize local variable
            If Type.ToUpper = "STRING" Then
                ' Only STRING parameters are length-checked. For example, with MaxLength 8, a
                ' 10-character value is suggested as its first 8 characters. As in FormatValue, a
                ' MaxLength of 1 or less sets no limit.
                If Value.Length > MaxLength And MaxLength > 1 Then
                    'Specify error message
                    Output += "is {" & Value.Length.ToString & "} characters long.  The value must be less than or equal to the field length of {" & MaxLength.ToString & "} characters in length."

                    'Change default value
                    Save_NewValue = Value.Substring(0, MaxLength)
                End If

            Else
                Dim Words As New ArrayList

                'Initialize local variable
                Words.AddRange(Range.Split(":".ToCharArray))

                If IsNothing(Words(0)) = False Then
                    Select Case RangeSet.ToUpper
                        Case "CONTINUOUS"
                            ' Only the first and last entries bound the range, so "0:10:100"
                            ' accepts 0 through 100.
                            If Convert.ToDouble(Value) < Convert.ToDouble(Words(0)) Or Convert.ToDouble(Value) > Convert.ToDouble(Words(Words.Count - 1)) Then
                                'Specify error message
                                Output += "must be greater than or equal to {" & Words(0).ToString & "}, and less than or equal to {" & Words(Words.Count - 1).ToString & "}."
                            End If

                        Case "DISCONTINUOUS"
                            ' A match jumps straight to SkipCheck. The message still lacks its
                            ' final period there, so it is cleared.
                            For Each Element As Double In Words
                                If Convert.ToDouble(Value) = Element Then GoTo SkipCheck
                            Next

                            'Specify error message
                            Output += "must equal"

                            'Loop
                            For Each Word As String In Words
                                ' For "1:2:4" the text built is "must equal {1}, {2} or {4}."
                                ' The position comes from IndexOf, so a repeated entry is
                                ' placed by its first occurrence.
                                If Words.IndexOf(Word) > 0 And Words.IndexOf(Word) < Words.Count - 1 Then
                                    'Add comma
                                    Output += ","
                                End If

                                If Words.IndexOf(Word) > 0 And Words.IndexOf(Word) = Words.Count - 1 Then
                                    'Add 'or' statement
                                    Output += " or"
                                End If

                                'Add set
                                Output += " {" & Word & "}"

                                If Words.IndexOf(Word) = Words.Count - 1 Then
                                    'Add period
                                    Output += "."
                                End If
                            Next

                        ' Only the first Range entry is used for the one-sided sets.
                        Case "LESS THAN OR EQUAL TO"
                            If Convert.ToDouble(Value) > Convert.ToDouble(Words(0)) Then
                                'Specify error message
                                Output += "must be less than or equal to {" & Words(0).ToString & "}."
                            End If

                        Case "GREATER THAN OR EQUAL TO"
                            If Convert.ToDouble(Value) < Convert.ToDouble(Words(0)) Then
                                'Specify error message
                                Output += "must be greater than or equal to {" & Words(0).ToString & "}."
                            End If
                    End Select
                End If
            End If
        End If

        'Return values
SkipCheck:
        ' No message was appended, a discontinuous match jumped here, or the value equalled
        ' its default. Each case gives an empty Message, which the caller reads as valid.
        If Output.LastIndexOf(".") < Output.Length - 1 Or Output.Length = 1 Then Output = ""

        With Local_Obj
            .Add("Message", Output)
            .Add("NewValue", Save_NewValue)
        End With

        Return Local_Obj
    End Function

End Module
