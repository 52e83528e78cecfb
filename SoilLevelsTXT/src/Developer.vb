' Builds an editor panel for the six soil layer depths and supplies the helpers it uses. View
' filters the shared value dictionary to the entries of one file and computes running depth
' totals. It then lays out one row per layer: an editable depth box, a read-only cumulative total
' and a read-only label, on a character grid of 7 by 13 pixels. SetField ties each editable box to
' its composite key so its Name can map an edit back to the dictionary, and ReturnKey reduces such
' a key to the bare parameter ID. Normal and Fixed give every box a common flat monospace style,
' and Fixed also locks it.
Imports System.Collections
Imports System.Drawing
Imports System.Windows.Forms

Public Class Developer

#Region " Save Message "

  ''' <summary>
  ''' Like Define.SaveMessage, this stores each ID and detail pair in its own one-entry SortedList
  ''' appended to the caller's list.
  ''' </summary>
  Public Sub SaveMessage(ByVal Obj_ID As String, ByVal Obj_Detail As String, ByRef Obj_Message As List(Of SortedList))

    Dim Message As New SortedList
    Message.Add(Obj_ID, Obj_Detail)
    Obj_Message.Add(Message)

  End Sub

#End Region

#Region " Set Controls "

  Public Sub Normal(ByRef Obj_Control As TextBox)

    With Obj_Control
      ' Removing the border and margin and using a 9-point monospace font lets boxes sit edge to
      ' edge on View's grid, where widths are computed as 7 pixels per character.
      .BackColor = SystemColors.Window
      .BorderStyle = BorderStyle.None
      .Font = New Font(FontFamily.GenericMonospace, 9)
      .Margin = Padding.Empty
    End With

  End Sub
  Public Sub Fixed(ByRef Obj_Control As TextBox)

    ' The common style is applied first and the lock afterwards, so Fixed boxes look identical to
    ' editable ones but cannot be edited or reached with the Tab key.
    Normal(Obj_Control)

    With Obj_Control
      .ReadOnly = True
      .TabStop = False
    End With

  End Sub

#End Region

#Region " Set Field "

  Public Sub SetField(ByRef Obj_Control As TextBox, _
                      ByVal File_ID As String, _
                      ByVal Obj_ID As String, _
                      ByVal Value As Dictionary(Of String, String), _
                      ByVal MaxLength As Dictionary(Of String, Integer), _
              Optional ByVal Obj_Count As Integer = -1, _
              Optional ByVal Obj_Field As Integer = -1)

    ' Builds the same key as Define.Key, so both files agree on the names of dictionary entries.
    Dim Key_ID As String = File_ID.Insert(File_ID.Length - 1, ";" & Obj_ID)
    Dim Key As String = Key_ID

    ' An index suffix with one-based numbers is inserted before the final delimiter: with key
    ' "[F;X]", count 0 and field 2 give "[F;X[1:3]]", and count 0 alone gives "[F;X[1]]". A field
    ' index without a count is ignored, and the plain key is used.
    If (Obj_Count > -1 And Obj_Field > -1) Then
      Key = Key.Insert(Key.Length - 1, "[" & (Obj_Count + 1).ToString & ":" & (Obj_Field + 1).ToString & "]")
    Else
      If (Obj_Count > -1) Then
        Key = Key.Insert(Key.Length - 1, "[" & (Obj_Count + 1).ToString & "]")
      End If
    End If

    With Obj_Control
      ' When the value dictionary lacks the key, the box keeps an empty name, empty text and the
      ' default length limit, so it cannot be traced back to a parameter.
      If (Value.ContainsKey(Key)) Then
        .Name = Key
        .Text = Value.Item(Key)
        ' The length limit is looked up with the unindexed key, so every indexed instance of a
        ' parameter shares one limit.
        If (MaxLength.ContainsKey(Key_ID)) Then
          .MaxLength = MaxLength.Item(Key_ID)
        End If
      End If
    End With

  End Sub
  Public Function ReturnKey(ByVal File_ID As String, ByRef Obj_ID As String) As String

    ' Takes the text between the first ";" and the last "]": "[F;SOIL_DEPTH1]" yields
    ' "SOIL_DEPTH1", and "[F;X[1]]" yields "X[1]". A key missing either character is returned
    ' unchanged.
    If (Obj_ID.Contains(";") And Obj_ID.Contains("]")) Then
      Return Obj_ID.Substring(Obj_ID.IndexOf(";") + 1, Obj_ID.LastIndexOf("]") - Obj_ID.IndexOf(";") - 1)
    Else
      Return Obj_ID
    End If

  End Function

