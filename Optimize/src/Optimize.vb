''' <summary>
''' Lets a user edit the optimization settings of one field through the OP_Configure dialog, and
''' records the current environment and its files; both are kept as elements of optimize.xml in the
''' settings directory. Each public method reloads the file through the shared OP_Module fields,
''' changes one part of the tree and saves it again, so calls share no state beyond what the file
''' holds. Value finds or adds a var element under optimize, matched by OP_FieldID. RunMESH keeps an
''' environment element under system, holding file elements matched by id.
''' </summary>
Public Class Optimize

    ''' <summary>
    ''' Field_ID keys both Field_ParameterID and Field_Value, so an ID missing from either raises
    ''' KeyNotFoundException when the dialog is filled.
    ''' </summary>
    Public Sub Value _
    (ByVal Field_ID As String, _
     ByVal Setting_EnvironmentID As String, ByVal Setting_Directory As String, _
     ByVal Message_List As Dictionary(Of String, String), _
     ByRef Message_Preference As Dictionary(Of String, String), _
     ByVal Environment_Source As Dictionary(Of String, String), _
     ByVal Environment_Executable As Dictionary(Of String, String), _
     ByVal Environment_Help As Dictionary(Of String, String), _
     ByVal File_EnvironmentID As Dictionary(Of String, String), _
     ByVal File_Source As Dictionary(Of String, String), _
     ByVal File_Name As Dictionary(Of String, String), _
     ByVal File_Subroutine As Dictionary(Of String, String), _
     ByVal File_Format As Dictionary(Of String, String), _
     ByVal File_Write As Dictionary(Of String, Boolean), _
     ByVal Parameter_Name As Dictionary(Of String, String), _
     ByVal Parameter_MaxLength As Dictionary(Of String, Integer), _
     ByVal Parameter_DefaultValue As Dictionary(Of String, String), _
     ByVal Parameter_Type As Dictionary(Of String, String), _
     ByVal Field_FileID As Dictionary(Of String, String), _
     ByVal Field_ParameterID As Dictionary(Of String, String), _
     ByVal Field_Value As Dictionary(Of String, String), _
     ByVal Field_Optimize As Dictionary(Of String, Boolean), _
     ByVal Field_Verify As Dictionary(Of String, Boolean)) 'Optimize_Configure

        Dim OP_Configure As New OP_Configure

        '1. load optimize xml and set variables
        Reset_XML()
        Load_XML(Setting_Directory)

        Dim OP_Element As Xml.XmlElement

        With OP_Parent
            ' The version mark is rewritten on every call, so it is present even in a file created
            ' just now.
            .SetAttribute("version", "OP_1")

            ' GetElementsByTagName searches every descendant of optimize, not only direct
            ' children, and Exit For keeps the first var whose OP_FieldID equals Field_ID.
            For Each OP_Element In .GetElementsByTagName("var")
                With OP_Element
                    If .HasAttribute("OP_FieldID") And .GetAttribute("OP_FieldID") = Field_ID Then
                        OP_Child = OP_Element
                        Exit For
                    End If
                End With
            Next

            ' OP_Child is Nothing here only when the search found no match, because Reset_XML
            ' cleared it; without that reset, a var element left from an earlier call, no longer
            ' in the reloaded tree, would be edited instead.
            If IsNothing(OP_Child) Then
                OP_Child = OP_XML.CreateElement("var")
                OP_Child.SetAttribute("OP_FieldID", Setting_Directory)
                .AppendChild(OP_Child)
            End If
        End With

        Using OP_Configure
            With OP_Configure
                ' The parameter name is found in two steps: the field ID gives a parameter ID, and
                ' that ID gives its name.
                .Box_Parameter.Text = Parameter_Name(Field_ParameterID(Field_ID))

                .Box_Value.Text = Field_Value(Field_ID)

                ' GetAttribute returns an empty string for a missing attribute, which IsNumeric
                ' rejects, so a missing or non-numeric bound falls back to the field's current
                ' value, held within the box's range, which must itself convert to Decimal.
                With .Box_Lower
                    If OP_Child.HasAttribute("OP_Lower") And IsNumeric(OP_Child.GetAttribute("OP_Lower")) Then
                        .Value = Convert.ToDecimal(OP_Child.GetAttribute("OP_Lower"))
                    Else
                        ' For a field value of 15 in a box ranging from 0 to 10, Max gives 15 and
                        ' Min then gives 10; a stored bound read above is assigned without this
                        ' clamping.
                        .Value = Math.Min(.Maximum, Math.Max(.Minimum, Convert.ToDecimal(Field_Value(Field_ID))))
                    End If
                End With

                With .Box_Upper
                    If OP_Child.HasAttribute("OP_Upper") And IsNumeric(OP_Child.GetAttribute("OP_Upper")) Then
                        .Value = Convert.ToDecimal(OP_Child.GetAttribute("OP_Upper"))
                    Else
                        .Value = Math.Min(.Maximum, Math.Max(.Minimum, Convert.ToDecimal(Field_Value(Field_ID))))
                    End If
                End With

                With .Opt_Verify
                    If OP_Child.HasAttribute("OP_Verify") Then
                        ' Convert.ToBoolean accepts the True and False text that Boolean.ToString
                        ' writes below; any other text throws, and the empty Catch leaves the box
                        ' as the form set it.
                        Try
                            .Checked = Convert.ToBoolean(OP_Child.GetAttribute("OP_Verify"))
                        Catch ex As Exception

                        End Try
                    End If
                End With

                With .Opt_Sensitivity
                    If OP_Child.HasAttribute("OP_Sensitivity") Then
                        Try
                            .Checked = Convert.ToBoolean(OP_Child.GetAttribute("OP_Sensitivity"))
                        Catch ex As Exception

                        End Try
                    End If
                End With

                With .Box_Error
                    ' Unlike the bounds, a missing or non-numeric error or increment gets no
                    ' fallback, and the box keeps its form value.
                    If OP_Child.HasAttribute("OP_Error") And IsNumeric(OP_Child.GetAttribute("OP_Error")) Then
                        .Value = Convert.ToDecimal(OP_Child.GetAttribute("OP_Error"))
                    End If
                End With

                ' Only the LOGARITHMIC and MANUAL texts select an option; any other stored method
                ' leaves the form's default choice.
                If OP_Child.HasAttribute("OP_Method") Then
                    If OP_Child.GetAttribute("OP_Method") = "LOGARITHMIC" Then
                        .Opt_Logarithmic.Checked = True
                    ElseIf OP_Child.GetAttribute("OP_Method") = "MANUAL" Then
                        .Opt_Manual.Checked = True
                    End If
                End If

                With .Box_Increment
                    If OP_Child.HasAttribute("OP_Increment") And IsNumeric(OP_Child.GetAttribute("OP_Increment")) Then
                        .Value = Convert.ToDecimal(OP_Child.GetAttribute("OP_Increment"))
                    End If
                End With

                With .Opt_Optimize
                    If OP_Child.HasAttribute("OP_Optimize") Then
                        Try
                            .Checked = Convert.ToBoolean(OP_Child.GetAttribute("OP_Optimize"))
                        Catch ex As Exception

                        End Try
                    End If
                End With

                ' ShowDialog blocks until the form closes; the writes below then read its OP_
                ' properties, still inside Using, so the form is not yet disposed.
                .ShowDialog()
            End With

            With OP_Child
                ' OP_FieldID is set to Field_ID here so that the search above finds this element
                ' on the next call for the same field.
                .SetAttribute("OP_FieldID", Field_ID)

                .SetAttribute("OP_Value", OP_Configure.OP_Value.ToString)
                .SetAttribute("OP_Lower", OP_Configure.OP_Lower.ToString)
                .SetAttribute("OP_Upper", OP_Configure.OP_Upper.ToString)
                .SetAttribute("OP_Verify", OP_Configure.OP_Verify.ToString)
                .SetAttribute("OP_Sensitivity", OP_Configure.OP_Sensitivity.ToString)
                .SetAttribute("OP_Error", OP_Configure.OP_Error.ToString)
                ' The method text is stored as returned, so the check above restores a choice on
                ' the next call only if the form returned LOGARITHMIC or MANUAL.
                .SetAttribute("OP_Method", OP_Configure.OP_Method)
                .SetAttribute("OP_Increment", OP_Configure.OP_Increment.ToString)
                .SetAttribute("OP_Optimize", OP_Configure.OP_Optimize.ToString)
            End With
        End Using

        '9. Save Optimize XML File
        Save_XML(Setting_Directory)
    End Sub

    ''' <summary>
    ''' Writes the settings of Setting_EnvironmentID and of its files; an environment or file ID
    ''' missing from any dictionary read here raises KeyNotFoundException.
    ''' </summary>
    Public Sub RunMESH _
    (ByVal Setting_EnvironmentID As String, ByVal Setting_Directory As String, _
     ByVal Message_List As Dictionary(Of String, String), _
     ByRef Message_Preference As Dictionary(Of String, String), _
     ByVal Environment_Source As Dictionary(Of String, String), _
     ByVal Environment_Executable As Dictionary(Of String, String), _
     ByVal Environment_Help As Dictionary(Of String, String), _
     ByVal File_EnvironmentID As Dictionary(Of String, String), _
     ByVal File_Source As Dictionary(Of String, String), _
     ByVal File_Name As Dictionary(Of String, String), _
     ByVal File_Subroutine As Dictionary(Of String, String), _
     ByVal File_Format As Dictionary(Of String, String), _
     ByVal File_Write As Dictionary(Of String, Boolean), _
     ByVal Parameter_Name As Dictionary(Of String, String), _
     ByVal Parameter_MaxLength As Dictionary(Of String, Integer), _
     ByVal Parameter_DefaultValue As Dictionary(Of String, String), _
     ByVal Parameter_Type As Dictionary(Of String, String), _
     ByVal Field_FileID As Dictionary(Of String, String), _
     ByVal Field_ParameterID As Dictionary(Of String, String), _
     ByVal Field_Value As Dictionary(Of String, String), _
     ByVal Field_Optimize As Dictionary(Of String, Boolean), _
     ByVal Field_Verify As Dictionary(Of String, Boolean)) 'File_Configure_Root
        '1. load optimize xml and set variables
        Reset_XML()
        Load_XML(Setting_Directory)

        Dim OP_Environment As Xml.XmlElement, OP_File_ID As String,
            OP_File As Xml.XmlElement, OP_File_temp As Xml.XmlElement

        '2. declare environment root in document
        With OP_System
            ' The count searches all descendants of system, while Item takes the first direct
            ' child named environment.
            If .GetElementsByTagName("environment").Count = 0 Then
                OP_Environment = OP_XML.CreateElement("environment")
                .AppendChild(OP_Environment)
            Else
                OP_Environment = .Item("environment")
            End If

            '3. assign environment parameter
            With OP_Environment
                ' These three attributes are overwritten on each run, so the element describes the
                ' environment of the latest call.
                .SetAttribute("source", Environment_Source(Setting_EnvironmentID))
                .SetAttribute("executable", Environment_Executable(Setting_EnvironmentID))
                .SetAttribute("help", Environment_Help(Setting_EnvironmentID))

                '4. for every files
                For Each OP_File_ID In File_EnvironmentID.Keys

                    ' Cleared for each file so that a match found for an earlier ID is not reused
                    ' when this ID has no element yet.
                    OP_File = Nothing
                    'check files available on setting file.
                    If File_EnvironmentID(OP_File_ID) = Setting_EnvironmentID Then
                        '5. check if file element available
                        For Each OP_File_temp In .GetElementsByTagName("file")
                            With OP_File_temp
                                If .HasAttribute("id") And .GetAttribute("id") = OP_File_ID Then
                                    OP_File = OP_File_temp
                                End If
                            End With
                        Next

                        '6. declare file root in document
                        If IsNothing(OP_File) Then
                            OP_File = OP_XML.CreateElement("file")
                            OP_File.SetAttribute("id", OP_File_ID)
                            .AppendChild(OP_File)
                        End If

                        With OP_File
                            ' Existing file elements get these attributes refreshed as well; write
                            ' is stored as True or False text.
                            .SetAttribute("source", File_Source(OP_File_ID))
                            .SetAttribute("name", File_Name(OP_File_ID))
                            .SetAttribute("subroutine", File_Subroutine(OP_File_ID))
                            .SetAttribute("format", File_Format(OP_File_ID))
                            .SetAttribute("write", File_Write(OP_File_ID).ToString)
                        End With

                        ' AppendChild on a node already in the tree first removes it, so this
                        ' moves the file element to the end of environment rather than duplicating
                        ' it.
                        .AppendChild(OP_File)

                    End If
                Next
            End With

            ' The same applies here, so the environment element ends up as the last child of
            ' system.
            .AppendChild(OP_Environment)
        End With

        '9. Save Optimize XML File
        Save_XML(Setting_Directory)
    End Sub

End Class
