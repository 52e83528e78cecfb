''' <summary>
''' Verification of changed values: ParaMESH_Verify's rules, the Verify plug-in's QuickFix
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
        ' A negative longitude is offered the same meridian on the scale of 0 to 360.
        OnDialog(Of Verify_Value)(Sub(Dialog) Dialog.Cmd_Continue.PerformClick())
        Assert.Equal("260.0", SetValue("SAVE", Box("mesh_2[4;DEGLON]", "-100")))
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
    Public Sub SoilLayersThatDoNotSumToTheSoilDepthAreListedTogetherAndIgnoredOnesKept()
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
            Assert.Equal("1.0", File.Field.Value("mesh_2[5;SOIL_DEPTH" & Layer & "]"))
        Next
        Assert.Contains("mesh_2[4;SDEP[1]]", Listed)
    End Sub

    ''' <summary>
    ''' The plug-in's sums pass when the values add up to their total, though the floating-point
    ''' sum is a hair off: canopy fractions 0.29, 0.58 and 0.13 make one, and soil layers 0.1, 0.1,
    ''' 1, 1, 0.7 and 1.2 make the sample's soil depth of 4.1.
    ''' </summary>
    <Fact>
    Public Sub ValuesThatAddUpToTheirTotalPass()
        Runnable.Start()
        Runnable.Read(Path.GetFullPath(Environment.Sample("mesh_2")))
        File.Field.Value("mesh_2[4;FCAN[1:2]]") = "0.29"
        File.Field.Value("mesh_2[4;FCAN[1:3]]") = "0.58"
        Dim Layers As String() = {"0.1", "0.1", "1", "1", "0.7", "1.2"}
        For Layer As Integer = 2 To 6
            File.Field.Value("mesh_2[5;SOIL_DEPTH" & Layer & "]") = Layers(Layer - 1)
        Next
        ' A list that comes is answered Ignore, as a user would, and noted.
        Dim Listed As New List(Of String)
        Dim Watch As System.Windows.Forms.Timer = Nothing
        Watch = OnDialog(Of Verify_Range)(
            Sub(List)
                For Each Row As DataGridViewRow In List.Arr_CheckList.Rows
                    Listed.Add(Row.Cells("Grd_FieldID").Value.ToString)
                    Row.Cells("Grd_Ignore").Value = True
                Next
                List.Cmd_Continue.PerformClick()
                Watch.Start()
            End Sub)
        For Each Checked As KeyValuePair(Of String, String) In {New KeyValuePair(Of String, String)("mesh_2[4;FCAN[1:1]]", "0.13"), New KeyValuePair(Of String, String)("mesh_2[5;SOIL_DEPTH1]", Layers(0))}
            File.Field.Modified(Checked.Key) = True
            ParaMESH_Verify.Verify(New Dictionary(Of String, String) From {{Checked.Key, Checked.Value}})
        Next
        Watch.Dispose()
        Assert.Empty(Listed)
        Assert.Equal("0.13", File.Field.Value("mesh_2[4;FCAN[1:1]]"))
    End Sub

    ''' <summary>
    ''' In the GRU form's Fraction of Cover list, 0.13 entered in the first box lists every fraction
    ''' of the GRU, as they must sum to one. The first, ignored, keeps 0.13; the second, accepted as
    ''' 0.87, shows in its box at once.
    ''' </summary>
    <Fact>
    Public Sub CanopyListKeepsTheIgnoredValueAndShowsTheAcceptedOne()
        Runnable.Start()
        Runnable.Read(Path.GetFullPath(Environment.Sample("mesh_2")))
        Dim Shown As String = ""
        OnDialog(Of ParaMESH_Fields)(
            Sub(Fields)
                OnDialog(Of Verify_Range)(Sub(List) AcceptOnly(List, "mesh_2[4;FCAN[1:2]]", "0.87"))
                Dim First As TextBox = Fields.Panel.Controls.Find("mesh_2[4;FCAN[1:1]]", True).OfType(Of TextBox).First()
                First.Text = "0.13"
                ParaMESH_Forms.On_KeyDown(First, New KeyEventArgs(Keys.Enter))
                Shown = Fields.Panel.Controls.Find("mesh_2[4;FCAN[1:2]]", True).OfType(Of TextBox).First().Text
                Fields.Close()
            End Sub)
        LoadFields("mesh_2[4;FCAN]", File.Field.Keys.Cast(Of String).Where(Function(Key) Key.Contains("[4;FCAN[1:")).ToList(), True)
        Assert.Equal("0.87", Shown)
        Assert.Equal("0.87", File.Field.Value("mesh_2[4;FCAN[1:2]]"))
        Assert.Equal("0.13", File.Field.Value("mesh_2[4;FCAN[1:1]]"))
    End Sub

    ''' <summary>
    ''' Save Files checks every value read, answered here as the plug-in's one warning offers, and
    ''' writes the four files into the working folder.
    ''' </summary>
    <Fact>
    Public Sub SaveFilesVerifiesAndWritesTheFourFiles()
        Runnable.Start()
        Runnable.Read(Path.GetFullPath(Environment.Sample("mesh_2")))
        Setting.Directory = Runnable.NewDirectory()
        Dim Warning As String = ""
        OnDialog(Of Verify_Value)(
            Sub(Dialog)
                Warning = Dialog.Box_Error.Text
                Dialog.Cmd_Continue.PerformClick()
            End Sub)
        ParaMESH_Instructions.SaveFiles(True)
        Assert.Contains("vegetation height", Warning)
        Assert.Equal(4, Directory.GetFiles(Setting.Directory).Length)
        Assert.Contains("05Forest/FCAN/LAMX", IO.File.ReadAllText(Path.Combine(Setting.Directory, "MESH_parameters_CLASS.ini")))
    End Sub

    ''' <summary>
    ''' The rules of ParaMESH_Verify.Check: the first failing rule gives the message, and the value
    ''' suggested instead.
    ''' </summary>
    <Theory>
    <InlineData("", "0", "Double", "0:1", "Continuous", "does not exist.", "0")>
    <InlineData("x", "0", "Double", "0:1", "Continuous", "is not a number.", "0")>
    <InlineData("5.25", "0", "Integer", "0:10", "Continuous", "must be a whole number.", "5")>
    <InlineData("5.00", "0", "Integer", "0:10", "Continuous", "", "0")>
    <InlineData("5.", "0", "Integer", "0:10", "Continuous", "", "0")>
    <InlineData("7.0", "7", "Double", "1:2", "Continuous", "", "7")>
    <InlineData("abcdefghij", "0", "String", "", "No Range Set", "{10} characters long", "abcdefgh")>
    <InlineData("11", "0", "Double", "0:5:10", "Continuous", "less than or equal to {10}.", "0")>
    <InlineData("3", "0", "Integer", "1:2:4", "Discontinuous", "must equal {1}, {2} or {4}.", "0")>
    <InlineData("4", "0", "Integer", "1:2:4", "Discontinuous", "", "0")>
    <InlineData("-1", "0", "Double", "0", "Greater Than Or Equal To", "greater than or equal to {0}.", "0")>
    <InlineData("9", "0", "Double", "8", "Less Than Or Equal To", "less than or equal to {8}.", "0")>
    Public Sub CheckGivesTheFirstFailingRule(ByVal Value As String, ByVal Default_Value As String, ByVal Type As String, ByVal Range As String, ByVal RangeSet As String, ByVal Expected As String, ByVal NewValue As String)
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