#End Region

#Region " View "

  Public Function View(ByRef Obj_Panel As Panel, _
                       ByVal File_ID As String, _
                       ByVal Value As Dictionary(Of String, String), _
                       ByVal Name As Dictionary(Of String, String), _
                       ByVal MaxLength As Dictionary(Of String, Integer)) As List(Of SortedList)

    View = New List(Of SortedList)
    Dim Value_Obj As New Dictionary(Of String, String)
    Dim Theta_Sum_Obj As New Dictionary(Of String, String)

#Region " Initialize Grid "

    ' Grid cells are 7 pixels wide and 13 high. The depth box starts at cell 0 and spans 10 cells,
    ' the running total starts at cell 10 and spans 8, the label starts at cell 18, and row n
    ' holds layer n+1.
    Dim Grid_Height As Integer = 13
    Dim Grid_Width As Integer = 7
    Dim Grid_Row As Integer = 0
    Dim Grid_Col As Integer = 0

#End Region

#Region " Get Object Special Cases "

    For Each Key_Obj As String In Value.Keys
      ' Matching on the file ID without its last character selects this file's keys, e.g. "[F"
      ' matches "[F;SOIL_DEPTH1]". Dictionary.Add throws if two matching keys reduce to the same
      ' bare ID.
      If (Key_Obj.Contains(File_ID.Substring(0, File_ID.Length - 1))) Then
        Value_Obj.Add(ReturnKey(File_ID, Key_Obj), Value.Item(Key_Obj))
      End If
    Next

    For Each Key_Obj As String In Name.Keys
      If (Key_Obj.Contains(File_ID.Substring(0, File_ID.Length - 1))) Then
        Theta_Sum_Obj.Add(ReturnKey(File_ID, Key_Obj), Name.Item(Key_Obj))
      End If
    Next

#End Region

    With Obj_Panel.Controls

