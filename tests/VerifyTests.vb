''' <summary>
''' Job 4, verification of changed values: ParaMESH_Verify's rules, the Verify plug-in's QuickFix
''' and Special, the dialogs Verify_Value and Verify_Range, "ignore" and "new value".
''' </summary>
Public Class VerifyTests
    Private Shared Function Box(ByVal Field_ID As String, ByVal Text As String) As TextBox
        Return New TextBox With {.Name = Field_ID, .Text = Text}
    End Function

    <Fact>
    Public Sub OutOfRangeLatitudeIsOfferedThePlugInsSuggestionAndTheNewValueIsStored()
        Runnable.Start()
        Runnable.Read(Path.GetFullPath(Environment.Sample("mesh_2")))
        Dim Offered As String = "", Problem As String = ""
        OnDialog(Of Verify_Value)(
            Sub(Dialog)
                Offered = Dialog.Box_NewValue.Text
                Problem = Dialog.Box_Error.Text
                Dialog.Cmd_Continue.PerformClick()
            End Sub)
        Assert.Equal("5.0", SetValue("SAVE", Box("mesh_2[4;DEGLAT]", "95")))
        Assert.Equal("5.0", Offered)
        Assert.Contains("less than or equal to {90}", Problem)
        Assert.Equal("5.0", File.Field.Value("mesh_2[4;DEGLAT]"))
    End Sub

    <Fact>
    Public Sub NonNumberIsCaughtAndIgnoreStopsAskingForThatField()
        Runnable.Start()
        Runnable.Read(Path.GetFullPath(Environment.Sample("mesh_2")))
        Message.Append("00P04")
        Message.Preference("00P04") = "True"
        Dim Problem As String = ""
        OnDialog(Of Verify_Value)(
            Sub(Dialog)
                Problem = Dialog.Box_Error.Text
                Dialog.Opt_Ignore.Checked = True
            End Sub)
        SetValue("SAVE", Box("mesh_2[4;DEGLON]", "east"))
        Assert.Contains("is not a number", Problem)
        Assert.False(File.Field.Verify("mesh_2[4;DEGLON]"))
        ' No dialog is answered now: a second out-of-range value is kept as typed.
        Assert.Equal("400.0", SetValue("SAVE", Box("mesh_2[4;DEGLON]", "400")))
    End Sub

    <Fact>
    Public Sub SoilLayersThatDoNotSumToTheSoilDepthAreListedTogether()
        Runnable.Start()
        Runnable.Read(Path.GetFullPath(Environment.Sample("mesh_2")))
        Dim Listed As New List(Of String)
        OnDialog(Of Verify_Range)(
            Sub(Dialog)
                With Dialog.Arr_CheckList
                    For Row As Integer = 0 To .Rows.Count - 1
                        Listed.Add(.Item("Grd_FieldID", Row).Value.ToString)
                        .Item("Grd_Ignore", Row).Value = True
                    Next
                End With
                Dialog.Cmd_Continue.PerformClick()
            End Sub)
        Dim Values As New Dictionary(Of String, String)
        For Layer As Integer = 1 To 6
            File.Field.Modified("mesh_2[5;SOIL_DEPTH" & Layer & "]") = True
            Values.Add("mesh_2[5;SOIL_DEPTH" & Layer & "]", "1")
        Next
        ParaMESH_Verify.Verify(Values)
        For Layer As Integer = 1 To 6
            Assert.Contains("mesh_2[5;SOIL_DEPTH" & Layer & "]", Listed)
            Assert.False(File.Field.Verify("mesh_2[5;SOIL_DEPTH" & Layer & "]"))
        Next
        Assert.Contains("mesh_2[4;SDEP[1]]", Listed)
    End Sub

    <Fact>
    Public Sub SaveFilesVerifiesAndWritesTheSampleAndANewFolder()
        Runnable.Start()
        Runnable.Read(Path.GetFullPath(Environment.Sample("mesh_2")))
        For Each Name As String In New List(Of String)(File.Field.Keys.Cast(Of String))
            File.Field.Modified(Name) = True
        Next
        ' The plug-in warns once that the blending height may be below the canopy; it is kept.
        Dim Warning As String = ""
        OnDialog(Of Verify_Value)(
            Sub(Dialog)
                Warning = Dialog.Box_Error.Text
                Dialog.Cmd_Continue.PerformClick()
            End Sub)
        ParaMESH_Verify.Verify(Store.Field_Value)
        Assert.Contains("vegetation height", Warning)
        Dim Target As String = Runnable.NewDirectory()
        Runnable.Write(Target)
        Assert.Equal(4, Directory.GetFiles(Target).Length)
        Assert.Contains("05Forest/FCAN/LAMX", IO.File.ReadAllText(Path.Combine(Target, "MESH_parameters_CLASS.ini")))

        ' A new folder holds the plug-ins' defaults, several of which are empty: all are ignored.
        Runnable.Read(Runnable.NewDirectory())
        OnDialog(Of Verify_Range)(
            Sub(Dialog)
                Dialog.Arr_CheckList.Rows.Cast(Of DataGridViewRow).ToList.ForEach(Sub(Row) Row.Cells("Grd_Ignore").Value = True)
                Dialog.Cmd_Continue.PerformClick()
            End Sub)
        ParaMESH_Verify.Verify(Store.Field_Value)
        Runnable.Write(Setting.Directory)
        Assert.Equal(4, Directory.GetFiles(Setting.Directory).Length)
    End Sub

    ''' <summary>
    ''' The rules of ParaMESH_Verify.Check: the first failing rule gives the message, and the value
    ''' suggested instead.
    ''' </summary>
    <Theory>
    <InlineData("", "Double", "0:1", "Continuous", "does not exist.", "0")>
    <InlineData("x", "Double", "0:1", "Continuous", "is not a number.", "0")>
    <InlineData("5.25", "Integer", "0:10", "Continuous", "must be a whole number.", "5")>
    <InlineData("5.00", "Integer", "0:10", "Continuous", "", "0")>
    <InlineData("7.0", "Double", "1:2", "Continuous", "", "7")>
    <InlineData("abcdefghij", "String", "", "No Range Set", "{10} characters long", "abcdefgh")>
    <InlineData("11", "Double", "0:5:10", "Continuous", "less than or equal to {10}.", "0")>
    <InlineData("3", "Integer", "1:2:4", "Discontinuous", "must equal {1}, {2} or {4}.", "0")>
    <InlineData("4", "Integer", "1:2:4", "Discontinuous", "", "0")>
    <InlineData("-1", "Double", "0", "Greater Than Or Equal To", "greater than or equal to {0}.", "0")>
    <InlineData("9", "Double", "8", "Less Than Or Equal To", "less than or equal to {8}.", "0")>
    Public Sub CheckGivesTheFirstFailingRule(ByVal Value As String, ByVal Type As String, ByVal Range As String, ByVal RangeSet As String, ByVal Expected As String, ByVal NewValue As String)
        Dim Default_Value As String = If(Value = "7.0", "7", "0")
        Dim Check As Reflection.MethodInfo = GetType(ParaMESH_Verify).GetMethod("Check", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static)
        Dim Result As Dictionary(Of String, String) = CType(Check.Invoke(Nothing, New Object() {Value, 8, Default_Value, Type, Range, RangeSet, "Bound", 0, "Field", 0}), Dictionary(Of String, String))
        If Expected = "" Then
            Assert.Equal("", Result("Message"))
        Else
            Assert.Contains(Expected, Result("Message"))
        End If
        Assert.Equal(NewValue, Result("NewValue"))
    End Sub
End Class
