''' <summary>
''' Keeps records for files and for the parameters, collections, counters and fields that belong to
''' them, as shared accessors over parallel keyed tables in Store, one table per attribute. Append
''' creates a record by writing a default into every table of its kind. Getters return those same
''' defaults for unknown IDs, while setters refuse unknown IDs with warning 00A04, so Append must
''' run before any set. Clear empties all tables of one kind at once, and each kind decides
''' membership, counts and keys through one chosen table. Records point at each other only by ID
''' strings, and when Setting.LogScript is on each accepted set is echoed through
''' ParaMESH_Main.LogScript.
''' </summary>
Friend Class File
	'I'm a static function library with "file" data for ParaMESH.
	Public Shared Property EnvironmentID(ByVal File_ID As String) As String
		Get
			' The getter never warns. An ID that was never appended reads as the empty string, the
			' same value Append stores, so callers cannot tell a missing file from one whose
			' environment was never set.
			If Store.File_EnvironmentID.ContainsKey(File_ID) = False Then Return ""
			Return Store.File_EnvironmentID(File_ID)
		End Get
		Set(ByVal Set_Value As String)
			' The setter only updates IDs already created by Append. For an unknown ID it raises
			' warning 00A04 with the property name and ID and drops the value, so a set never adds
			' a key and the parallel tables stay the same size.
			If Store.File_EnvironmentID.ContainsKey(File_ID) Then
				Store.File_EnvironmentID(File_ID) = Set_Value
				' The logged value is read back from the table after the write and labelled with
				' the table name and the ID.
				If Setting.LogScript Then ParaMESH_Main.LogScript("Store.File_EnvironmentID", File_ID, Store.File_EnvironmentID(File_ID))
			Else
				Call ParaMESH_Main.CallWarning("00A04", "File[EnvironmentID:ContainsKey]: " & File_ID)
				Exit Property
			End If
		End Set
	End Property
	''' <summary>
	''' Source follows the same get and set rules as EnvironmentID; unknown IDs and a stored Nothing
	''' both read as the empty string.
	''' </summary>
	Public Shared Property Source(ByVal File_ID As String) As String
		Get
			If Store.File_Source.ContainsKey(File_ID) = False Then Return ""
			' The setter accepts Nothing, so a key can exist with a Nothing value; this check
			' turns that into the empty string so callers never receive Nothing.
			If IsNothing(Store.File_Source(File_ID)) = True Then Return ""
			Return Store.File_Source(File_ID)
		End Get
		Set(ByVal Set_Value As String)
			If Store.File_Source.ContainsKey(File_ID) Then
				Store.File_Source(File_ID) = Set_Value
				If Setting.LogScript Then ParaMESH_Main.LogScript("Store.File_Source", File_ID, Store.File_Source(File_ID))
			Else
				Call ParaMESH_Main.CallWarning("00A04", "File[Source:ContainsKey]: " & File_ID)
				Exit Property
			End If
		End Set
	End Property
	''' <summary>
	''' Name is matched together with EnvironmentID by IndexOfKey to look up a file ID.
	''' </summary>
	Public Shared Property Name(ByVal File_ID As String) As String
		Get
			If Store.File_Name.ContainsKey(File_ID) = False Then Return ""
			If IsNothing(Store.File_Name(File_ID)) = True Then Return ""
			Return Store.File_Name(File_ID)
		End Get
		Set(ByVal Set_Value As String)
			If Store.File_Name.ContainsKey(File_ID) Then
				Store.File_Name(File_ID) = Set_Value
				If Setting.LogScript Then ParaMESH_Main.LogScript("Store.File_Name", File_ID, Store.File_Name(File_ID))
			Else
				Call ParaMESH_Main.CallWarning("00A04", "File[Name:ContainsKey]: " & File_ID)
				Exit Property
			End If
		End Set
	End Property
	''' <summary>
	''' Header reads as the empty string for unknown IDs or a stored Nothing; writes to unknown IDs
	''' warn with 00A04 and are dropped.
	''' </summary>
	Public Shared Property Header(ByVal File_ID As String) As String
		Get
			If Store.File_Header.ContainsKey(File_ID) = False Then Return ""
			If IsNothing(Store.File_Header(File_ID)) = True Then Return ""
			Return Store.File_Header(File_ID)
		End Get
		Set(ByVal Set_Value As String)
			If Store.File_Header.ContainsKey(File_ID) Then
				Store.File_Header(File_ID) = Set_Value
				If Setting.LogScript Then ParaMESH_Main.LogScript("Store.File_Header", File_ID, Store.File_Header(File_ID))
			Else
				Call ParaMESH_Main.CallWarning("00A04", "File[Header:ContainsKey]: " & File_ID)
				Exit Property
			End If
		End Set
	End Property
	''' <summary>
	''' Unlike the string fields above, Subroutine falls back to "ParaMESH_Read" rather than the
	''' empty string. This matches what Append stores, so a file reports the same subroutine whether
	''' or not it was appended.
	''' </summary>
	Public Shared Property Subroutine(ByVal File_ID As String) As String
		Get
			If Store.File_Subroutine.ContainsKey(File_ID) = False Then Return "ParaMESH_Read"
			If IsNothing(Store.File_Subroutine(File_ID)) = True Then Return "ParaMESH_Read"
			Return Store.File_Subroutine(File_ID)
		End Get
		Set(ByVal Set_Value As String)
			If Store.File_Subroutine.ContainsKey(File_ID) Then
				Store.File_Subroutine(File_ID) = Set_Value
				If Setting.LogScript Then ParaMESH_Main.LogScript("Store.File_Subroutine", File_ID, Store.File_Subroutine(File_ID))
			Else
				Call ParaMESH_Main.CallWarning("00A04", "File[Subroutine:ContainsKey]: " & File_ID)
				Exit Property
			End If
		End Set
	End Property
	''' <summary>
	''' Format falls back to "ASCII" for unknown IDs or a stored Nothing, the same default Append
	''' writes.
	''' </summary>
	Public Shared Property Format(ByVal File_ID As String) As String
		Get
			If Store.File_Format.ContainsKey(File_ID) = False Then Return "ASCII"
			If IsNothing(Store.File_Format(File_ID)) = True Then Return "ASCII"
			Return Store.File_Format(File_ID)
		End Get
		Set(ByVal Set_Value As String)
			If Store.File_Format.ContainsKey(File_ID) Then
				Store.File_Format(File_ID) = Set_Value
				If Setting.LogScript Then ParaMESH_Main.LogScript("Store.File_Format", File_ID, Store.File_Format(File_ID))
			Else
				Call ParaMESH_Main.CallWarning("00A04", "File[Format:ContainsKey]: " & File_ID)
				Exit Property
			End If
		End Set
	End Property
	''' <summary>
	''' The Read flag is False when the ID is unknown, as Append initialises it.
	''' </summary>
	Public Shared Property Read(ByVal File_ID As String) As Boolean
		Get
			If Store.File_Read.ContainsKey(File_ID) = False Then Return False
			If IsNothing(Store.File_Read(File_ID)) = True Then Return False
			Return Store.File_Read(File_ID)
		End Get
		Set(ByVal Set_Value As Boolean)
			If Store.File_Read.ContainsKey(File_ID) Then
				Store.File_Read(File_ID) = Set_Value
				If Setting.LogScript Then ParaMESH_Main.LogScript("Store.File_Read", File_ID, Store.File_Read(File_ID))
			Else
				Call ParaMESH_Main.CallWarning("00A04", "File[Read:ContainsKey]: " & File_ID)
				Exit Property
			End If
		End Set
	End Property
	''' <summary>
	''' The Write flag has the same False default and 00A04 rule as Read.
	''' </summary>
	Public Shared Property Write(ByVal File_ID As String) As Boolean
		Get
			If Store.File_Write.ContainsKey(File_ID) = False Then Return False
			If IsNothing(Store.File_Write(File_ID)) = True Then Return False
			Return Store.File_Write(File_ID)
		End Get
		Set(ByVal Set_Value As Boolean)
			If Store.File_Write.ContainsKey(File_ID) Then
				Store.File_Write(File_ID) = Set_Value
				If Setting.LogScript Then ParaMESH_Main.LogScript("Store.File_Write", File_ID, Store.File_Write(File_ID))
			Else
				Call ParaMESH_Main.CallWarning("00A04", "File[Write:ContainsKey]: " & File_ID)
				Exit Property
			End If
		End Set
	End Property
	''' <summary>
	''' The Strict flag has the same False default and 00A04 rule as Read.
	''' </summary>
	Public Shared Property Strict(ByVal File_ID As String) As Boolean
		Get
			If Store.File_Strict.ContainsKey(File_ID) = False Then Return False
			If IsNothing(Store.File_Strict(File_ID)) = True Then Return False
			Return Store.File_Strict(File_ID)
		End Get
		Set(ByVal Set_Value As Boolean)
			If Store.File_Strict.ContainsKey(File_ID) Then
				Store.File_Strict(File_ID) = Set_Value
				If Setting.LogScript Then ParaMESH_Main.LogScript("Store.File_Strict", File_ID, Store.File_Strict(File_ID))
			Else
				Call ParaMESH_Main.CallWarning("00A04", "File[Strict:ContainsKey]: " & File_ID)
				Exit Property
			End If
		End Set
	End Property
	''' <summary>
	''' Empties all nine file tables together so they stay aligned; this class has no way to drop a
	''' single file. Parameter, Collection, Counter and Field records that name a file by FileID are
	''' left untouched.
	''' </summary>
	Public Shared Sub Clear()
		Store.File_EnvironmentID.Clear()
		Store.File_Source.Clear()
		Store.File_Name.Clear()
		Store.File_Header.Clear()
		Store.File_Subroutine.Clear()
		Store.File_Format.Clear()
		Store.File_Read.Clear()
		Store.File_Write.Clear()
		Store.File_Strict.Clear()
	End Sub
	''' <summary>
	''' Creates a file record by writing a default into each of the nine tables. This must come
	''' before any property set for the ID, because setters refuse unknown IDs.
	''' </summary>
	Public Shared Sub Append(ByVal File_ID As String)
		' Duplicates are detected through the EnvironmentID table: warning 00A03 is raised and the
		' sub exits before any write, so an existing record keeps its values. The check is skipped
		' only if that table is Nothing.
		If IsNothing(Store.File_EnvironmentID) = False Then If Store.File_EnvironmentID.ContainsKey(File_ID) Then Call ParaMESH_Main.CallWarning("00A03", "File[Append:ContainsKey]: " & File_ID) : Exit Sub
		' The defaults written here equal the getters' fallbacks for unknown IDs, so a fresh
		' record and a missing one read alike.
		Store.File_EnvironmentID(File_ID) = ""
		Store.File_Source(File_ID) = ""
		Store.File_Name(File_ID) = ""
		Store.File_Header(File_ID) = ""
		Store.File_Subroutine(File_ID) = "ParaMESH_Read"
		Store.File_Format(File_ID) = "ASCII"
		Store.File_Read(File_ID) = False
		Store.File_Write(File_ID) = False
		Store.File_Strict(File_ID) = False
	End Sub
	''' <summary>
	''' Counts the files in one environment by scanning every file ID and comparing its
	''' EnvironmentID, so the cost grows with the total number of files.
	''' </summary>
	Public Shared Function Count(Optional ByVal Environment_ID As String = "") As Integer
		Dim Header_a As String
		Dim Header_Count As Integer
		' Only an explicit Nothing returns the total file count. The default empty string is
		' compared like any other ID, so Count() counts files whose environment is still empty.
		' Example: A and B in E1 and C with no environment give Count("E1") = 2, Count() = 1 and
		' Count(Nothing) = 3.
		If IsNothing(Environment_ID) Then Return Store.File_EnvironmentID.Count
		Header_Count = 0
		For Each Header_a In Store.File_EnvironmentID.Keys
			If EnvironmentID(Header_a) = Environment_ID Then Header_Count += 1
		Next Header_a
		Return Header_Count
	End Function
	''' <summary>
	''' Returns the EnvironmentID table's keys, which stand for all file IDs because Append writes
	''' every table.
	''' </summary>
	Public Shared Function Keys() As Collections.ICollection
		Return Store.File_EnvironmentID.Keys
	End Function
	''' <summary>
	''' Returns the first file ID, in key order, whose Name and EnvironmentID both equal the
	''' arguments, or the empty string when none matches. If two files share a name in one
	''' environment, only the first is ever found.
	''' </summary>
	Public Shared Function IndexOfKey(ByVal Environment_ID As String, ByVal Name As String) As String
		Dim Header_a As String
		Dim Header_Count As Integer = Store.File_EnvironmentID.Count
		' With no files at all, it returns the empty string, the same result as no match.
		If Header_Count = 0 Then Return ""
		' Scans the Name table's keys. These equal the EnvironmentID keys as long as records are
		' only added by Append and removed by Clear.
		For Each Header_a In Store.File_Name.Keys
			If File.Name(Header_a) = Name And EnvironmentID(Header_a) = Environment_ID Then Return Header_a
		Next Header_a
		Return ""
	End Function
	''' <summary>
	''' File membership is decided by the EnvironmentID table, the same table Append checks for
	''' duplicates.
	''' </summary>
	Public Shared Function ContainsKey(ByVal File_ID As String) As Boolean
		Return Store.File_EnvironmentID.ContainsKey(File_ID)
	End Function
	''' <summary>
	''' Parameter records use the same scheme as files. Parameter_Name is the membership table for
	''' Append, Count, Keys and ContainsKey, and FileID holds a file ID as a plain string.
	''' </summary>
	Public Class Parameter
		''' <summary>
		''' FileID links a parameter to a file by ID. Setting it does not check File.ContainsKey, so
		''' it can name a file that was never appended or has been cleared.
		''' </summary>
		Public Shared Property FileID(ByVal Parameter_ID As String) As String
			Get
				If Store.Parameter_FileID.ContainsKey(Parameter_ID) = False Then Return ""
				If IsNothing(Store.Parameter_FileID(Parameter_ID)) = True Then Return ""
				Return Store.Parameter_FileID(Parameter_ID)
			End Get
			Set(ByVal Set_Value As String)
				If Store.Parameter_FileID.ContainsKey(Parameter_ID) Then
					Store.Parameter_FileID(Parameter_ID) = Set_Value
					If Setting.LogScript Then ParaMESH_Main.LogScript("Store.Parameter_FileID", Parameter_ID, Store.Parameter_FileID(Parameter_ID))
				Else
					Call ParaMESH_Main.CallWarning("00A04", "Parameter[FileID:ContainsKey]: " & Parameter_ID)
					Exit Property
				End If
			End Set
		End Property
		''' <summary>
		''' Names have no uniqueness check; two parameter IDs may carry the same name.
		''' </summary>
		Public Shared Property Name(ByVal Parameter_ID As String) As String
			Get
				If Store.Parameter_Name.ContainsKey(Parameter_ID) = False Then Return ""
				If IsNothing(Store.Parameter_Name(Parameter_ID)) = True Then Return ""
				Return Store.Parameter_Name(Parameter_ID)
			End Get
			Set(ByVal Set_Value As String)
				If Store.Parameter_Name.ContainsKey(Parameter_ID) Then
					Store.Parameter_Name(Parameter_ID) = Set_Value
					If Setting.LogScript Then ParaMESH_Main.LogScript("Store.Parameter_Name", Parameter_ID, Store.Parameter_Name(Parameter_ID))
				Else
					Call ParaMESH_Main.CallWarning("00A04", "Parameter[Name:ContainsKey]: " & Parameter_ID)
					Exit Property
				End If
			End Set
		End Property
		''' <summary>
		''' Description, and Units below, read as the empty string when missing or Nothing and
		''' follow the 00A04 rule on set.
		''' </summary>
		Public Shared Property Description(ByVal Parameter_ID As String) As String
			Get
				If Store.Parameter_Description.ContainsKey(Parameter_ID) = False Then Return ""
				If IsNothing(Store.Parameter_Description(Parameter_ID)) = True Then Return ""
				Return Store.Parameter_Description(Parameter_ID)
			End Get
			Set(ByVal Set_Value As String)
				If Store.Parameter_Description.ContainsKey(Parameter_ID) Then
					Store.Parameter_Description(Parameter_ID) = Set_Value
					If Setting.LogScript Then ParaMESH_Main.LogScript("Store.Parameter_Description", Parameter_ID, Store.Parameter_Description(Parameter_ID))
				Else
					Call ParaMESH_Main.CallWarning("00A04", "Parameter[Description:ContainsKey]: " & Parameter_ID)
					Exit Property
				End If
			End Set
		End Property
		Public Shared Property Units(ByVal Parameter_ID As String) As String
			Get
				If Store.Parameter_Units.ContainsKey(Parameter_ID) = False Then Return ""
				If IsNothing(Store.Parameter_Units(Parameter_ID)) = True Then Return ""
				Return Store.Parameter_Units(Parameter_ID)
			End Get
			Set(ByVal Set_Value As String)
				If Store.Parameter_Units.ContainsKey(Parameter_ID) Then
					Store.Parameter_Units(Parameter_ID) = Set_Value
					If Setting.LogScript Then ParaMESH_Main.LogScript("Store.Parameter_Units", Parameter_ID, Store.Parameter_Units(Parameter_ID))
				Else
					Call ParaMESH_Main.CallWarning("00A04", "Parameter[Units:ContainsKey]: " & Parameter_ID)
					Exit Property
				End If
			End Set
		End Property
		''' <summary>
		''' MaxLength never reads below 1: a missing ID, a stored Nothing or any stored value under
		''' 1 all yield 1. Example: a stored 0 or -5 reads as 1, while a stored 12 reads as 12.
		''' </summary>
		Public Shared Property MaxLength(ByVal Parameter_ID As String) As Integer
			Get
				If Store.Parameter_MaxLength.ContainsKey(Parameter_ID) = False Then Return 1
				If IsNothing(Store.Parameter_MaxLength(Parameter_ID)) = True Then Return 1
				If Store.Parameter_MaxLength(Parameter_ID) < 1 Then Return 1
				Return Store.Parameter_MaxLength(Parameter_ID)
			End Get
			Set(ByVal Set_Value As Integer)
				' The setter stores the raw value, so 0 or a negative number is kept and logged as
				' given; only the getter applies the floor of 1.
				If Store.Parameter_MaxLength.ContainsKey(Parameter_ID) Then
					Store.Parameter_MaxLength(Parameter_ID) = Set_Value
					If Setting.LogScript Then ParaMESH_Main.LogScript("Store.Parameter_MaxLength", Parameter_ID, Store.Parameter_MaxLength(Parameter_ID))
				Else
					Call ParaMESH_Main.CallWarning("00A04", "Parameter[MaxLength:ContainsKey]: " & Parameter_ID)
					Exit Property
				End If
			End Set
		End Property
		''' <summary>
		''' DefaultValue is held as a string whatever Type says; no conversion or check against Type
		''' happens here.
		''' </summary>
		Public Shared Property DefaultValue(ByVal Parameter_ID As String) As String
			Get
				If Store.Parameter_DefaultValue.ContainsKey(Parameter_ID) = False Then Return ""
				If IsNothing(Store.Parameter_DefaultValue(Parameter_ID)) = True Then Return ""
				Return Store.Parameter_DefaultValue(Parameter_ID)
			End Get
			Set(ByVal Set_Value As String)
				If Store.Parameter_DefaultValue.ContainsKey(Parameter_ID) Then
					Store.Parameter_DefaultValue(Parameter_ID) = Set_Value
					If Setting.LogScript Then ParaMESH_Main.LogScript("Store.Parameter_DefaultValue", Parameter_ID, Store.Parameter_DefaultValue(Parameter_ID))
				Else
					Call ParaMESH_Main.CallWarning("00A04", "Parameter[DefaultValue:ContainsKey]: " & Parameter_ID)
					Exit Property
				End If
			End Set
		End Property
		''' <summary>
		''' Type falls back to "String" for a missing ID or a stored Nothing, the value Append
		''' writes.
		''' </summary>
		Public Shared Property Type(ByVal Parameter_ID As String) As String
			Get
				If Store.Parameter_Type.ContainsKey(Parameter_ID) = False Then Return "String"
				If IsNothing(Store.Parameter_Type(Parameter_ID)) = True Then Return "String"
				Return Store.Parameter_Type(Parameter_ID)
			End Get
			Set(ByVal Set_Value As String)
				If Store.Parameter_Type.ContainsKey(Parameter_ID) Then
					Store.Parameter_Type(Parameter_ID) = Set_Value
					If Setting.LogScript Then ParaMESH_Main.LogScript("Store.Parameter_Type", Parameter_ID, Store.Parameter_Type(Parameter_ID))
				Else
					Call ParaMESH_Main.CallWarning("00A04", "Parameter[Type:ContainsKey]: " & Parameter_ID)
					Exit Property
				End If
			End Set
		End Property
		''' <summary>
		''' Range defaults to the empty string, while RangeSet, Bound and Field below each fall back
		''' to their own fixed text, matching Append.
		''' </summary>
		Public Shared Property Range(ByVal Parameter_ID As String) As String
			Get
				If Store.Parameter_Range.ContainsKey(Parameter_ID) = False Then Return ""
				If IsNothing(Store.Parameter_Range(Parameter_ID)) = True Then Return ""
				Return Store.Parameter_Range(Parameter_ID)
			End Get
			Set(ByVal Set_Value As String)
				If Store.Parameter_Range.ContainsKey(Parameter_ID) Then
					Store.Parameter_Range(Parameter_ID) = Set_Value
					If Setting.LogScript Then ParaMESH_Main.LogScript("Store.Parameter_Range", Parameter_ID, Store.Parameter_Range(Parameter_ID))
				Else
					Call ParaMESH_Main.CallWarning("00A04", "Parameter[Range:ContainsKey]: " & Parameter_ID)
					Exit Property
				End If
			End Set
		End Property
		''' <summary>
		''' Unknown IDs read as "No Range Set", as Append initialises it.
		''' </summary>
		Public Shared Property RangeSet(ByVal Parameter_ID As String) As String
			Get
				If Store.Parameter_RangeSet.ContainsKey(Parameter_ID) = False Then Return "No Range Set"
				If IsNothing(Store.Parameter_RangeSet(Parameter_ID)) = True Then Return "No Range Set"
				Return Store.Parameter_RangeSet(Parameter_ID)
			End Get
			Set(ByVal Set_Value As String)
				If Store.Parameter_RangeSet.ContainsKey(Parameter_ID) Then
					Store.Parameter_RangeSet(Parameter_ID) = Set_Value
					If Setting.LogScript Then ParaMESH_Main.LogScript("Store.Parameter_RangeSet", Parameter_ID, Store.Parameter_RangeSet(Parameter_ID))
				Else
					Call ParaMESH_Main.CallWarning("00A04", "Parameter[RangeSet:ContainsKey]: " & Parameter_ID)
					Exit Property
				End If
			End Set
		End Property
		''' <summary>
		''' Bound defaults to the text "Bound" for unknown IDs or a stored Nothing.
		''' </summary>
		Public Shared Property Bound(ByVal Parameter_ID As String) As String
			Get
				If Store.Parameter_Bound.ContainsKey(Parameter_ID) = False Then Return "Bound"
				If IsNothing(Store.Parameter_Bound(Parameter_ID)) = True Then Return "Bound"
				Return Store.Parameter_Bound(Parameter_ID)
			End Get
			Set(ByVal Set_Value As String)
				If Store.Parameter_Bound.ContainsKey(Parameter_ID) Then
					Store.Parameter_Bound(Parameter_ID) = Set_Value
					If Setting.LogScript Then ParaMESH_Main.LogScript("Store.Parameter_Bound", Parameter_ID, Store.Parameter_Bound(Parameter_ID))
				Else
					Call ParaMESH_Main.CallWarning("00A04", "Parameter[Bound:ContainsKey]: " & Parameter_ID)
					Exit Property
				End If
			End Set
		End Property
		''' <summary>
		''' Field defaults to the text "Field", as Append sets it.
		''' </summary>
		Public Shared Property Field(ByVal Parameter_ID As String) As String
			Get
				If Store.Parameter_Field.ContainsKey(Parameter_ID) = False Then Return "Field"
				If IsNothing(Store.Parameter_Field(Parameter_ID)) = True Then Return "Field"
				Return Store.Parameter_Field(Parameter_ID)
			End Get
			Set(ByVal Set_Value As String)
				If Store.Parameter_Field.ContainsKey(Parameter_ID) Then
					Store.Parameter_Field(Parameter_ID) = Set_Value
					If Setting.LogScript Then ParaMESH_Main.LogScript("Store.Parameter_Field", Parameter_ID, Store.Parameter_Field(Parameter_ID))
				Else
					Call ParaMESH_Main.CallWarning("00A04", "Parameter[Field:ContainsKey]: " & Parameter_ID)
					Exit Property
				End If
			End Set
		End Property
		''' <summary>
		''' Empties all eleven parameter tables. Field records whose ParameterID names a cleared
		''' parameter are kept.
		''' </summary>
		Public Shared Sub Clear()
			Store.Parameter_FileID.Clear()
			Store.Parameter_Name.Clear()
			Store.Parameter_Description.Clear()
			Store.Parameter_Units.Clear()
			Store.Parameter_MaxLength.Clear()
			Store.Parameter_DefaultValue.Clear()
			Store.Parameter_Type.Clear()
			Store.Parameter_Range.Clear()
			Store.Parameter_RangeSet.Clear()
			Store.Parameter_Bound.Clear()
			Store.Parameter_Field.Clear()
		End Sub
		''' <summary>
		''' Creates a parameter with defaults in all eleven tables; the defaults match the getter
		''' fallbacks, including MaxLength 1 and Type "String".
		''' </summary>
		Public Shared Sub Append(ByVal Parameter_ID As String)
			' Duplicates are caught through the Name table: warning 00A03 and an early exit leave
			' the existing parameter intact.
			If IsNothing(Store.Parameter_Name) = False Then If Store.Parameter_Name.ContainsKey(Parameter_ID) Then Call ParaMESH_Main.CallWarning("00A03", "Parameter[Append:ContainsKey]: " & Parameter_ID) : Exit Sub
			Store.Parameter_FileID(Parameter_ID) = ""
			Store.Parameter_Name(Parameter_ID) = ""
			Store.Parameter_Description(Parameter_ID) = ""
			Store.Parameter_Units(Parameter_ID) = ""
			Store.Parameter_MaxLength(Parameter_ID) = 1
			Store.Parameter_DefaultValue(Parameter_ID) = ""
			Store.Parameter_Type(Parameter_ID) = "String"
			Store.Parameter_Range(Parameter_ID) = ""
			Store.Parameter_RangeSet(Parameter_ID) = "No Range Set"
			Store.Parameter_Bound(Parameter_ID) = "Bound"
			Store.Parameter_Field(Parameter_ID) = "Field"
		End Sub
		''' <summary>
		''' Counts every parameter across all files. Unlike File.Count there is no filter, so a
		''' per-file count means scanning Keys and comparing FileID.
		''' </summary>
		Public Shared Function Count() As Integer
			Return Store.Parameter_Name.Count
		End Function
		Public Shared Function Keys() As Collections.ICollection
			Return Store.Parameter_Name.Keys
		End Function
		''' <summary>
		''' Membership follows the Name table, the table Append checks.
		''' </summary>
		Public Shared Function ContainsKey(ByVal Parameter_ID As String) As Boolean
			Return Store.Parameter_Name.ContainsKey(Parameter_ID)
		End Function
	End Class
	''' <summary>
	''' Collection records hold a FileID link, Sorted and Seek flags, an UpperBound and a Header,
	''' with Collection_Sorted serving as the membership table.
	''' </summary>
	Public Class Collection
		''' <summary>
		''' FileID is stored as given; nothing checks it against File.ContainsKey.
		''' </summary>
		Public Shared Property FileID(ByVal Collection_ID As String) As String
			Get
				If Store.Collection_FileID.ContainsKey(Collection_ID) = False Then Return ""
				If IsNothing(Store.Collection_FileID(Collection_ID)) = True Then Return ""
				Return Store.Collection_FileID(Collection_ID)
			End Get
			Set(ByVal Set_Value As String)
				If Store.Collection_FileID.ContainsKey(Collection_ID) Then
					Store.Collection_FileID(Collection_ID) = Set_Value
					If Setting.LogScript Then ParaMESH_Main.LogScript("Store.Collection_FileID", Collection_ID, Store.Collection_FileID(Collection_ID))
				Else
					Call ParaMESH_Main.CallWarning("00A04", "Collection[FileID:ContainsKey]: " & Collection_ID)
					Exit Property
				End If
			End Set
		End Property
		''' <summary>
		''' Sorted reads False when unknown. Its table also decides membership for Count, Keys,
		''' ContainsKey and Append's duplicate check.
		''' </summary>
		Public Shared Property Sorted(ByVal Collection_ID As String) As Boolean
			Get
				If Store.Collection_Sorted.ContainsKey(Collection_ID) = False Then Return False
				If IsNothing(Store.Collection_Sorted(Collection_ID)) = True Then Return False
				Return Store.Collection_Sorted(Collection_ID)
			End Get
			Set(ByVal Set_Value As Boolean)
				If Store.Collection_Sorted.ContainsKey(Collection_ID) Then
					Store.Collection_Sorted(Collection_ID) = Set_Value
					If Setting.LogScript Then ParaMESH_Main.LogScript("Store.Collection_Sorted", Collection_ID, Store.Collection_Sorted(Collection_ID))
				Else
					Call ParaMESH_Main.CallWarning("00A04", "Collection[Sorted:ContainsKey]: " & Collection_ID)
					Exit Property
				End If
			End Set
		End Property
		''' <summary>
		''' UpperBound is floored at 1 on read: a missing ID, a stored Nothing or any stored value
		''' below 1 gives 1. Example: after setting 0 the getter returns 1, though the table and the
		''' log hold 0.
		''' </summary>
		Public Shared Property UpperBound(ByVal Collection_ID As String) As Integer
			Get
				If Store.Collection_UpperBound.ContainsKey(Collection_ID) = False Then Return 1
				If IsNothing(Store.Collection_UpperBound(Collection_ID)) = True Then Return 1
				If Store.Collection_UpperBound(Collection_ID) < 1 Then Return 1
				Return Store.Collection_UpperBound(Collection_ID)
			End Get
			Set(ByVal Set_Value As Integer)
				If Store.Collection_UpperBound.ContainsKey(Collection_ID) Then
					Store.Collection_UpperBound(Collection_ID) = Set_Value
					If Setting.LogScript Then ParaMESH_Main.LogScript("Store.Collection_UpperBound", Collection_ID, Store.Collection_UpperBound(Collection_ID))
				Else
					Call ParaMESH_Main.CallWarning("00A04", "Collection[UpperBound:ContainsKey]: " & Collection_ID)
					Exit Property
				End If
			End Set
		End Property
		Public Shared Property Header(ByVal Collection_ID As String) As String
			Get
				If Store.Collection_Header.ContainsKey(Collection_ID) = False Then Return ""
				If IsNothing(Store.Collection_Header(Collection_ID)) = True Then Return ""
				Return Store.Collection_Header(Collection_ID)
			End Get
			Set(ByVal Set_Value As String)
				If Store.Collection_Header.ContainsKey(Collection_ID) Then
					Store.Collection_Header(Collection_ID) = Set_Value
					If Setting.LogScript Then ParaMESH_Main.LogScript("Store.Collection_Header", Collection_ID, Store.Collection_Header(Collection_ID))
				Else
					Call ParaMESH_Main.CallWarning("00A04", "Collection[Header:ContainsKey]: " & Collection_ID)
					Exit Property
				End If
			End Set
		End Property
		''' <summary>
		''' Seek reads False for unknown IDs, as Append sets it.
		''' </summary>
		Public Shared Property Seek(ByVal Collection_ID As String) As Boolean
			Get
				If Store.Collection_Seek.ContainsKey(Collection_ID) = False Then Return False
				If IsNothing(Store.Collection_Seek(Collection_ID)) = True Then Return False
				Return Store.Collection_Seek(Collection_ID)
			End Get
			Set(ByVal Set_Value As Boolean)
				If Store.Collection_Seek.ContainsKey(Collection_ID) Then
					Store.Collection_Seek(Collection_ID) = Set_Value
					If Setting.LogScript Then ParaMESH_Main.LogScript("Store.Collection_Seek", Collection_ID, Store.Collection_Seek(Collection_ID))
				Else
					Call ParaMESH_Main.CallWarning("00A04", "Collection[Seek:ContainsKey]: " & Collection_ID)
					Exit Property
				End If
			End Set
		End Property
		''' <summary>
		''' Empties all five collection tables together; Counter records are not touched.
		''' </summary>
		Public Shared Sub Clear()
			Store.Collection_FileID.Clear()
			Store.Collection_Sorted.Clear()
			Store.Collection_UpperBound.Clear()
			Store.Collection_Header.Clear()
			Store.Collection_Seek.Clear()
		End Sub
		''' <summary>
		''' Creates a collection with an empty FileID and Header, Sorted and Seek False, and
		''' UpperBound 1. Set FileID afterwards to attach it to a file.
		''' </summary>
		Public Shared Sub Append(ByVal Collection_ID As String)
			' A duplicate ID, detected in the Sorted table, raises warning 00A03 and returns
			' without overwriting.
			If IsNothing(Store.Collection_Sorted) = False Then If Store.Collection_Sorted.ContainsKey(Collection_ID) Then Call ParaMESH_Main.CallWarning("00A03", "Collection[Append:ContainsKey]: " & Collection_ID) : Exit Sub
			Store.Collection_FileID(Collection_ID) = ""
			Store.Collection_Sorted(Collection_ID) = False
			Store.Collection_UpperBound(Collection_ID) = 1
			Store.Collection_Header(Collection_ID) = ""
			Store.Collection_Seek(Collection_ID) = False
		End Sub
		''' <summary>
		''' Counts all collections in every file, using the Sorted table.
		''' </summary>
		Public Shared Function Count() As Integer
			Return Store.Collection_Sorted.Count
		End Function
		Public Shared Function Keys() As Collections.ICollection
			Return Store.Collection_Sorted.Keys
		End Function
		Public Shared Function ContainsKey(ByVal Collection_ID As String) As Boolean
			Return Store.Collection_Sorted.ContainsKey(Collection_ID)
		End Function
	End Class
	''' <summary>
	''' Counter records carry a FileID and a Collection string plus the layout values Front,
	''' PadLeft, PadRight, LastChar, Tail and EndLine, the same set Field records carry.
	''' Counter_Collection is the membership table.
	''' </summary>
	Public Class Counter
		Public Shared Property FileID(ByVal Counter_ID As String) As String
			Get
				If Store.Counter_FileID.ContainsKey(Counter_ID) = False Then Return ""
				If IsNothing(Store.Counter_FileID(Counter_ID)) = True Then Return ""
				Return Store.Counter_FileID(Counter_ID)
			End Get
			Set(ByVal Set_Value As String)
				If Store.Counter_FileID.ContainsKey(Counter_ID) Then
					Store.Counter_FileID(Counter_ID) = Set_Value
					If Setting.LogScript Then ParaMESH_Main.LogScript("Store.Counter_FileID", Counter_ID, Store.Counter_FileID(Counter_ID))
				Else
					Call ParaMESH_Main.CallWarning("00A04", "Counter[FileID:ContainsKey]: " & Counter_ID)
					Exit Property
				End If
			End Set
		End Property
		''' <summary>
		''' Collection is an unchecked string; its table decides counter membership and Append's
		''' duplicate check.
		''' </summary>
		Public Shared Property Collection(ByVal Counter_ID As String) As String
			Get
				If Store.Counter_Collection.ContainsKey(Counter_ID) = False Then Return ""
				If IsNothing(Store.Counter_Collection(Counter_ID)) = True Then Return ""
				Return Store.Counter_Collection(Counter_ID)
			End Get
			Set(ByVal Set_Value As String)
				If Store.Counter_Collection.ContainsKey(Counter_ID) Then
					Store.Counter_Collection(Counter_ID) = Set_Value
					If Setting.LogScript Then ParaMESH_Main.LogScript("Store.Counter_Collection", Counter_ID, Store.Counter_Collection(Counter_ID))
				Else
					Call ParaMESH_Main.CallWarning("00A04", "Counter[Collection:ContainsKey]: " & Counter_ID)
					Exit Property
				End If
			End Set
		End Property
		''' <summary>
		''' Front reads as the empty string for unknown IDs.
		''' </summary>
		Public Shared Property Front(ByVal Counter_ID As String) As String
			Get
				If Store.Counter_Front.ContainsKey(Counter_ID) = False Then Return ""
				If IsNothing(Store.Counter_Front(Counter_ID)) = True Then Return ""
				Return Store.Counter_Front(Counter_ID)
			End Get
			Set(ByVal Set_Value As String)
				If Store.Counter_Front.ContainsKey(Counter_ID) Then
					Store.Counter_Front(Counter_ID) = Set_Value
					If Setting.LogScript Then ParaMESH_Main.LogScript("Store.Counter_Front", Counter_ID, Store.Counter_Front(Counter_ID))
				Else
					Call ParaMESH_Main.CallWarning("00A04", "Counter[Front:ContainsKey]: " & Counter_ID)
					Exit Property
				End If
			End Set
		End Property
		''' <summary>
		''' PadLeft never reads negative: a missing ID, a stored Nothing or a stored value under 0
		''' gives 0. Example: a stored -3 reads 0 and a stored 4 reads 4, while the setter still
		''' stores -3 as given.
		''' </summary>
		Public Shared Property PadLeft(ByVal Counter_ID As String) As Integer
			Get
				If Store.Counter_PadLeft.ContainsKey(Counter_ID) = False Then Return 0
				If IsNothing(Store.Counter_PadLeft(Counter_ID)) = True Then Return 0
				If Store.Counter_PadLeft(Counter_ID) < 0 Then Return 0
				Return Store.Counter_PadLeft(Counter_ID)
			End Get
			Set(ByVal Set_Value As Integer)
				If Store.Counter_PadLeft.ContainsKey(Counter_ID) Then
					Store.Counter_PadLeft(Counter_ID) = Set_Value
					If Setting.LogScript Then ParaMESH_Main.LogScript("Store.Counter_PadLeft", Counter_ID, Store.Counter_PadLeft(Counter_ID))
				Else
					Call ParaMESH_Main.CallWarning("00A04", "Counter[PadLeft:ContainsKey]: " & Counter_ID)
					Exit Property
				End If
			End Set
		End Property
		''' <summary>
		''' PadRight uses the same floor of 0 as PadLeft.
		''' </summary>
		Public Shared Property PadRight(ByVal Counter_ID As String) As Integer
			Get
				If Store.Counter_PadRight.ContainsKey(Counter_ID) = False Then Return 0
				If IsNothing(Store.Counter_PadRight(Counter_ID)) = True Then Return 0
				If Store.Counter_PadRight(Counter_ID) < 0 Then Return 0
				Return Store.Counter_PadRight(Counter_ID)
			End Get
			Set(ByVal Set_Value As Integer)
				If Store.Counter_PadRight.ContainsKey(Counter_ID) Then
					Store.Counter_PadRight(Counter_ID) = Set_Value
					If Setting.LogScript Then ParaMESH_Main.LogScript("Store.Counter_PadRight", Counter_ID, Store.Counter_PadRight(Counter_ID))
				Else
					Call ParaMESH_Main.CallWarning("00A04", "Counter[PadRight:ContainsKey]: " & Counter_ID)
					Exit Property
				End If
			End Set
		End Property
		''' <summary>
		''' LastChar falls back to a single space character, built with CChar(" "), for unknown IDs
		''' or a stored Nothing.
		''' </summary>
		Public Shared Property LastChar(ByVal Counter_ID As String) As Char
			Get
				If Store.Counter_LastChar.ContainsKey(Counter_ID) = False Then Return CChar(" ")
				If IsNothing(Store.Counter_LastChar(Counter_ID)) = True Then Return CChar(" ")
				Return Store.Counter_LastChar(Counter_ID)
			End Get
			Set(ByVal Set_Value As Char)
				If Store.Counter_LastChar.ContainsKey(Counter_ID) Then
					Store.Counter_LastChar(Counter_ID) = Set_Value
					If Setting.LogScript Then ParaMESH_Main.LogScript("Store.Counter_LastChar", Counter_ID, Store.Counter_LastChar(Counter_ID))
				Else
					Call ParaMESH_Main.CallWarning("00A04", "Counter[LastChar:ContainsKey]: " & Counter_ID)
					Exit Property
				End If
			End Set
		End Property
		''' <summary>
		''' Tail reads as the empty string when the ID is unknown.
		''' </summary>
		Public Shared Property Tail(ByVal Counter_ID As String) As String
			Get
				If Store.Counter_Tail.ContainsKey(Counter_ID) = False Then Return ""
				If IsNothing(Store.Counter_Tail(Counter_ID)) = True Then Return ""
				Return Store.Counter_Tail(Counter_ID)
			End Get
			Set(ByVal Set_Value As String)
				If Store.Counter_Tail.ContainsKey(Counter_ID) Then
					Store.Counter_Tail(Counter_ID) = Set_Value
					If Setting.LogScript Then ParaMESH_Main.LogScript("Store.Counter_Tail", Counter_ID, Store.Counter_Tail(Counter_ID))
				Else
					Call ParaMESH_Main.CallWarning("00A04", "Counter[Tail:ContainsKey]: " & Counter_ID)
					Exit Property
				End If
			End Set
		End Property
		''' <summary>
		''' EndLine reads False when the ID is unknown, as Append sets it.
		''' </summary>
		Public Shared Property EndLine(ByVal Counter_ID As String) As Boolean
			Get
				If Store.Counter_EndLine.ContainsKey(Counter_ID) = False Then Return False
				If IsNothing(Store.Counter_EndLine(Counter_ID)) = True Then Return False
				Return Store.Counter_EndLine(Counter_ID)
			End Get
			Set(ByVal Set_Value As Boolean)
				If Store.Counter_EndLine.ContainsKey(Counter_ID) Then
					Store.Counter_EndLine(Counter_ID) = Set_Value
					If Setting.LogScript Then ParaMESH_Main.LogScript("Store.Counter_EndLine", Counter_ID, Store.Counter_EndLine(Counter_ID))
				Else
					Call ParaMESH_Main.CallWarning("00A04", "Counter[EndLine:ContainsKey]: " & Counter_ID)
					Exit Property
				End If
			End Set
		End Property
		''' <summary>
		''' Empties all eight counter tables at once.
		''' </summary>
		Public Shared Sub Clear()
			Store.Counter_FileID.Clear()
			Store.Counter_Collection.Clear()
			Store.Counter_Front.Clear()
			Store.Counter_PadLeft.Clear()
			Store.Counter_PadRight.Clear()
			Store.Counter_LastChar.Clear()
			Store.Counter_Tail.Clear()
			Store.Counter_EndLine.Clear()
		End Sub
		''' <summary>
		''' Creates a counter by writing empty strings, zero padding, a space LastChar and EndLine
		''' False into each of the eight tables.
		''' </summary>
		Public Shared Sub Append(ByVal Counter_ID As String)
			' Duplicate detection uses the Collection table; on a hit, warning 00A03 is raised and
			' nothing is written.
			If IsNothing(Store.Counter_Collection) = False Then If Store.Counter_Collection.ContainsKey(Counter_ID) Then Call ParaMESH_Main.CallWarning("00A03", "Counter[Append:ContainsKey]: " & Counter_ID) : Exit Sub
			Store.Counter_FileID(Counter_ID) = ""
			Store.Counter_Collection(Counter_ID) = ""
			Store.Counter_Front(Counter_ID) = ""
			Store.Counter_PadLeft(Counter_ID) = 0
			Store.Counter_PadRight(Counter_ID) = 0
			Store.Counter_LastChar(Counter_ID) = CChar(" ")
			Store.Counter_Tail(Counter_ID) = ""
			Store.Counter_EndLine(Counter_ID) = False
		End Sub
		''' <summary>
		''' Counts counters across every file, using the Collection table.
		''' </summary>
		Public Shared Function Count() As Integer
			Return Store.Counter_Collection.Count
		End Function
		Public Shared Function Keys() As Collections.ICollection
			Return Store.Counter_Collection.Keys
		End Function
		Public Shared Function ContainsKey(ByVal Counter_ID As String) As Boolean
			Return Store.Counter_Collection.ContainsKey(Counter_ID)
		End Function
	End Class
	''' <summary>
	''' Field records link to a file by FileID and to a parameter by ParameterID. They hold a Value
	''' and a BackupValue, several flags, and the same layout values as Counter; Field_ParameterID
	''' is the membership table.
	''' </summary>
	Public Class Field
		Public Shared Property FileID(ByVal Field_ID As String) As String
			Get
				If Store.Field_FileID.ContainsKey(Field_ID) = False Then Return ""
				If IsNothing(Store.Field_FileID(Field_ID)) = True Then Return ""
				Return Store.Field_FileID(Field_ID)
			End Get
			Set(ByVal Set_Value As String)
				If Store.Field_FileID.ContainsKey(Field_ID) Then
					Store.Field_FileID(Field_ID) = Set_Value
					If Setting.LogScript Then ParaMESH_Main.LogScript("Store.Field_FileID", Field_ID, Store.Field_FileID(Field_ID))
				Else
					Call ParaMESH_Main.CallWarning("00A04", "Field[FileID:ContainsKey]: " & Field_ID)
					Exit Property
				End If
			End Set
		End Property
		''' <summary>
		''' A field with no stored ParameterID resolves to its own ID, and Append stores the same.
		''' Example: a field appended as "depth" reports ParameterID "depth" until it is set
		''' otherwise, so a field and a parameter with the same ID pair up without an explicit link.
		''' </summary>
		Public Shared Property ParameterID(ByVal Field_ID As String) As String
			Get
				If Store.Field_ParameterID.ContainsKey(Field_ID) = False Then Return Field_ID
				If IsNothing(Store.Field_ParameterID(Field_ID)) = True Then Return Field_ID
				Return Store.Field_ParameterID(Field_ID)
			End Get
			Set(ByVal Set_Value As String)
				If Store.Field_ParameterID.ContainsKey(Field_ID) Then
					Store.Field_ParameterID(Field_ID) = Set_Value
					If Setting.LogScript Then ParaMESH_Main.LogScript("Store.Field_ParameterID", Field_ID, Store.Field_ParameterID(Field_ID))
				Else
					Call ParaMESH_Main.CallWarning("00A04", "Field[ParameterID:ContainsKey]: " & Field_ID)
					Exit Property
				End If
			End Set
		End Property
		''' <summary>
		''' Value and BackupValue are separate tables. Nothing here copies one into the other or
		''' sets Modified when Value changes; callers that need either must do it themselves.
		''' </summary>
		Public Shared Property Value(ByVal Field_ID As String) As String
			Get
				If Store.Field_Value.ContainsKey(Field_ID) = False Then Return ""
				If IsNothing(Store.Field_Value(Field_ID)) = True Then Return ""
				Return Store.Field_Value(Field_ID)
			End Get
			Set(ByVal Set_Value As String)
				If Store.Field_Value.ContainsKey(Field_ID) Then
					Store.Field_Value(Field_ID) = Set_Value
					If Setting.LogScript Then ParaMESH_Main.LogScript("Store.Field_Value", Field_ID, Store.Field_Value(Field_ID))
				Else
					Call ParaMESH_Main.CallWarning("00A04", "Field[Value:ContainsKey]: " & Field_ID)
					Exit Property
				End If
			End Set
		End Property
		Public Shared Property BackupValue(ByVal Field_ID As String) As String
			Get
				If Store.Field_BackupValue.ContainsKey(Field_ID) = False Then Return ""
				If IsNothing(Store.Field_BackupValue(Field_ID)) = True Then Return ""
				Return Store.Field_BackupValue(Field_ID)
			End Get
			Set(ByVal Set_Value As String)
				If Store.Field_BackupValue.ContainsKey(Field_ID) Then
					Store.Field_BackupValue(Field_ID) = Set_Value
					If Setting.LogScript Then ParaMESH_Main.LogScript("Store.Field_BackupValue", Field_ID, Store.Field_BackupValue(Field_ID))
				Else
					Call ParaMESH_Main.CallWarning("00A04", "Field[BackupValue:ContainsKey]: " & Field_ID)
					Exit Property
				End If
			End Set
		End Property
		''' <summary>
		''' Modified reads True for unknown IDs and starts True after Append, so a new field counts
		''' as modified until it is set False.
		''' </summary>
		Public Shared Property Modified(ByVal Field_ID As String) As Boolean
			Get
				If Store.Field_Modified.ContainsKey(Field_ID) = False Then Return True
				If IsNothing(Store.Field_Modified(Field_ID)) = True Then Return True
				Return Store.Field_Modified(Field_ID)
			End Get
			Set(ByVal Set_Value As Boolean)
				If Store.Field_Modified.ContainsKey(Field_ID) Then
					Store.Field_Modified(Field_ID) = Set_Value
					If Setting.LogScript Then ParaMESH_Main.LogScript("Store.Field_Modified", Field_ID, Store.Field_Modified(Field_ID))
				Else
					Call ParaMESH_Main.CallWarning("00A04", "Field[Modified:ContainsKey]: " & Field_ID)
					Exit Property
				End If
			End Set
		End Property
		''' <summary>
		''' Optimize defaults to False, both for unknown IDs and after Append.
		''' </summary>
		Public Shared Property Optimize(ByVal Field_ID As String) As Boolean
			Get
				If Store.Field_Optimize.ContainsKey(Field_ID) = False Then Return False
				If IsNothing(Store.Field_Optimize(Field_ID)) = True Then Return False
				Return Store.Field_Optimize(Field_ID)
			End Get
			Set(ByVal Set_Value As Boolean)
				If Store.Field_Optimize.ContainsKey(Field_ID) Then
					Store.Field_Optimize(Field_ID) = Set_Value
					If Setting.LogScript Then ParaMESH_Main.LogScript("Store.Field_Optimize", Field_ID, Store.Field_Optimize(Field_ID))
				Else
					Call ParaMESH_Main.CallWarning("00A04", "Field[Optimize:ContainsKey]: " & Field_ID)
					Exit Property
				End If
			End Set
		End Property
		''' <summary>
		''' Verify defaults to True for unknown IDs, as Append sets it.
		''' </summary>
		Public Shared Property Verify(ByVal Field_ID As String) As Boolean
			Get
				If Store.Field_Verify.ContainsKey(Field_ID) = False Then Return True
				If IsNothing(Store.Field_Verify(Field_ID)) = True Then Return True
				Return Store.Field_Verify(Field_ID)
			End Get
			Set(ByVal Set_Value As Boolean)
				If Store.Field_Verify.ContainsKey(Field_ID) Then
					Store.Field_Verify(Field_ID) = Set_Value
					If Setting.LogScript Then ParaMESH_Main.LogScript("Store.Field_Verify", Field_ID, Store.Field_Verify(Field_ID))
				Else
					Call ParaMESH_Main.CallWarning("00A04", "Field[Verify:ContainsKey]: " & Field_ID)
					Exit Property
				End If
			End Set
		End Property
		''' <summary>
		''' ShowWarn defaults to True, like Verify.
		''' </summary>
		Public Shared Property ShowWarn(ByVal Field_ID As String) As Boolean
			Get
				If Store.Field_ShowWarn.ContainsKey(Field_ID) = False Then Return True
				If IsNothing(Store.Field_ShowWarn(Field_ID)) = True Then Return True
				Return Store.Field_ShowWarn(Field_ID)
			End Get
			Set(ByVal Set_Value As Boolean)
				If Store.Field_ShowWarn.ContainsKey(Field_ID) Then
					Store.Field_ShowWarn(Field_ID) = Set_Value
					' Log entries for this property carry the label Store.Field_Warn, not the
					' table name Store.Field_ShowWarn, so search logs by that label.
					If Setting.LogScript Then ParaMESH_Main.LogScript("Store.Field_Warn", Field_ID, Store.Field_ShowWarn(Field_ID))
				Else
					Call ParaMESH_Main.CallWarning("00A04", "Field[ShowWarn:ContainsKey]: " & Field_ID)
					Exit Property
				End If
			End Set
		End Property
		''' <summary>
		''' Front defaults to the empty string, as in Counter; Tail below follows the same rule.
		''' </summary>
		Public Shared Property Front(ByVal Field_ID As String) As String
			Get
				If Store.Field_Front.ContainsKey(Field_ID) = False Then Return ""
				If IsNothing(Store.Field_Front(Field_ID)) = True Then Return ""
				Return Store.Field_Front(Field_ID)
			End Get
			Set(ByVal Set_Value As String)
				If Store.Field_Front.ContainsKey(Field_ID) Then
					Store.Field_Front(Field_ID) = Set_Value
					If Setting.LogScript Then ParaMESH_Main.LogScript("Store.Field_Front", Field_ID, Store.Field_Front(Field_ID))
				Else
					Call ParaMESH_Main.CallWarning("00A04", "Field[Front:ContainsKey]: " & Field_ID)
					Exit Property
				End If
			End Set
		End Property
		''' <summary>
		''' PadLeft floors negative stored values at 0 on read, as in Counter; the setter keeps
		''' whatever it is given.
		''' </summary>
		Public Shared Property PadLeft(ByVal Field_ID As String) As Integer
			Get
				If Store.Field_PadLeft.ContainsKey(Field_ID) = False Then Return 0
				If IsNothing(Store.Field_PadLeft(Field_ID)) = True Then Return 0
				If Store.Field_PadLeft(Field_ID) < 0 Then Return 0
				Return Store.Field_PadLeft(Field_ID)
			End Get
			Set(ByVal Set_Value As Integer)
				If Store.Field_PadLeft.ContainsKey(Field_ID) Then
					Store.Field_PadLeft(Field_ID) = Set_Value
					If Setting.LogScript Then ParaMESH_Main.LogScript("Store.Field_PadLeft", Field_ID, Store.Field_PadLeft(Field_ID))
				Else
					Call ParaMESH_Main.CallWarning("00A04", "Field[PadLeft:ContainsKey]: " & Field_ID)
					Exit Property
				End If
			End Set
		End Property
		''' <summary>
		''' PadRight uses the same floor of 0.
		''' </summary>
		Public Shared Property PadRight(ByVal Field_ID As String) As Integer
			Get
				If Store.Field_PadRight.ContainsKey(Field_ID) = False Then Return 0
				If IsNothing(Store.Field_PadRight(Field_ID)) = True Then Return 0
				If Store.Field_PadRight(Field_ID) < 0 Then Return 0
				Return Store.Field_PadRight(Field_ID)
			End Get
			Set(ByVal Set_Value As Integer)
				If Store.Field_PadRight.ContainsKey(Field_ID) Then
					Store.Field_PadRight(Field_ID) = Set_Value
					If Setting.LogScript Then ParaMESH_Main.LogScript("Store.Field_PadRight", Field_ID, Store.Field_PadRight(Field_ID))
				Else
					Call ParaMESH_Main.CallWarning("00A04", "Field[PadRight:ContainsKey]: " & Field_ID)
					Exit Property
				End If
			End Set
		End Property
		''' <summary>
		''' LastChar falls back to a space character for unknown IDs or a stored Nothing.
		''' </summary>
		Public Shared Property LastChar(ByVal Field_ID As String) As Char
			Get
				If Store.Field_LastChar.ContainsKey(Field_ID) = False Then Return CChar(" ")
				If IsNothing(Store.Field_LastChar(Field_ID)) = True Then Return CChar(" ")
				Return Store.Field_LastChar(Field_ID)
			End Get
			Set(ByVal Set_Value As Char)
				If Store.Field_LastChar.ContainsKey(Field_ID) Then
					Store.Field_LastChar(Field_ID) = Set_Value
					If Setting.LogScript Then ParaMESH_Main.LogScript("Store.Field_LastChar", Field_ID, Store.Field_LastChar(Field_ID))
				Else
					Call ParaMESH_Main.CallWarning("00A04", "Field[LastChar:ContainsKey]: " & Field_ID)
					Exit Property
				End If
			End Set
		End Property
		Public Shared Property Tail(ByVal Field_ID As String) As String
			Get
				If Store.Field_Tail.ContainsKey(Field_ID) = False Then Return ""
				If IsNothing(Store.Field_Tail(Field_ID)) = True Then Return ""
				Return Store.Field_Tail(Field_ID)
			End Get
			Set(ByVal Set_Value As String)
				If Store.Field_Tail.ContainsKey(Field_ID) Then
					Store.Field_Tail(Field_ID) = Set_Value
					If Setting.LogScript Then ParaMESH_Main.LogScript("Store.Field_Tail", Field_ID, Store.Field_Tail(Field_ID))
				Else
					Call ParaMESH_Main.CallWarning("00A04", "Field[Tail:ContainsKey]: " & Field_ID)
					Exit Property
				End If
			End Set
		End Property
		''' <summary>
		''' EndLine reads False unless set.
		''' </summary>
		Public Shared Property EndLine(ByVal Field_ID As String) As Boolean
			Get
				If Store.Field_EndLine.ContainsKey(Field_ID) = False Then Return False
				If IsNothing(Store.Field_EndLine(Field_ID)) = True Then Return False
				Return Store.Field_EndLine(Field_ID)
			End Get
			Set(ByVal Set_Value As Boolean)
				If Store.Field_EndLine.ContainsKey(Field_ID) Then
					Store.Field_EndLine(Field_ID) = Set_Value
					If Setting.LogScript Then ParaMESH_Main.LogScript("Store.Field_EndLine", Field_ID, Store.Field_EndLine(Field_ID))
				Else
					Call ParaMESH_Main.CallWarning("00A04", "Field[EndLine:ContainsKey]: " & Field_ID)
					Exit Property
				End If
			End Set
		End Property
		''' <summary>
		''' Empties all fourteen field tables; the parameters and files they point to are
		''' unaffected.
		''' </summary>
		Public Shared Sub Clear()
			Store.Field_FileID.Clear()
			Store.Field_ParameterID.Clear()
			Store.Field_Value.Clear()
			Store.Field_BackupValue.Clear()
			Store.Field_Modified.Clear()
			Store.Field_Optimize.Clear()
			Store.Field_Verify.Clear()
			Store.Field_ShowWarn.Clear()
			Store.Field_Front.Clear()
			Store.Field_PadLeft.Clear()
			Store.Field_PadRight.Clear()
			Store.Field_LastChar.Clear()
			Store.Field_Tail.Clear()
			Store.Field_EndLine.Clear()
		End Sub
		''' <summary>
		''' Creates a field with defaults in each of the fourteen tables. Afterwards, set FileID,
		''' and also ParameterID when the parameter's ID differs from the field's.
		''' </summary>
		Public Shared Sub Append(ByVal Field_ID As String)
			' The duplicate check uses the ParameterID table; a hit raises warning 00A03 and exits
			' before any write.
			If IsNothing(Store.Field_ParameterID) = False Then If Store.Field_ParameterID.ContainsKey(Field_ID) Then Call ParaMESH_Main.CallWarning("00A03", "Field[Append:ContainsKey]: " & Field_ID) : Exit Sub
			Store.Field_FileID(Field_ID) = ""
			' ParameterID starts as the field's own ID, the same fallback the getter uses.
			Store.Field_ParameterID(Field_ID) = Field_ID
			Store.Field_Value(Field_ID) = ""
			Store.Field_BackupValue(Field_ID) = ""
			Store.Field_Modified(Field_ID) = True
			Store.Field_Optimize(Field_ID) = False
			Store.Field_Verify(Field_ID) = True
			Store.Field_ShowWarn(Field_ID) = True
			Store.Field_Front(Field_ID) = ""
			Store.Field_PadLeft(Field_ID) = 0
			Store.Field_PadRight(Field_ID) = 0
			Store.Field_LastChar(Field_ID) = CChar(" ")
			Store.Field_Tail(Field_ID) = ""
			Store.Field_EndLine(Field_ID) = False
		End Sub
		''' <summary>
		''' Counts all fields across all files, using the ParameterID table.
		''' </summary>
		Public Shared Function Count() As Integer
			Return Store.Field_ParameterID.Count
		End Function
		Public Shared Function Keys() As Collections.ICollection
			Return Store.Field_ParameterID.Keys
		End Function
		Public Shared Function ContainsKey(ByVal Field_ID As String) As Boolean
			Return Store.Field_ParameterID.ContainsKey(Field_ID)
		End Function
	End Class
End Class