#Region " Get Values "

      Dim P1 As Double = 0
      Dim P2 As Double = 0
      Dim P3 As Double = 0
      Dim P4 As Double = 0
      Dim P5 As Double = 0
      Dim P6 As Double = 0

      ' Value_Obj must hold all six SOIL_DEPTH entries, since Item throws for a missing key. Each
      ' total Pn is the sum of layers 1 to n and is computed only when all of them are numeric;
      ' otherwise it stays 0. For example, depths "1", "2", "x" give P1 = 1, P2 = 3 and P3 to P6 =
      ' 0.
      If (IsNumeric(Value_Obj.Item("SOIL_DEPTH1"))) Then
        P1 = Convert.ToDouble(Value_Obj.Item("SOIL_DEPTH1"))
      End If
      If (IsNumeric(Value_Obj.Item("SOIL_DEPTH1")) And IsNumeric(Value_Obj.Item("SOIL_DEPTH2"))) Then
        P2 = Convert.ToDouble(Value_Obj.Item("SOIL_DEPTH1")) + Convert.ToDouble(Value_Obj.Item("SOIL_DEPTH2"))
      End If
      If (IsNumeric(Value_Obj.Item("SOIL_DEPTH1")) And IsNumeric(Value_Obj.Item("SOIL_DEPTH2")) And IsNumeric(Value_Obj.Item("SOIL_DEPTH3"))) Then
        P3 = Convert.ToDouble(Value_Obj.Item("SOIL_DEPTH1")) + Convert.ToDouble(Value_Obj.Item("SOIL_DEPTH2")) + Convert.ToDouble(Value_Obj.Item("SOIL_DEPTH3"))
      End If
      If (IsNumeric(Value_Obj.Item("SOIL_DEPTH1")) And IsNumeric(Value_Obj.Item("SOIL_DEPTH2")) And IsNumeric(Value_Obj.Item("SOIL_DEPTH3")) And IsNumeric(Value_Obj.Item("SOIL_DEPTH4"))) Then
        P4 = Convert.ToDouble(Value_Obj.Item("SOIL_DEPTH1")) + Convert.ToDouble(Value_Obj.Item("SOIL_DEPTH2")) + Convert.ToDouble(Value_Obj.Item("SOIL_DEPTH3")) + Convert.ToDouble(Value_Obj.Item("SOIL_DEPTH4"))
      End If
      If (IsNumeric(Value_Obj.Item("SOIL_DEPTH1")) And IsNumeric(Value_Obj.Item("SOIL_DEPTH2")) And IsNumeric(Value_Obj.Item("SOIL_DEPTH3")) And IsNumeric(Value_Obj.Item("SOIL_DEPTH4")) And IsNumeric(Value_Obj.Item("SOIL_DEPTH5"))) Then
        P5 = Convert.ToDouble(Value_Obj.Item("SOIL_DEPTH1")) + Convert.ToDouble(Value_Obj.Item("SOIL_DEPTH2")) + Convert.ToDouble(Value_Obj.Item("SOIL_DEPTH3")) + Convert.ToDouble(Value_Obj.Item("SOIL_DEPTH4")) + Convert.ToDouble(Value_Obj.Item("SOIL_DEPTH5"))
      End If
      If (IsNumeric(Value_Obj.Item("SOIL_DEPTH1")) And IsNumeric(Value_Obj.Item("SOIL_DEPTH2")) And IsNumeric(Value_Obj.Item("SOIL_DEPTH3")) And IsNumeric(Value_Obj.Item("SOIL_DEPTH4")) And IsNumeric(Value_Obj.Item("SOIL_DEPTH5")) And IsNumeric(Value_Obj.Item("SOIL_DEPTH6"))) Then
        P6 = Convert.ToDouble(Value_Obj.Item("SOIL_DEPTH1")) + Convert.ToDouble(Value_Obj.Item("SOIL_DEPTH2")) + Convert.ToDouble(Value_Obj.Item("SOIL_DEPTH3")) + Convert.ToDouble(Value_Obj.Item("SOIL_DEPTH4")) + Convert.ToDouble(Value_Obj.Item("SOIL_DEPTH5")) + Convert.ToDouble(Value_Obj.Item("SOIL_DEPTH6"))
      End If

