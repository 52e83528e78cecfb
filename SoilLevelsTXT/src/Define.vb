' Builds the parameter metadata for six soil layer depths and stores it in parallel dictionaries
' owned by the caller. Each parameter has one composite key in every dictionary. Key makes that
' key by inserting ";" and the parameter ID before the last character of the file ID. Append seeds
' every dictionary with a default entry under the key, and Parameters calls Append for each layer
' before overwriting the fields that differ. SaveMessage wraps a single ID and detail pair as its
' own list entry.
Imports System.Collections

Public Class Define

#Region " Save Message "

  ''' <summary>
  ''' Each call creates a separate one-entry SortedList, so the same ID can be recorded many times
  ''' without the key clash a single shared SortedList would raise; the caller's list grows by one
  ''' per call.
  ''' </summary>
  Public Sub SaveMessage(ByVal Obj_ID As String, ByVal Obj_Detail As String, ByRef Obj_Message As List(Of SortedList))

    Dim Message As New SortedList
    Message.Add(Obj_ID, Obj_Detail)
    Obj_Message.Add(Message)

  End Sub

#End Region

#Region " Define Parameters "

  Public Function Key(ByVal File_ID As String, ByVal Obj_ID As String) As String

    ' Inserting before the final character keeps the file ID's closing delimiter at the end: a
    ' file ID of "[F]" with "SOIL_DEPTH1" gives "[F;SOIL_DEPTH1]". An empty file ID makes the
    ' index -1, which String.Insert rejects with an exception.
    Return File_ID.Insert(File_ID.Length - 1, ";" & Obj_ID)

  End Function
  ''' <summary>
  ''' Setting through Item adds the key when it is absent and overwrites it when present, so calling
  ''' this twice for one key resets it instead of throwing. Bound and Field are ByVal, but
  ''' Dictionary is a reference type, so the entries written below still reach the caller's
  ''' dictionaries.
  ''' </summary>
  Public Sub Append(ByVal Key As String, _
                    ByRef Name As Dictionary(Of String, String), _
                    ByRef Description As Dictionary(Of String, String), _
                    ByRef Units As Dictionary(Of String, String), _
                    ByRef MaxLength As Dictionary(Of String, Integer), _
                    ByRef DefaultValue As Dictionary(Of String, String), _
                    ByRef Type As Dictionary(Of String, String), _
                    ByRef Range As Dictionary(Of String, String), _
                    ByRef RangeSet As Dictionary(Of String, String), _
                    ByVal Bound As Dictionary(Of String, String), _
                    ByVal Field As Dictionary(Of String, String))

    Name.Item(Key) = ""
    Description.Item(Key) = ""
    Units.Item(Key) = ""
    ' The defaults describe an unconstrained string of length 1, and callers override whatever
    ' differs, as Parameters does.
    MaxLength.Item(Key) = 1
    DefaultValue.Item(Key) = ""
    Type.Item(Key) = "String"
    Range.Item(Key) = ""
    RangeSet.Item(Key) = "No Range Set"
    Bound.Item(Key) = "Bound"
    Field.Item(Key) = "Field"

  End Sub
  Public Function Parameters(ByVal File_ID As String, _
                             ByRef Name As Dictionary(Of String, String), _
                             ByRef Description As Dictionary(Of String, String), _
                             ByRef Units As Dictionary(Of String, String), _
                             ByRef MaxLength As Dictionary(Of String, Integer), _
                             ByRef DefaultValue As Dictionary(Of String, String), _
                             ByRef Type As Dictionary(Of String, String), _
                             ByRef Range As Dictionary(Of String, String), _
                             ByRef RangeSet As Dictionary(Of String, String), _
                             ByVal Bound As Dictionary(Of String, String), _
                             ByVal Field As Dictionary(Of String, String)) As List(Of SortedList)

#Region " Append Parameters "

    ' Each block below must call Append before its overrides, because Append resets all ten
    ' dictionaries for the key; reversing the order would wipe the specific values. Bound and
    ' Field are never overridden, so they keep the defaults from Append.
    Parameters = New List(Of SortedList)

    Append(Key(File_ID, "SOIL_DEPTH1"), Name, Description, Units, MaxLength, DefaultValue, Type, Range, RangeSet, Bound, Field)
    Name.Item(Key(File_ID, "SOIL_DEPTH1")) = "Soil Layer 1"
    Description.Item(Key(File_ID, "SOIL_DEPTH1")) = "The maximum permeable thickness of Soil Layer 1; less than or equal to {4.1}."
    Units.Item(Key(File_ID, "SOIL_DEPTH1")) = "[m]"
    MaxLength.Item(Key(File_ID, "SOIL_DEPTH1")) = 10
    DefaultValue.Item(Key(File_ID, "SOIL_DEPTH1")) = "0.1"
    Type.Item(Key(File_ID, "SOIL_DEPTH1")) = "Double"
    ' The range string holds the bounds 0 and 4.1 separated by a colon, matching the limit quoted
    ' in the description. All six layers share this range, the unit and the 10-character length,
    ' and differ only in name and default.
    Range.Item(Key(File_ID, "SOIL_DEPTH1")) = "0:4.1"
    RangeSet.Item(Key(File_ID, "SOIL_DEPTH1")) = "Continuous"

    Append(Key(File_ID, "SOIL_DEPTH2"), Name, Description, Units, MaxLength, DefaultValue, Type, Range, RangeSet, Bound, Field)
    Name.Item(Key(File_ID, "SOIL_DEPTH2")) = "Soil Layer 2"
    Description.Item(Key(File_ID, "SOIL_DEPTH2")) = "The maximum permeable thickness of Soil Layer 2; less than or equal to {4.1}."
    Units.Item(Key(File_ID, "SOIL_DEPTH2")) = "[m]"
    MaxLength.Item(Key(File_ID, "SOIL_DEPTH2")) = 10
    DefaultValue.Item(Key(File_ID, "SOIL_DEPTH2")) = "0.25"
    Type.Item(Key(File_ID, "SOIL_DEPTH2")) = "Double"
    Range.Item(Key(File_ID, "SOIL_DEPTH2")) = "0:4.1"
    RangeSet.Item(Key(File_ID, "SOIL_DEPTH2")) = "Continuous"

    Append(Key(File_ID, "SOIL_DEPTH3"), Name, Description, Units, MaxLength, DefaultValue, Type, Range, RangeSet, Bound, Field)
    Name.Item(Key(File_ID, "SOIL_DEPTH3")) = "Soil Layer 3"
    Description.Item(Key(File_ID, "SOIL_DEPTH3")) = "The maximum permeable thickness of Soil Layer 3; less than or equal to {4.1}."
    Units.Item(Key(File_ID, "SOIL_DEPTH3")) = "[m]"
    MaxLength.Item(Key(File_ID, "SOIL_DEPTH3")) = 10
    DefaultValue.Item(Key(File_ID, "SOIL_DEPTH3")) = "0.75"
    Type.Item(Key(File_ID, "SOIL_DEPTH3")) = "Double"
    Range.Item(Key(File_ID, "SOIL_DEPTH3")) = "0:4.1"
    RangeSet.Item(Key(File_ID, "SOIL_DEPTH3")) = "Continuous"

    Append(Key(File_ID, "SOIL_DEPTH4"), Name, Description, Units, MaxLength, DefaultValue, Type, Range, RangeSet, Bound, Field)
    Name.Item(Key(File_ID, "SOIL_DEPTH4")) = "Soil Layer 4"
    Description.Item(Key(File_ID, "SOIL_DEPTH4")) = "The maximum permeable thickness of Soil Layer 4; less than or equal to {4.1}."
    Units.Item(Key(File_ID, "SOIL_DEPTH4")) = "[m]"
    MaxLength.Item(Key(File_ID, "SOIL_DEPTH4")) = 10
    DefaultValue.Item(Key(File_ID, "SOIL_DEPTH4")) = "1"
    Type.Item(Key(File_ID, "SOIL_DEPTH4")) = "Double"
    Range.Item(Key(File_ID, "SOIL_DEPTH4")) = "0:4.1"
    RangeSet.Item(Key(File_ID, "SOIL_DEPTH4")) = "Continuous"

    Append(Key(File_ID, "SOIL_DEPTH5"), Name, Description, Units, MaxLength, DefaultValue, Type, Range, RangeSet, Bound, Field)
    Name.Item(Key(File_ID, "SOIL_DEPTH5")) = "Soil Layer 5"
    Description.Item(Key(File_ID, "SOIL_DEPTH5")) = "The maximum permeable thickness of Soil Layer 5; less than or equal to {4.1}."
    Units.Item(Key(File_ID, "SOIL_DEPTH5")) = "[m]"
    MaxLength.Item(Key(File_ID, "SOIL_DEPTH5")) = 10
    DefaultValue.Item(Key(File_ID, "SOIL_DEPTH5")) = "1"
    Type.Item(Key(File_ID, "SOIL_DEPTH5")) = "Double"
    Range.Item(Key(File_ID, "SOIL_DEPTH5")) = "0:4.1"
    RangeSet.Item(Key(File_ID, "SOIL_DEPTH5")) = "Continuous"

    ' Developer.View reads exactly these six SOIL_DEPTH keys by name, so adding or removing a
    ' layer here needs matching controls and totals there.
    Append(Key(File_ID, "SOIL_DEPTH6"), Name, Description, Units, MaxLength, DefaultValue, Type, Range, RangeSet, Bound, Field)
    Name.Item(Key(File_ID, "SOIL_DEPTH6")) = "Soil Layer 6"
    Description.Item(Key(File_ID, "SOIL_DEPTH6")) = "The maximum permeable thickness of Soil Layer 6; less than or equal to {4.1}."
    Units.Item(Key(File_ID, "SOIL_DEPTH6")) = "[m]"
    MaxLength.Item(Key(File_ID, "SOIL_DEPTH6")) = 10
    DefaultValue.Item(Key(File_ID, "SOIL_DEPTH6")) = "1"
    Type.Item(Key(File_ID, "SOIL_DEPTH6")) = "Double"
    Range.Item(Key(File_ID, "SOIL_DEPTH6")) = "0:4.1"
    RangeSet.Item(Key(File_ID, "SOIL_DEPTH6")) = "Continuous"

#End Region

  End Function

#End Region

End Class
