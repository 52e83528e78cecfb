Imports System.IO

Public Class IO
	''' <summary>
	''' Each message goes into its own one-entry SortedList. The same ID can therefore appear many
	''' times in Obj_Message without a duplicate-key error.
	''' </summary>
	Sub SaveMessage(ByVal Obj_ID As String, ByVal Obj_Detail As String, ByRef Obj_Message As List(Of SortedList))
		'-------------------------------------------------------------------------------
		' Purpose:	Communicates to the program a message from the actual file read/write.
		'			Note that this doesn't use the MessageID/MessageText system employed
		'			by the actual program; rather it is simplified (?) to a single set
		'			thanks to this part being transparent to the end user.
		' Inputs:	Obj_ID				Object description (key code...)
		'			Obj_Detail			Object ID (related to Obj_ID)
		'			Obj_Message			Message list
		'-------------------------------------------------------------------------------

		Dim tmp As New SortedList

		' Add the message to the message list
		tmp.Add(Obj_ID, Obj_Detail)
		Obj_Message.Add(tmp)
	End Sub

	''' <summary>
	''' Each default is read under the same key SaveValue writes. DefaultValue must therefore hold
	''' all six SOIL_DEPTH keys for this File_ID, or KeyNotFoundException is raised. No message is
	''' ever added, so the returned list is always empty.
	''' </summary>
	Function Start( _
	 ByVal File_ID As String, _
	 ByRef ParameterID As Dictionary(Of String, String), _
	 ByRef Value As Dictionary(Of String, String), _
	 ByRef BackupValue As Dictionary(Of String, String), _
	 ByRef Modified As Dictionary(Of String, Boolean), _
	 ByRef Optimize As Dictionary(Of String, Boolean), _
	 ByRef Verify As Dictionary(Of String, Boolean), _
	 ByRef ShowWarn As Dictionary(Of String, Boolean), _
	 ByVal DefaultValue As Dictionary(Of String, String)) _
	 As List(Of SortedList)
		'-------------------------------------------------------------------------------
		' Purpose:	Associates default values and parameter IDs with variable names to
		'			initialize a model parameter file.
		' Inputs:	File_ID				File name
		'			ParameterID			List of (File:Object) IDs and Names
		'			Value				List of (ID:Object) IDs and Values
		'			BackupValue			List of (ID:Object) IDs and Backup Values
		'			Modified			List of (ID:Object) IDs and Modified Status
		'			Optimize			List of (ID:Object) IDs and Optimize Status
		'			Verify				List of (ID:Object) IDs and Verify Status
		'			ShowWarn			List of (ID:Object) IDs and Show Warn Status
		'			DefaultValue		Default value information
		' Returns:	Obj_Message			Message list, if emitted
		'-------------------------------------------------------------------------------

		Dim Obj_Message As New List(Of SortedList)

		' Import default values
		SaveValue(File_ID, "SOIL_DEPTH1", DefaultValue(BuildKey(File_ID, "SOIL_DEPTH1")), ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn)
		SaveValue(File_ID, "SOIL_DEPTH2", DefaultValue(BuildKey(File_ID, "SOIL_DEPTH2")), ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn)
		SaveValue(File_ID, "SOIL_DEPTH3", DefaultValue(BuildKey(File_ID, "SOIL_DEPTH3")), ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn)
		SaveValue(File_ID, "SOIL_DEPTH4", DefaultValue(BuildKey(File_ID, "SOIL_DEPTH4")), ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn)
		SaveValue(File_ID, "SOIL_DEPTH5", DefaultValue(BuildKey(File_ID, "SOIL_DEPTH5")), ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn)
		SaveValue(File_ID, "SOIL_DEPTH6", DefaultValue(BuildKey(File_ID, "SOIL_DEPTH6")), ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn)

		Return Obj_Message
	End Function
	''' <summary>
	''' The ID and any [count:field] suffix are always inserted before the last character of
	''' File_ID, so that character stays at the end of the key. For example, File_ID "F]" with
	''' Obj_ID "SOIL_DEPTH1" gives "F;SOIL_DEPTH1]". With Obj_Count 0 and Obj_Field 1 it gives
	''' "F;SOIL_DEPTH1[1:2]]". An empty File_ID makes Insert throw ArgumentOutOfRangeException.
	''' </summary>
	Function BuildKey( _
	 ByVal File_ID As String, _
	 ByVal Obj_ID As String, _
	 Optional ByVal Obj_Count As Integer = -1, _
	 Optional ByVal Obj_Field As Integer = -1) _
	 As String
		'-------------------------------------------------------------------------------
		' Purpose:	Constructs a "key" based on the file name and the object ID that
		'			has a standard format and can be recovered for reading purposes.
		'			The format is (file);(ID)[a:b], meaning the following object:
		'				* In the input file (file name without the extension)
		'				* Has the object ID (ID)
		'				* Appearing a + 1th time (a) in the input file.  A value of
		'				  -1 indicates the object can appear only once in the file.
		'				* A field value of b + 1 (where b) because output files may
		'					contain multiple variables with the same ID, but in
		'					different locations.
		' Inputs:	File_ID				File name
		'			Obj_ID				Object ID
		'			Obj_Count			Object number (base 0)
		'			Obj_Field			Object field, if applicable (base 0)
		' Returns:	TMP					"Key" for the object in the specified file
		'-------------------------------------------------------------------------------

		Dim TMP As String

		' Build key
		TMP = File_ID.Insert(File_ID.Length - 1, ";" & Obj_ID)

		' A field is written only together with a count. An Obj_Field given while Obj_Count is
		' left at -1 is ignored, so such a call shares the key of the plain ID.
		If Obj_Count > -1 And Obj_Field > -1 Then
			' If the object can appear multiple times and has a field, then add the object number and field number
			'  NOTE: Plus one stores the value it in base 1 rather than base 0
			TMP = TMP.Insert(TMP.Length - 1, "[" & CStr(Obj_Count + 1) & ":" & CStr(Obj_Field + 1) & "]")
		ElseIf Obj_Count > -1 Then
			' If the object can appear multiple times, then add the object number
			TMP = TMP.Insert(TMP.Length - 1, "[" & CStr(Obj_Count + 1) & "]")
		End If

		Return TMP
	End Function
	''' <summary>
	''' Stores the same value as both Value and BackupValue, under one key built from File_ID,
	''' Obj_ID, count and field.
	''' </summary>
	Sub SaveValue( _
	 ByVal File_ID As String, _
	 ByVal Obj_ID As String, _
	 ByVal Obj_Value As String, _
	 ByRef ParameterID As Dictionary(Of String, String), _
	 ByRef Value As Dictionary(Of String, String), _
	 ByRef BackupValue As Dictionary(Of String, String), _
	 ByRef Modified As Dictionary(Of String, Boolean), _
	 ByRef Optimize As Dictionary(Of String, Boolean), _
	 ByRef Verify As Dictionary(Of String, Boolean), _
	 ByRef ShowWarn As Dictionary(Of String, Boolean), _
	 Optional ByVal Obj_Count As Integer = -1, _
	 Optional ByVal Obj_Field As Integer = -1)
		'-------------------------------------------------------------------------------
		' Purpose:	Sets an ID, value, and backup value for the current parameter
		'			using the currently existing name for the variable.
		' Inputs:	File_ID				File name
		'			Obj_ID				Object ID
		'			Obj_Value			Object value
		'			Obj_Count			Optional object count
		'			Obj_Field			Optional object field
		'			ParameterID			List of (File:Object) IDs and Names
		'			Value				List of (ID:Object) IDs and Values
		'			BackupValue			List of (ID:Object) IDs and Backup Values
		'			Modified			List of (ID:Object) IDs and Modified Status
		'			Optimize			List of (ID:Object) IDs and Optimize Status
		'			Verify				List of (ID:Object) IDs and Verify Status
		'			ShowWarn			List of (ID:Object) IDs and Show Warn Status
		'-------------------------------------------------------------------------------

		ParameterID(BuildKey(File_ID, Obj_ID, Obj_Count, Obj_Field)) = File_ID.Insert(File_ID.Length - 1, ";" & Obj_ID)
		' Indexer assignment adds or overwrites, so saving an existing key replaces its value and
		' its backup. ParameterID keeps the key without the [count:field] suffix. Every save,
		' whether from Read or Start, sets all four flags True.
		Value(BuildKey(File_ID, Obj_ID, Obj_Count, Obj_Field)) = Obj_Value
		BackupValue(BuildKey(File_ID, Obj_ID, Obj_Count, Obj_Field)) = Obj_Value
		Modified(BuildKey(File_ID, Obj_ID, Obj_Count, Obj_Field)) = True
		Optimize(BuildKey(File_ID, Obj_ID, Obj_Count, Obj_Field)) = True
		Verify(BuildKey(File_ID, Obj_ID, Obj_Count, Obj_Field)) = True
		ShowWarn(BuildKey(File_ID, Obj_ID, Obj_Count, Obj_Field)) = True
	End Sub
	''' <summary>
	''' The form is returned unshown. Box_Choose, Box_Message and Opt_RemoveAll carry Name values so
	''' a caller can find them by name. Opt_RemoveAll starts hidden, and Box_Choose starts with no
	''' items.
	''' </summary>
	Function ShowChoose() As Form
		'-------------------------------------------------------------------------------
		' Purpose:	Returns a generic form used to ask the end user if certain bounds
		'			should be removed; it is resized based on its controls.
		' Returns:	tmpForm				Form result
		'-------------------------------------------------------------------------------

		Dim tmpForm As New Form
		Dim Box_Choose As ComboBox
		Dim Box_Message As Label
		Dim Cmd_Continue As Button
		Dim Lbl_Continue As Label
		Dim Opt_RemoveAll As CheckBox
		Dim Container As SplitContainer
		Dim Cmd_Panel As TableLayoutPanel, Top_Panel As TableLayoutPanel

		With tmpForm
			' Bottom section -- message
			Lbl_Continue = New Label
			With Lbl_Continue
				.Dock = DockStyle.Fill
				.Text = "Click Continue to close this dialog."
				.TextAlign = ContentAlignment.MiddleLeft
			End With

			' Bottom section -- button
			Cmd_Continue = New Button
			With Cmd_Continue
				.Dock = DockStyle.Fill
				.Text = "Continue"
				' On_Click and On_Remove end the top-level form through its DialogResult rather than
				' closing it. The controls and their state therefore stay readable afterwards.
				AddHandler .Click, AddressOf On_Click
			End With

			' Bottom section -- remove option
			Opt_RemoveAll = New CheckBox
			With Opt_RemoveAll
				' Button appearance makes the check box look like a toggle button beside Continue.
				.Appearance = Appearance.Button
				.Dock = DockStyle.Fill
				.Name = "Opt_RemoveAll"
				.Text = "Remove All"
				.TextAlign = ContentAlignment.MiddleCenter
				.Visible = False
				AddHandler .Click, AddressOf On_Remove
			End With

			' Top section -- choice
			Box_Choose = New ComboBox
			With Box_Choose
				.AutoCompleteMode = AutoCompleteMode.SuggestAppend
				.AutoCompleteSource = AutoCompleteSource.ListItems
				.Dock = DockStyle.Fill
				.FormattingEnabled = True
				.Name = "Box_Choose"
			End With

			' Top section -- message
			Box_Message = New Label
			With Box_Message
				.Dock = DockStyle.Fill
				.Name = "Box_Message"
			End With

			' Top section -- filler
			Top_Panel = New TableLayoutPanel
			With Top_Panel
				' Box_Message spans all three columns of row 0, which is 32 px high. Box_Choose
				' sits in column 1 of row 2 (23 px), between a 170 px indent and a 20 px right
				' margin. A 3 px gap row lies above it.
				.SetColumnSpan(Box_Message, 3)
				.ColumnCount = 3
				With .ColumnStyles
					.Add(New ColumnStyle(SizeType.Absolute, 170.0F))
					.Add(New ColumnStyle(SizeType.Percent, 100.0F))
					.Add(New ColumnStyle(SizeType.Absolute, 20.0F))
				End With
				With .Controls
					.Add(Box_Message, 0, 0)
					.Add(Box_Choose, 1, 2)
				End With
				.Dock = DockStyle.Fill
				.Name = "Top_Panel"
				.RowCount = 4
				With .RowStyles
					.Add(New RowStyle(SizeType.Absolute, 32.0F))
					.Add(New RowStyle(SizeType.Absolute, 3.0F))
					.Add(New RowStyle(SizeType.Absolute, 23.0F))
					.Add(New RowStyle(SizeType.Percent, 100.0F))
				End With
			End With

			' Bottom section -- button panel
			Cmd_Panel = New TableLayoutPanel
			With Cmd_Panel
				.ColumnCount = 3
				With .ColumnStyles
					' The label column takes the remaining width. Remove All and Continue each get
					' a fixed 100 px.
					.Add(New ColumnStyle(SizeType.Percent, 100.0F))
					.Add(New ColumnStyle(SizeType.Absolute, 100.0F))
					.Add(New ColumnStyle(SizeType.Absolute, 100.0F))
				End With
				With .Controls
					.Add(Lbl_Continue, 0, 0)
					.Add(Opt_RemoveAll, 1, 0)
					.Add(Cmd_Continue, 2, 0)
				End With
				.Dock = DockStyle.Fill
				.Name = "Cmd_Panel"
				.RowCount = 1
				.RowStyles.Add(New RowStyle(SizeType.Percent, 100.0F))
			End With

			' Enclosing container for form
			Container = New SplitContainer
			With Container
				.BackColor = SystemColors.Control
				.Dock = DockStyle.Fill
				' Panel2 is fixed, so the button strip keeps its height and Panel1 absorbs any
				' size change. IsSplitterFixed stops the user dragging the divider.
				.FixedPanel = FixedPanel.Panel2
				.IsSplitterFixed = True
				.Name = "Container"
				.Orientation = Orientation.Horizontal

				' Top section
				With .Panel1
					.BackColor = SystemColors.Window
					.Controls.Add(Top_Panel)
					.Padding = New Padding(5, 9, 5, 8)
				End With

				' Bottom section
				With .Panel2
					.BackColor = SystemColors.Control
					.Controls.Add(Cmd_Panel)
					.Padding = New Padding(5)
				End With

				' Panel 2 minimum height and splitter
				.Panel2MinSize = 40
				.SplitterDistance = 85
				.SplitterWidth = 2
			End With

			.Controls.Add(Container)

			' Form parameters
			.FormBorderStyle = FormBorderStyle.FixedSingle
			.MaximizeBox = False
			.MinimizeBox = False
			.Text = "ParaMESH"
			.ShowInTaskbar = False
			.Size = New Size(520, 153)
			.SizeGripStyle = SizeGripStyle.Hide
			.StartPosition = FormStartPosition.CenterScreen
		End With

		Return tmpForm
	End Function
	Function MoveBound( _
	 ByVal File_ID As String, _
	 ByVal Obj_Key As String, _
	 ByRef ParameterID As Dictionary(Of String, String), _
	 ByRef Value As Dictionary(Of String, String), _
	 ByRef BackupValue As Dictionary(Of String, String), _
	 ByRef Modified As Dictionary(Of String, Boolean), _
	 ByRef Optimize As Dictionary(Of String, Boolean), _
	 ByRef Verify As Dictionary(Of String, Boolean), _
	 ByRef ShowWarn As Dictionary(Of String, Boolean), _
	 ByVal Name As Dictionary(Of String, String), _
	 ByVal DefaultValue As Dictionary(Of String, String), _
	 ByVal Source As Integer, _
	 ByVal Target As Integer) _
	 As List(Of SortedList)
		'-------------------------------------------------------------------------------
		' Purpose:	Shrinks Report-able bounds in the case that a bound has been
		'			moved to a new location (e.g. the mesh is modified such that a
		'			bound is moved).
		' Inputs:	File_ID				File name
		'			Obj_Key				Object key
		'			ParameterID			List of (File:Object) IDs and Names
		'			Value				List of (ID:Object) IDs and Values
		'			BackupValue			List of (ID:Object) IDs and Backup Values
		'			Modified			List of (ID:Object) IDs and Modified Status
		'			Optimize			List of (ID:Object) IDs and Optimize Status
		'			Verify				List of (ID:Object) IDs and Verify Status
		'			ShowWarn			List of (ID:Object) IDs and Show Warn Status
		'			Name				Variable name information
		'			DefaultValue		Default value information
		'			Source				Source location (object number, base 0)
		'			Target				Target location (object number, base 0)
		' Returns:	Obj_Message			Message list, if emitted
		'-------------------------------------------------------------------------------

		Dim i As Integer
		Dim TXTValue As New Dictionary(Of String, String)		' Temporary value dictionary
		Dim TXTName As New Dictionary(Of String, String)		' Temporary name dictionary
		Dim Obj_Message As New List(Of SortedList)				' Message list
		Dim TMP_ID As String, TMP_A As String, TMP_B As String
		Dim Obj_Remain As Integer

		Obj_Remain = -1
		i = 0

		' Convert value/name dictionaries to a temporary dictionary
		For Each TMP_A In Value.Keys
			' As in Write, two matching keys that reduce to the same text make Add throw
			' ArgumentException.
			If TMP_A.Contains(File_ID.Substring(0, File_ID.Length - 1)) Then
				TXTValue.Add(ReturnKey(File_ID, TMP_A), Value(TMP_A))
			End If
		Next
		For Each TMP_B In Name.Keys
			If TMP_B.Contains(File_ID.Substring(0, File_ID.Length - 1)) Then
				TXTName.Add(ReturnKey(File_ID, TMP_B), Name(TMP_B))
			End If
		Next

		' Strip the stop marker from the key
		TMP_ID = Obj_Key
		' When ":STOP" appears anywhere, everything from the last ":" is removed. For example,
		' "X[1:2]:STOP" becomes "X[1:2]".
		With TMP_ID
			If .Contains(":STOP") Then
				TMP_ID = .Remove(.LastIndexOf(":"))
			End If
		End With

		Select Case TMP_ID
			Case Else
				SaveMessage("00A27", "ID: " & Obj_Key, Obj_Message)
		End Select

		Return Obj_Message
	End Function
	''' <summary>
	''' Each dictionary is checked on its own. A key present in only some of them is removed from
	''' those, and the rest are skipped without error.
	''' </summary>
	Sub RemoveValue( _
	 ByVal File_ID As String, _
	 ByVal Obj_ID As String, _
	 ByRef ParameterID As Dictionary(Of String, String), _
	 ByRef Value As Dictionary(Of String, String), _
	 ByRef BackupValue As Dictionary(Of String, String), _
	 ByRef Modified As Dictionary(Of String, Boolean), _
	 ByRef Optimize As Dictionary(Of String, Boolean), _
	 ByRef Verify As Dictionary(Of String, Boolean), _
	 ByRef ShowWarn As Dictionary(Of String, Boolean), _
	 Optional ByVal Obj_Count As Integer = -1, _
	 Optional ByVal Obj_Field As Integer = -1)
		'-------------------------------------------------------------------------------
		' Purpose:	Removes a value from the set of values used in this file (e.g.
		'			this is used in the case when bounds are moved.
		' Inputs:	File_ID				File name
		'			Obj_ID				Object ID
		'			ParameterID			List of (File:Object) IDs and Names
		'			Value				List of (ID:Object) IDs and Values
		'			BackupValue			List of (ID:Object) IDs and Backup Values
		'			Modified			List of (ID:Object) IDs and Modified Status
		'			Optimize			List of (ID:Object) IDs and Optimize Status
		'			Verify				List of (ID:Object) IDs and Verify Status
		'			ShowWarn			List of (ID:Object) IDs and Show Warn Status
		'			Obj_Count			Optional object count
		'			Obj_Field			Optional object field
		'-------------------------------------------------------------------------------

		Dim TXTKey As String

		' Build Key
		TXTKey = BuildKey(File_ID, Obj_ID, Obj_Count, Obj_Field)

		' Check dictionary for file information
		If ParameterID.ContainsKey(TXTKey) = True Then ParameterID.Remove(TXTKey)
		If Value.ContainsKey(TXTKey) = True Then Value.Remove(TXTKey)
		If BackupValue.ContainsKey(TXTKey) = True Then BackupValue.Remove(TXTKey)
		If Modified.ContainsKey(TXTKey) = True Then Modified.Remove(TXTKey)
		If Optimize.ContainsKey(TXTKey) = True Then Optimize.Remove(TXTKey)
		If Verify.ContainsKey(TXTKey) = True Then Verify.Remove(TXTKey)
		If ShowWarn.ContainsKey(TXTKey) = True Then ShowWarn.Remove(TXTKey)
	End Sub
	Function RemoveBound( _
	 ByVal File_ID As String, _
	 ByVal Obj_Key As String, _
	 ByRef ParameterID As Dictionary(Of String, String), _
	 ByRef Value As Dictionary(Of String, String), _
	 ByRef BackupValue As Dictionary(Of String, String), _
	 ByRef Modified As Dictionary(Of String, Boolean), _
	 ByRef Optimize As Dictionary(Of String, Boolean), _
	 ByRef Verify As Dictionary(Of String, Boolean), _
	 ByRef ShowWarn As Dictionary(Of String, Boolean), _
	 ByVal Name As Dictionary(Of String, String), _
	 ByVal DefaultValue As Dictionary(Of String, String), _
	 ByVal Obj_Remove As Integer) _
	 As List(Of SortedList)
		'-------------------------------------------------------------------------------
		' Purpose:	Shrinks Report-able bounds in the case that they are removed.
		' Inputs:	File_ID				File name
		'			Obj_Key				Object key
		'			ParameterID			List of (File:Object) IDs and Names
		'			Value				List of (ID:Object) IDs and Values
		'			BackupValue			List of (ID:Object) IDs and Backup Values
		'			Modified			List of (ID:Object) IDs and Modified Status
		'			Optimize			List of (ID:Object) IDs and Optimize Status
		'			Verify				List of (ID:Object) IDs and Verify Status
		'			ShowWarn			List of (ID:Object) IDs and Show Warn Status
		'			Name				Variable name information
		'			DefaultValue		Default value information
		'			Obj_Remove			Location to remove (object number, base 0)
		' Returns:	Obj_Message			Message list, if emitted
		'-------------------------------------------------------------------------------

		Dim i As Integer
		Dim TXTValue As New Dictionary(Of String, String)		' Temporary value dictionary
		Dim TXTName As New Dictionary(Of String, String)		' Temporary name dictionary
		Dim Obj_Message As New List(Of SortedList)				' Message list
		Dim TMP_ID As String, TMP_A As String, TMP_B As String

		i = 0

		' Convert value/name dictionaries to a temporary dictionary
		For Each TMP_A In Value.Keys
			' As in Write, two matching keys that reduce to the same text make Add throw
			' ArgumentException.
			If TMP_A.Contains(File_ID.Substring(0, File_ID.Length - 1)) Then
				TXTValue.Add(ReturnKey(File_ID, TMP_A), Value(TMP_A))
			End If
		Next
		For Each TMP_B In Name.Keys
			If TMP_B.Contains(File_ID.Substring(0, File_ID.Length - 1)) Then
				TXTName.Add(ReturnKey(File_ID, TMP_B), Name(TMP_B))
			End If
		Next

		' Strip the stop marker from the key
		TMP_ID = Obj_Key
		' When ":STOP" appears anywhere, everything from the last ":" is removed. For example,
		' "X[1:2]:STOP" becomes "X[1:2]".
		With TMP_ID
			If .Contains(":STOP") Then
				TMP_ID = .Remove(.LastIndexOf(":"))
			End If
		End With

		Select Case TMP_ID
		End Select

		Return Obj_Message
	End Function
	Sub On_Click(ByVal sender As Object, ByVal e As EventArgs)
		'-------------------------------------------------------------------------------
		' Purpose:	Handles a click of the button on the generic form; closes the form.
		' Inputs:	Sender				Sender of event
		'			e					Event
		'-------------------------------------------------------------------------------

		CType(CType(sender, Control).TopLevelControl, Form).DialogResult = DialogResult.OK
	End Sub
	Sub On_Remove(ByVal sender As Object, ByVal e As EventArgs)
		'-------------------------------------------------------------------------------
		' Purpose:	Handles a click of the remove button.
		' Inputs:	Sender				Sender of event
		'			e					Event
		'-------------------------------------------------------------------------------

		If TypeOf sender Is CheckBox Then
			' By the time Click fires, the check box has already toggled itself. Setting Checked
			' explicitly means it ends True only after a Yes answer, and a No answer reverts it.
			' Senders that are not check boxes are ignored.
			If MsgBox("The bounds cannot be recovered once they are removed.  Do you wish to continue?", MsgBoxStyle.YesNo, "ParaMESH") = MsgBoxResult.Yes Then
				With CType(sender, CheckBox)
					.Checked = True
					CType(.TopLevelControl, Form).DialogResult = DialogResult.OK
				End With
			Else
				CType(sender, CheckBox).Checked = False
			End If
		End If
	End Sub
	Function ReturnKey(ByVal File_ID As String, ByRef Obj_ID As String) As String
		'-------------------------------------------------------------------------------
		' Purpose:	Returns the text for which a dictionary reference can be
		'			obtained; e.g. (file);(ID)[a:b] -> (ID)[a:b].
		' Inputs:	File_ID				File name
		'			Obj_ID				Object ID to edit
		' Returns:	Edited Obj_ID
		'-------------------------------------------------------------------------------

		If Obj_ID.Contains(";") And Obj_ID.Contains("]") Then
			' The result is the text between the first ";" and the last "]". So "F;SOIL_DEPTH1]"
			' gives "SOIL_DEPTH1" and "F;SOIL_DEPTH1[1:2]]" gives "SOIL_DEPTH1[1:2]". The bare IDs
			' that Write looks up depend on this. If the first ";" lies after the last "]", the
			' length is negative and Substring throws.
			Return Obj_ID.Substring(Obj_ID.IndexOf(";") + 1, Obj_ID.LastIndexOf("]") - (Obj_ID.IndexOf(";") + 1))
		Else
			Return Obj_ID
		End If
	End Function
	Function Read( _
	 ByVal File_ID As String, _
	 ByVal Path As String, _
	 ByRef ParameterID As Dictionary(Of String, String), _
	 ByRef Value As Dictionary(Of String, String), _
	 ByRef BackupValue As Dictionary(Of String, String), _
	 ByRef Modified As Dictionary(Of String, Boolean), _
	 ByRef Optimize As Dictionary(Of String, Boolean), _
	 ByRef Verify As Dictionary(Of String, Boolean), _
	 ByRef ShowWarn As Dictionary(Of String, Boolean)) _
	 As List(Of SortedList)
		'-------------------------------------------------------------------------------
		' Purpose:	Read the given file and save it to the given dictionaries.
		' Inputs:	File_ID				File name
		'			Path				File path
		'			ParameterID			(File:Object) ID dictionary
		'			Value				Value dictionary
		'			BackupValue			Backup value dictionary
		'			Modified			Modified status dictionary
		'			Optimize			Optimize status dictionary
		'			Verify				Verify status dictionary
		'			ShowWarn			ShowWarn status dictionary
		' Returns:	Obj_Message			Message list, if emitted
		'-------------------------------------------------------------------------------

		Dim objReader As StreamReader = Nothing
		Dim arrText As New ArrayList()
		Dim Obj_Message As New List(Of SortedList)

		' Verify that the file path exists
		If (Not System.IO.File.Exists(Path)) Then
			SaveMessage("00A09", "Path: " & Path, Obj_Message)
		Else

			' Open the file to read from
			Try
				' Read contents of the file
				objReader = New StreamReader(Path)
				With objReader
					Do While .Peek() > -1
						' Padding each line to 72 characters lets Substring(0, 10) below succeed
						' on short or blank lines. Only columns 1 to 10 of the first six lines are
						' used; later lines are ignored.
						arrText.Add(.ReadLine().PadRight(72))
					Loop
					.Close()
				End With
			Catch ex As Exception
				SaveMessage("00A18", "Path: " & Path, Obj_Message)
			Finally
				If Not IsNothing(objReader) Then objReader.Close()
			End Try
		End If

		If arrText.Count < 1 Then
			' If the text is empty then the file does not contain useable data
			SaveMessage("00A17", "Path: " & Path, Obj_Message)
		End If

		' A missing file adds both 00A09 and 00A17, because arrText stays empty. A failure while
		' reading adds 00A18. Any message skips the assignments and leaves the dictionaries
		' untouched.
		If Obj_Message.Count = 0 Then
			' Assign pieces to value
			Try
				' If the file has fewer than six lines, Item throws for the missing ones and the
				' Catch stores an empty value. This way all six keys exist after any read that
				' reaches this point.
				SaveValue(File_ID, "SOIL_DEPTH1", arrText.Item(0).ToString.Substring(0, 10).Trim, ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn)
			Catch ex As Exception
				SaveValue(File_ID, "SOIL_DEPTH1", "", ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn)
			End Try
			Try
				SaveValue(File_ID, "SOIL_DEPTH2", arrText.Item(1).ToString.Substring(0, 10).Trim, ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn)
			Catch ex As Exception
				SaveValue(File_ID, "SOIL_DEPTH2", "", ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn)
			End Try
			Try
				SaveValue(File_ID, "SOIL_DEPTH3", arrText.Item(2).ToString.Substring(0, 10).Trim, ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn)
			Catch ex As Exception
				SaveValue(File_ID, "SOIL_DEPTH3", "", ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn)
			End Try
			Try
				SaveValue(File_ID, "SOIL_DEPTH4", arrText.Item(3).ToString.Substring(0, 10).Trim, ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn)
			Catch ex As Exception
				SaveValue(File_ID, "SOIL_DEPTH4", "", ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn)
			End Try
			Try
				SaveValue(File_ID, "SOIL_DEPTH5", arrText.Item(4).ToString.Substring(0, 10).Trim, ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn)
			Catch ex As Exception
				SaveValue(File_ID, "SOIL_DEPTH5", "", ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn)
			End Try
			Try
				SaveValue(File_ID, "SOIL_DEPTH6", arrText.Item(5).ToString.Substring(0, 10).Trim, ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn)
			Catch ex As Exception
				SaveValue(File_ID, "SOIL_DEPTH6", "", ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn)
			End Try
		End If

		Return Obj_Message

	End Function
	Function Write( _
	 ByVal File_ID As String, _
	 ByVal Path As String, _
	 ByVal Value As Dictionary(Of String, String), _
	 ByVal Name As Dictionary(Of String, String)) _
	 As List(Of SortedList)
		'-------------------------------------------------------------------------------
		' Purpose:	Write the given dictionaries to the given file.
		' Inputs:	File_ID				File name
		'			Path				File path
		'			Value				Value dictionary
		'			Name				Name dictionary
		' Returns:	Obj_Message			Message list, if emitted
		'-------------------------------------------------------------------------------

		Dim objWriter As StreamWriter = Nothing
		Dim arrText As New ArrayList()
		Dim TMP_A As String = ""
		Dim TXTValue As New Dictionary(Of String, String)		' Temporary value dictionary
		Dim TXTName As New Dictionary(Of String, String)		' Temporary name dictionary
		Dim strLine As String = ""
		Dim i As Integer = 0
		Dim Obj_Message As New List(Of SortedList)
		Dim SoilDepth1 As Double
		Dim SoilDepth2 As Double
		Dim SoilDepth3 As Double
		Dim SoilDepth4 As Double
		Dim SoilDepth5 As Double
		Dim SoilDepth6 As Double

		' Verify that the directory information exists
		If Not Directory.Exists(System.IO.Path.GetDirectoryName(Path)) Then
			' A bare file name has an empty directory part, which Directory.Exists reports as
			' missing, so it also gets 00A12.
			SaveMessage("00A12", "Path: " & Path, Obj_Message)
		End If

		' Convert value/name dictionaries to a temporary dictionary
		If Obj_Message.Count = 0 Then

			' Write the following variables
			For Each TMP_Key As String In Value.Keys
				' Any key containing File_ID minus its last character is taken, then reduced by
				' ReturnKey. If two keys reduce to the same text, Add throws ArgumentException.
				If TMP_Key.Contains(File_ID.Substring(0, File_ID.Length - 1)) Then
					TXTValue.Add(ReturnKey(File_ID, TMP_Key), Value(TMP_Key))
				End If
			Next
			For Each TMP_Key As String In Name.Keys
				If TMP_Key.Contains(File_ID.Substring(0, File_ID.Length - 1)) Then
					TXTName.Add(ReturnKey(File_ID, TMP_Key), Name(TMP_Key))
				End If
			Next

		End If

		If Obj_Message.Count = 0 Then

			SoilDepth1 = 0.0
			SoilDepth2 = 0.0
			SoilDepth3 = 0.0
			SoilDepth4 = 0.0
			SoilDepth5 = 0.0
			SoilDepth6 = 0.0
			' A layer with no value is written blank and adds nothing to the totals.
			For Each TMP_Key As String In New String() {"SOIL_DEPTH1", "SOIL_DEPTH2", "SOIL_DEPTH3", "SOIL_DEPTH4", "SOIL_DEPTH5", "SOIL_DEPTH6"}
				If Not TXTValue.ContainsKey(TMP_Key) Then TXTValue.Add(TMP_Key, "")
			Next
			If IsNumeric(TXTValue("SOIL_DEPTH1")) Then
				SoilDepth1 = Convert.ToDouble(TXTValue("SOIL_DEPTH1"))
			End If
			If IsNumeric(TXTValue("SOIL_DEPTH1")) And IsNumeric(TXTValue("SOIL_DEPTH2")) Then
				SoilDepth2 = Convert.ToDouble(TXTValue("SOIL_DEPTH1")) + Convert.ToDouble(TXTValue("SOIL_DEPTH2"))
			End If
			If IsNumeric(TXTValue("SOIL_DEPTH1")) And IsNumeric(TXTValue("SOIL_DEPTH2")) And IsNumeric(TXTValue("SOIL_DEPTH3")) Then
				SoilDepth3 = Convert.ToDouble(TXTValue("SOIL_DEPTH1")) + Convert.ToDouble(TXTValue("SOIL_DEPTH2")) + Convert.ToDouble(TXTValue("SOIL_DEPTH3"))
			End If
			If IsNumeric(TXTValue("SOIL_DEPTH1")) And IsNumeric(TXTValue("SOIL_DEPTH2")) And IsNumeric(TXTValue("SOIL_DEPTH3")) And IsNumeric(TXTValue("SOIL_DEPTH4")) Then
				SoilDepth4 = Convert.ToDouble(TXTValue("SOIL_DEPTH1")) + Convert.ToDouble(TXTValue("SOIL_DEPTH2")) + Convert.ToDouble(TXTValue("SOIL_DEPTH3")) + Convert.ToDouble(TXTValue("SOIL_DEPTH4"))
			End If
			If IsNumeric(TXTValue("SOIL_DEPTH1")) And IsNumeric(TXTValue("SOIL_DEPTH2")) And IsNumeric(TXTValue("SOIL_DEPTH3")) And IsNumeric(TXTValue("SOIL_DEPTH4")) And IsNumeric(TXTValue("SOIL_DEPTH5")) Then
				SoilDepth5 = Convert.ToDouble(TXTValue("SOIL_DEPTH1")) + Convert.ToDouble(TXTValue("SOIL_DEPTH2")) + Convert.ToDouble(TXTValue("SOIL_DEPTH3")) + Convert.ToDouble(TXTValue("SOIL_DEPTH4")) + Convert.ToDouble(TXTValue("SOIL_DEPTH5"))
			End If
			If IsNumeric(TXTValue("SOIL_DEPTH1")) And IsNumeric(TXTValue("SOIL_DEPTH2")) And IsNumeric(TXTValue("SOIL_DEPTH3")) And IsNumeric(TXTValue("SOIL_DEPTH4")) And IsNumeric(TXTValue("SOIL_DEPTH5")) And IsNumeric(TXTValue("SOIL_DEPTH6")) Then
				SoilDepth6 = Convert.ToDouble(TXTValue("SOIL_DEPTH1")) + Convert.ToDouble(TXTValue("SOIL_DEPTH2")) + Convert.ToDouble(TXTValue("SOIL_DEPTH3")) + Convert.ToDouble(TXTValue("SOIL_DEPTH4")) + Convert.ToDouble(TXTValue("SOIL_DEPTH5")) + Convert.ToDouble(TXTValue("SOIL_DEPTH6"))
			End If

			' Parameter: Soil Depth 1
			' The thickness is right-aligned in 10 columns to match the 10 columns Read takes
			' back. A longer value is not cut. It pushes the total and comment to the right,
			' and Read would keep only its first 10 characters.
			TMP_A = TXTValue("SOIL_DEPTH1").PadLeft(10)
			' The running total is right-aligned in 8 columns after the thickness, followed by the
			' level comment.
			strLine = TMP_A + SoilDepth1.ToString.PadLeft(8)
			strLine += " # Soil Level 1"
			arrText.Add(strLine)

			' Parameter: Soil Depth 2
			TMP_A = TXTValue("SOIL_DEPTH2").PadLeft(10)
			strLine = TMP_A + SoilDepth2.ToString.PadLeft(8)
			strLine += " # Soil Level 2"
			arrText.Add(strLine)

			' Parameter: Soil Depth 3
			TMP_A = TXTValue("SOIL_DEPTH3").PadLeft(10)
			strLine = TMP_A + SoilDepth3.ToString.PadLeft(8)
			strLine += " # Soil Level 3"
			arrText.Add(strLine)

			' Parameter: Soil Depth 4
			TMP_A = TXTValue("SOIL_DEPTH4").PadLeft(10)
			strLine = TMP_A + SoilDepth4.ToString.PadLeft(8)
			strLine += " # Soil Level 4"
			arrText.Add(strLine)

			' Parameter: Soil Depth 5
			TMP_A = TXTValue("SOIL_DEPTH5").PadLeft(10)
			strLine = TMP_A + SoilDepth5.ToString.PadLeft(8)
			strLine += " # Soil Level 5"
			arrText.Add(strLine)

			' Parameter: Soil Depth 6
			TMP_A = TXTValue("SOIL_DEPTH6").PadLeft(10)
			strLine = TMP_A + SoilDepth6.ToString.PadLeft(8)
			strLine += " # Soil Level 6"
			arrText.Add(strLine)

			' Add footer
			arrText.Add("123456789012345678  ParaMESH_1.2")

			' Write the file
			If Not IsNothing(arrText) Then
				Try
					' StreamWriter replaces any existing file at Path. A failure while writing
					' yields 00A18, the same code Read uses for a failed read.
					objWriter = New StreamWriter(Path)
					With objWriter
						For Each strLine In arrText
							.WriteLine(strLine)
						Next
						.Close()
					End With
				Catch ex As Exception
					SaveMessage("00A18", "Path: " & Path, Obj_Message)
				Finally
					If Not IsNothing(objWriter) Then objWriter.Close()
				End Try
			End If

		End If

		Return Obj_Message

	End Function
End Class