#End Region

      Dim SOIL_DEPTH1 As New TextBox
      Normal(SOIL_DEPTH1)
      With SOIL_DEPTH1
        ' SetField names the box with its full key and fills in its text and limit; the 10-cell
        ' width matches the 10-character limit set in Define.
        SetField(SOIL_DEPTH1, File_ID, "SOIL_DEPTH1", Value, MaxLength)
        .TextAlign = HorizontalAlignment.Right
        .SetBounds(Grid_Width * Grid_Col, Grid_Height * Grid_Row, Grid_Width * 10, Grid_Height)
      End With
      .Add(SOIL_DEPTH1)

      Dim SOIL_DEPTH_SUM1 As New TextBox
      Fixed(SOIL_DEPTH_SUM1)
      With SOIL_DEPTH_SUM1
        .TextAlign = HorizontalAlignment.Right
        ' Totals are written once when the panel is built, and nothing in this method recomputes
        ' them when a depth box is edited.
        .Text = P1.ToString
        .SetBounds(Grid_Width * 10, Grid_Height * Grid_Row, Grid_Width * 8, Grid_Height)
      End With
      .Add(SOIL_DEPTH_SUM1)

      Dim SOIL_DEPTH_NAME1 As New TextBox
      Fixed(SOIL_DEPTH_NAME1)
      With SOIL_DEPTH_NAME1
        .Text = " # Soil Level 1"
        ' Label width follows the text length: 15 characters give 105 pixels.
        .SetBounds(Grid_Width * 18, Grid_Height * Grid_Row, Grid_Width * .Text.Length, Grid_Height)
      End With
      .Add(SOIL_DEPTH_NAME1)

      Dim SOIL_DEPTH2 As New TextBox
      Normal(SOIL_DEPTH2)
      With SOIL_DEPTH2
        SetField(SOIL_DEPTH2, File_ID, "SOIL_DEPTH2", Value, MaxLength)
        .TextAlign = HorizontalAlignment.Right
        ' Rows 1 to 5 repeat the row-0 layout, with Grid_Row offset by the layer's position.
        .SetBounds(Grid_Width * Grid_Col, Grid_Height * (Grid_Row + 1), Grid_Width * 10, Grid_Height)
      End With
      .Add(SOIL_DEPTH2)

      Dim SOIL_DEPTH_SUM2 As New TextBox
      Fixed(SOIL_DEPTH_SUM2)
      With SOIL_DEPTH_SUM2
        .TextAlign = HorizontalAlignment.Right
        .Text = P2.ToString
        .SetBounds(Grid_Width * 10, Grid_Height * (Grid_Row + 1), Grid_Width * 8, Grid_Height)
      End With
      .Add(SOIL_DEPTH_SUM2)

      Dim SOIL_DEPTH_NAME2 As New TextBox
      Fixed(SOIL_DEPTH_NAME2)
      With SOIL_DEPTH_NAME2
        .Text = " # Soil Level 2"
        .SetBounds(Grid_Width * 18, Grid_Height * (Grid_Row + 1), Grid_Width * .Text.Length, Grid_Height)
      End With
      .Add(SOIL_DEPTH_NAME2)

      Dim SOIL_DEPTH3 As New TextBox
      Normal(SOIL_DEPTH3)
      With SOIL_DEPTH3
        SetField(SOIL_DEPTH3, File_ID, "SOIL_DEPTH3", Value, MaxLength)
        .TextAlign = HorizontalAlignment.Right
        .SetBounds(Grid_Width * Grid_Col, Grid_Height * (Grid_Row + 2), Grid_Width * 10, Grid_Height)
      End With
      .Add(SOIL_DEPTH3)

      Dim SOIL_DEPTH_SUM3 As New TextBox
      Fixed(SOIL_DEPTH_SUM3)
      With SOIL_DEPTH_SUM3
        .TextAlign = HorizontalAlignment.Right
        .Text = P3.ToString
        .SetBounds(Grid_Width * 10, Grid_Height * (Grid_Row + 2), Grid_Width * 8, Grid_Height)
      End With
      .Add(SOIL_DEPTH_SUM3)

      Dim SOIL_DEPTH_NAME3 As New TextBox
      Fixed(SOIL_DEPTH_NAME3)
      With SOIL_DEPTH_NAME3
        .Text = " # Soil Level 3"
        .SetBounds(Grid_Width * 18, Grid_Height * (Grid_Row + 2), Grid_Width * .Text.Length, Grid_Height)
      End With
      .Add(SOIL_DEPTH_NAME3)

      Dim SOIL_DEPTH4 As New TextBox
      Normal(SOIL_DEPTH4)
      With SOIL_DEPTH4
        SetField(SOIL_DEPTH4, File_ID, "SOIL_DEPTH4", Value, MaxLength)
        .TextAlign = HorizontalAlignment.Right
        .SetBounds(Grid_Width * Grid_Col, Grid_Height * (Grid_Row + 3), Grid_Width * 10, Grid_Height)
      End With
      .Add(SOIL_DEPTH4)

      Dim SOIL_DEPTH_SUM4 As New TextBox
      Fixed(SOIL_DEPTH_SUM4)
      With SOIL_DEPTH_SUM4
        .TextAlign = HorizontalAlignment.Right
        .Text = P4.ToString
        .SetBounds(Grid_Width * 10, Grid_Height * (Grid_Row + 3), Grid_Width * 8, Grid_Height)
      End With
      .Add(SOIL_DEPTH_SUM4)

      Dim SOIL_DEPTH_NAME4 As New TextBox
      Fixed(SOIL_DEPTH_NAME4)
      With SOIL_DEPTH_NAME4
        .Text = " # Soil Level 4"
        .SetBounds(Grid_Width * 18, Grid_Height * (Grid_Row + 3), Grid_Width * .Text.Length, Grid_Height)
      End With
      .Add(SOIL_DEPTH_NAME4)

      Dim SOIL_DEPTH5 As New TextBox
      Normal(SOIL_DEPTH5)
      With SOIL_DEPTH5
        SetField(SOIL_DEPTH5, File_ID, "SOIL_DEPTH5", Value, MaxLength)
        .TextAlign = HorizontalAlignment.Right
        .SetBounds(Grid_Width * Grid_Col, Grid_Height * (Grid_Row + 4), Grid_Width * 10, Grid_Height)
      End With
      .Add(SOIL_DEPTH5)

      Dim SOIL_DEPTH_SUM5 As New TextBox
      Fixed(SOIL_DEPTH_SUM5)
      With SOIL_DEPTH_SUM5
        .TextAlign = HorizontalAlignment.Right
        .Text = P5.ToString
        .SetBounds(Grid_Width * 10, Grid_Height * (Grid_Row + 4), Grid_Width * 8, Grid_Height)
      End With
      .Add(SOIL_DEPTH_SUM5)

      Dim SOIL_DEPTH_NAME5 As New TextBox
      Fixed(SOIL_DEPTH_NAME5)
      With SOIL_DEPTH_NAME5
        .Text = " # Soil Level 5"
        .SetBounds(Grid_Width * 18, Grid_Height * (Grid_Row + 4), Grid_Width * .Text.Length, Grid_Height)
      End With
      .Add(SOIL_DEPTH_NAME5)

      Dim SOIL_DEPTH6 As New TextBox
      Normal(SOIL_DEPTH6)
      With SOIL_DEPTH6
        SetField(SOIL_DEPTH6, File_ID, "SOIL_DEPTH6", Value, MaxLength)
        .TextAlign = HorizontalAlignment.Right
        .SetBounds(Grid_Width * Grid_Col, Grid_Height * (Grid_Row + 5), Grid_Width * 10, Grid_Height)
      End With
      .Add(SOIL_DEPTH6)

      Dim SOIL_DEPTH_SUM6 As New TextBox
      Fixed(SOIL_DEPTH_SUM6)
      With SOIL_DEPTH_SUM6
        .TextAlign = HorizontalAlignment.Right
        .Text = P6.ToString
        .SetBounds(Grid_Width * 10, Grid_Height * (Grid_Row + 5), Grid_Width * 8, Grid_Height)
      End With
      .Add(SOIL_DEPTH_SUM6)

      Dim SOIL_DEPTH_NAME6 As New TextBox
      Fixed(SOIL_DEPTH_NAME6)
      With SOIL_DEPTH_NAME6
        .Text = " # Soil Level 6"
        .SetBounds(Grid_Width * 18, Grid_Height * (Grid_Row + 5), Grid_Width * .Text.Length, Grid_Height)
      End With
      .Add(SOIL_DEPTH_NAME6)

      Dim Message As New TextBox
      Fixed(Message)
      With Message
        .Text = "123456789012345678" & "  " & "ParaMESH_1.2"
        ' The message box sits on row 6 below the layers, and its 32 characters give a width of
        ' 224 pixels.
        .SetBounds(Grid_Width * Grid_Col, Grid_Height * (Grid_Row + 6), Grid_Width * .Text.Length, Grid_Height)
      End With
      .Add(Message)

    End With

  End Function

#End Region

End Class
