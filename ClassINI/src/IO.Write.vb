' Builds a fixed-column text file from a flat dictionary of parameter values, writes it to Path
' and returns the messages raised along the way. Write first keeps the input keys that carry the
' File_ID prefix and rekeys them through ReturnKey. It then builds every line in Output_Lines in
' record order: three text header records, one site record that ends with the class count, a block
' of fifteen records for each class, three run-time records and a fixed closing line. Each
' looked-up field falls back to a default when its key is absent. Both the filtering stage and the
' writing stage run only while Messages is still empty, and the file is opened only after every
' line exists.
Option Explicit On

Imports System.IO

Partial Public Class IO

#Region "Write"

    ''' <summary> Writes a ParaMESH File. </summary>
    ''' <param name="File_ID"> The ParaMESH File Identifier ( 05A00M02 ). </param>
    ''' <param name="Path"> The Path to the ParaMESH File. </param>
    ''' <param name="Value"> The Parameters Values. </param>
    ''' <param name="Name"> The Parameters Names. </param>
    ''' <returns> The Messages Information. </returns>
    Public Function Write(ByVal File_ID As String, ByVal Path As String, _
                          ByVal Value As Dictionary(Of String, String), _
                          ByVal Name As Dictionary(Of String, String)) _
                          As List(Of SortedList)

        ' Output_Lines collects every output line in file order. Nothing touches the disk until all
        ' records are built, so an exception while building leaves any existing file as it was.
        Dim Output_Lines As New ArrayList
        ' Line_Text builds one record at a time. Each record begins with an assignment rather than
        ' an append, so no text from the previous record carries over.
        Dim Line_Text As String
        ' Value_Text holds the one padded field just formatted, either the input string or its
        ' default, until it is appended to Line_Text.
        Dim Value_Text As String
        ' Good_Value is keyed by the names ReturnKey produces. Every later lookup uses exact
        ' strings such as TITLE, DRN[3] or FCAN[2:5], so a value reaches the file only if its
        ' rekeyed name matches one of these forms exactly, including case, because the default
        ' Dictionary comparer is case-sensitive.
        Dim Good_Value As New Dictionary(Of String, String)
        Dim Good_Name As New Dictionary(Of String, String)
        ' Messages is both the return value and the gate: each later stage checks that it is still
        ' empty before it runs.
        Dim Messages As New List(Of SortedList)
        ' Writer starts as Nothing so the Catch block can tell whether the StreamWriter
        ' constructor succeeded before it tries to close it.
        Dim Writer As StreamWriter = Nothing

        ' index ends up as the highest DRN subscript, and that value sets how many class blocks
        ' are written.
        Dim index As Integer
        ' The index_* variables are plain counters for the field positions within one record. Each
        ' For loop resets its own counter, so no value carries between classes.
        Dim index_fc As Integer
        Dim index_lx As Integer
        Dim index_lz As Integer
        Dim index_lm As Integer
        Dim index_alvc As Integer
        Dim index_aa As Integer
        Dim index_ra As Integer
        Dim index_rb As Integer
        Dim index_vpda As Integer
        Dim index_vpdb As Integer
        Dim index_sga As Integer
        Dim index_sgb As Integer
        Dim index_alic As Integer
        Dim index_root As Integer
        Dim index_sand As Integer
        Dim index_clay As Integer
        Dim index_orgm As Integer
        Dim index_tbar As Integer
        Dim index_thlq As Integer
        Dim index_thic As Integer
        Dim index_drn As Integer

        Line_Text = ""
        Value_Text = ""
        ' index is set to zero again right before the DRN scan, so this starting value does not
        ' size the class loop.
        index = 0

        ' File exist.
        If Not Directory.Exists(System.IO.Path.GetDirectoryName(Path)) Then SaveMessage("00A12", "Path: " & Path, Messages)

#Region "Parameters"

        ' Copy Inputs to Dictionary.
        ' Returns Good Values and Good Names of Parameters.

        If Messages.Count = 0 Then

            ' This runs only when the directory check left Messages empty. A key is kept when it
            ' contains File_ID without its last character, so with File_ID 05A00M02 any key
            ' containing 05A00M0 passes, whatever character follows it. An empty File_ID makes
            ' Substring throw, because the length argument becomes -1.
            For Each Key As String In Value.Keys
                If Key.Contains(File_ID.Substring(0, File_ID.Length - 1)) = True Then
                    ' If ReturnKey maps two kept input keys to the same name, Dictionary.Add
                    ' throws ArgumentException. Nothing here catches it, so Write fails before any
                    ' file is opened.
                    Good_Value.Add(ReturnKey(File_ID, Key), Value(Key))
                End If
            Next

            For Each Key As String In Name.Keys
                If Key.Contains(File_ID.Substring(0, File_ID.Length - 1)) = True Then
                    Good_Name.Add(ReturnKey(File_ID, Key), Name(Key))
                End If
            Next

        End If

#End Region

        ' Write ParaMESH File.
        '-----------------------

        If Messages.Count = 0 Then

#Region "Record 1"

            ' Parameters
            '---------------------

            ' Find Value in MESH Parameters (TITLE).
            If Good_Value.ContainsKey("TITLE") = True Then
                ' The value starts at column 3, after two spaces, and PadRight(70) fills it to 72
                ' characters so the suffix lands in columns 73 to 76. PadRight never truncates, so
                ' a 75-character title gives a 77-character prefix and the suffix starts at column
                ' 78 instead.
                Value_Text = "  " & Good_Value("TITLE").PadRight(70)
            Else
                ' Without a TITLE the content is 72 blanks, so the line is still exactly 76
                ' characters long.
                Value_Text = "".PadRight(72)
            End If

            ' Create Record
            Line_Text = Value_Text
            ' Every record ends with PadRight(72) and a two-space, two-digit suffix. Whenever the
            ' content fits in 72 columns, the record number sits in columns 75 and 76.
            Line_Text = Line_Text.PadRight(72) & "  01"
            Output_Lines.Add(Line_Text)

#End Region

#Region "Record 2"

            ' Parameters
            '---------------------

            ' Find Value in MESH Parameters (NAME).
            If Good_Value.ContainsKey("NAME") = True Then
                ' NAME uses the same layout as the TITLE record: two leading spaces, then the
                ' value padded to 70.
                Value_Text = "  " & Good_Value("NAME").PadRight(70)
            Else
                Value_Text = "".PadRight(72)
            End If

            ' Create Record
            Line_Text = Value_Text
            ' Records 1 to 3 share one layout; only the key and the record number differ.
            Line_Text = Line_Text.PadRight(72) & "  02"
            Output_Lines.Add(Line_Text)

#End Region

#Region "Record 3"

            ' Parameters
            '---------------------

            ' Find Value in MESH Parameters (PLACE).
            If Good_Value.ContainsKey("PLACE") = True Then
                ' PLACE uses the same two-space, 70-column layout, and a missing PLACE gives 72
                ' blanks.
                Value_Text = "  " & Good_Value("PLACE").PadRight(70)
            Else
                Value_Text = "".PadRight(72)
            End If

            ' Create Record
            Line_Text = Value_Text
            Line_Text = Line_Text.PadRight(72) & "  03"
            Output_Lines.Add(Line_Text)

#End Region

#Region "Record 4"

            ' Parameters
            '----------------------- 

            ' Find Value in MESH Parameters (DEGLAT).
            If Good_Value.ContainsKey("DEGLAT") = True Then
                ' Record 4 fields are right-aligned with PadLeft. The widths 10, 10, 10, 10, 10,
                ' 7, 5 and 5, plus the 5-column class count, add up to exactly 72 columns. A
                ' missing DEGLAT prints as seven blanks followed by 0.0.
                Value_Text = Good_Value("DEGLAT").PadLeft(10)
            Else
                Value_Text = "0.0".PadLeft(10)
            End If

            ' Create Record
            Line_Text = Value_Text

            ' Find Value in MESH Parameters (DEGLON).
            If Good_Value.ContainsKey("DEGLON") = True Then
                ' PadLeft does not truncate, so a value longer than its width shifts every later
                ' field in the record to the right. Values are not trimmed or checked before they
                ' are padded.
                Value_Text = Good_Value("DEGLON").PadLeft(10)
            Else
                Value_Text = "0.0".PadLeft(10)
            End If
            ' Fields are appended in file order, so swapping two of these blocks swaps their
            ' columns in the output.
            Line_Text = Line_Text & Value_Text

            ' Find Value in MESH Parameters (ZRFM).
            If Good_Value.ContainsKey("ZRFM") = True Then
                ' ZRFM, ZRFH and ZBLD follow the same 10-column, 0.0-default pattern as DEGLAT and
                ' DEGLON, filling columns 21 to 50.
                Value_Text = Good_Value("ZRFM").PadLeft(10)
            Else
                Value_Text = "0.0".PadLeft(10)
            End If
            Line_Text = Line_Text & Value_Text

            ' Find Value in MESH Parameters (ZRFH).
            If Good_Value.ContainsKey("ZRFH") = True Then
                Value_Text = Good_Value("ZRFH").PadLeft(10)
            Else
                Value_Text = "0.0".PadLeft(10)
            End If
            Line_Text = Line_Text & Value_Text

            ' Find Value in MESH Parameters (ZBLD).
            If Good_Value.ContainsKey("ZBLD") = True Then
                Value_Text = Good_Value("ZBLD").PadLeft(10)
            Else
                Value_Text = "0.0".PadLeft(10)
            End If
            Line_Text = Line_Text & Value_Text

            ' Find Value in MESH Parameters (GC).
            If Good_Value.ContainsKey("GC") = True Then
                ' GC takes a 7-column field (columns 51 to 57), narrower than the 10-column fields
                ' before it.
                Value_Text = Good_Value("GC").PadLeft(7)
            Else
                Value_Text = "0.0".PadLeft(7)
            End If
            Line_Text = Line_Text & Value_Text

            ' Find Value in MESH Parameters (ILW).
            If Good_Value.ContainsKey("ILW") = True Then
                Value_Text = Good_Value("ILW").PadLeft(5)
            Else
                ' ILW defaults to the integer 1 rather than 0.0.
                Value_Text = "1".PadLeft(5)
            End If
            Line_Text = Line_Text & Value_Text

            ' Find Value in MESH Parameters (GRID).
            If Good_Value.ContainsKey("GRID") = True Then
                Value_Text = Good_Value("GRID").PadLeft(5)
            Else
                ' GRID also defaults to the integer 1 and fills columns 63 to 67, leaving 68 to 72
                ' for the class count.
                Value_Text = "1".PadLeft(5)
            End If
            Line_Text = Line_Text & Value_Text

#End Region

            ' Record 4 Loop
            '-----------------

            ' Find Value in MESH Parameters (DRN).
            index = 0

            ' Find maximum index of DRN in the parameters.
            ' Use maximum number to dimension the record 4 and all
            ' following :

            For Each Key As String In Good_Value.Keys
                ' The class count comes from the DRN keys only, and it is their highest subscript,
                ' not how many there are. With DRN[1] and DRN[3] present, index becomes 3 and
                ' class 2 is written with defaults throughout. Contains is case-sensitive and
                ' matches DRN anywhere in the key.
                If Key.Contains("DRN") = True Then
                    ' The subscript is the text between the first [ and the last ]. For DRN[3],
                    ' IndexOf gives 3 and LastIndexOf gives 5, so Substring(4, 1) yields 3. A DRN
                    ' key with no brackets, or with non-numeric text between them, makes Substring
                    ' or ToInt32 throw outside any Try, so Write fails before any file is opened.
                    index_drn = _
                    Convert.ToInt32(Key.Substring(Key.IndexOf("[") + 1, _
                                    Key.LastIndexOf("]") - Key.IndexOf("[") - 1))
                    ' Only a larger subscript replaces index, so when there are no DRN keys index
                    ' stays 0.
                    If index_drn > index Then index = index_drn
                End If
            Next

            ' Create Record
            Line_Text = Line_Text & index.ToString.PadLeft(5)
            ' The class count is the last field of record 4, right-aligned in 5 columns, which
            ' completes the 72 columns.
            Line_Text = Line_Text.PadRight(72) & "  04"
            Output_Lines.Add(Line_Text)

            ' Record 5 Loop
            '----------------------------

            For lx As Integer = 0 To index - 1
                ' Each pass writes fifteen records, 5 to 19, for class lx + 1. Keys use 1-based
                ' subscripts, so lx = 0 reads FCAN[1:1] through FCAN[1:5]. With index 0 the body
                ' never runs and the file goes straight from record 4 to record 20. The file holds
                ' 8 + 15 × index lines, for example 38 lines for two classes.
                Line_Text = ""

                ' Parameters FCAN[lx,:]
                '-----------------------------
                For index_fc = 0 To 4
                    ' Find Value in MESH Parameters (FCAN).
                    If Good_Value.ContainsKey( _
                    "FCAN[" & (lx + 1).ToString & ":" & (index_fc + 1).ToString & "]") = True Then
                        ' FCAN fills five 8-column fields (columns 1 to 40) and LAMX fills four
                        ' more (41 to 72). Keys whose second subscript is beyond 5 or 4 are never
                        ' read.
                        Value_Text = Good_Value("FCAN[" & (lx + 1).ToString & ":" & (index_fc + 1).ToString & "]").PadLeft(8)
                    Else
                        ' A missing layer value prints as five blanks followed by 0.0.
                        Value_Text = "0.0".PadLeft(8)
                    End If

                    ' Create Record.
                    Line_Text = Line_Text & Value_Text
                Next

                ' Parameters LAMX[lx,:]
                '-----------------------------
                For index_lx = 0 To 3
                    ' Find Value in MESH Parameters (LAMX).
                    If Good_Value.ContainsKey _
                    ("LAMX[" & (lx + 1).ToString & ":" & (index_lx + 1).ToString & "]") = True Then
                        ' LAMX starts at column 41, right after the five FCAN fields, so it ends
                        ' exactly at column 72.
                        Value_Text = Good_Value("LAMX[" & (lx + 1).ToString & ":" & (index_lx + 1).ToString & "]").PadLeft(8)
                    Else
                        Value_Text = "0.0".PadLeft(8)
                    End If

                    ' Create Record.
                    Line_Text = Line_Text & Value_Text
                Next

                ' Create Record
                Line_Text = Line_Text.PadRight(72) & "  05"

                ' Parameters
                '----------------------------

                ' Find Value in MESH Parameters (GRU).
                If Good_Value.ContainsKey _
                ("GRU[" & (lx + 1).ToString & "]") = True Then
                    ' The GRU text is appended after the record number without padding. The line
                    ' therefore reads "  05", then the GRU value, then /FCAN/LAMX, and its length
                    ' varies with that value.
                    Value_Text = Good_Value("GRU[" & (lx + 1).ToString & "]")
                Else
                    ' With no GRU entry, the number is followed directly by /FCAN/LAMX.
                    Value_Text = ""
                End If

                ' Create Record
                Line_Text = Line_Text & Value_Text
                ' Record 5 is the only record whose label begins with a slash; records 6 to 19
                ' append their label straight after the number with no space.
                Line_Text = Line_Text & "/FCAN/LAMX"

                ' Create Record
                Output_Lines.Add(Line_Text)

                ' Record 6
                '=========================================================

                Line_Text = ""

                ' Parameters LNZ0[lx,:]
                '-----------------------------
                For index_lz = 0 To 4
                    ' Find Value in MESH Parameters (LNZ0).
                    If Good_Value.ContainsKey( _
                    "LNZ0[" & (lx + 1).ToString & ":" & (index_lz + 1).ToString & "]") = True Then
                        ' Record 6 repeats the five-plus-four, 8-column layout of record 5, with
                        ' LNZ0 in columns 1 to 40.
                        Value_Text = Good_Value("LNZ0[" & (lx + 1).ToString & ":" & (index_lz + 1).ToString & "]").PadLeft(8)
                    Else
                        Value_Text = "0.0".PadLeft(8)
                    End If

                    ' Create Record.
                    Line_Text = Line_Text & Value_Text
                Next

                ' Parameters LAMN[lx,:]
                '-----------------------------
                For index_lm = 0 To 3
                    ' Find Value in MESH Parameters (LAMN).
                    If Good_Value.ContainsKey( _
                    "LAMN[" & (lx + 1).ToString & ":" & (index_lm + 1).ToString & "]") = True Then
                        ' LAMN occupies columns 41 to 72, the same columns as LAMX in record 5.
                        Value_Text = Good_Value("LAMN[" & (lx + 1).ToString & ":" & (index_lm + 1).ToString & "]").PadLeft(8)
                    Else
                        Value_Text = "0.0".PadLeft(8)
                    End If

                    ' Create Record.
                    Line_Text = Line_Text & Value_Text
                Next

                ' Create Record
                Line_Text = Line_Text.PadRight(72) & "  06" & "LNZ0/LAMN"

                ' Create Record
                Output_Lines.Add(Line_Text)

                ' Record 7
                '=========================================================

                Line_Text = ""

                ' Parameters ALVC[lx,:]
                '-----------------------------
                For index_alvc = 0 To 4
                    ' Find Value in MESH Parameters (ALVC).
                    If Good_Value.ContainsKey( _
                    "ALVC[" & (lx + 1).ToString & ":" & (index_alvc + 1).ToString & "]") = True Then
                        ' Record 7 has the same five-plus-four layout, with ALVC in columns 1 to
                        ' 40 and CMAS in 41 to 72.
                        Value_Text = Good_Value("ALVC[" & (lx + 1).ToString & ":" & (index_alvc + 1).ToString & "]").PadLeft(8)
                    Else
                        Value_Text = "0.0".PadLeft(8)
                    End If

                    ' Create Record.
                    Line_Text = Line_Text & Value_Text
                Next

                ' Parameters CMAS[lx,:]
                '-----------------------------
                For index_aa = 0 To 3
                    ' Find Value in MESH Parameters (CMAS).
                    If Good_Value.ContainsKey( _
                    "CMAS[" & (lx + 1).ToString & ":" & (index_aa + 1).ToString & "]") = True Then
                        ' CMAS takes four fields, so the content reaches exactly 72 columns before
                        ' the suffix.
                        Value_Text = Good_Value("CMAS[" & (lx + 1).ToString & ":" & (index_aa + 1).ToString & "]").PadLeft(8)
                    Else
                        Value_Text = "0.0".PadLeft(8)
                    End If

                    ' Create Record.
                    Line_Text = Line_Text & Value_Text
                Next

                ' Create Record
                Line_Text = Line_Text.PadRight(72) & "  07" & "ALVC/CMAS"

                ' Create Record
                Output_Lines.Add(Line_Text)

                ' Record 8
                '=========================================================

                Line_Text = ""

                ' Parameters ALIC[lx,:]
                '-----------------------------
                For index_alic = 0 To 4
                    ' Find Value in MESH Parameters (ALIC).
                    If Good_Value.ContainsKey( _
                    "ALIC[" & (lx + 1).ToString & ":" & (index_alic + 1).ToString & "]") = True Then
                        ' Record 8 likewise has five ALIC fields followed by four ROOT fields.
                        Value_Text = Good_Value("ALIC[" & (lx + 1).ToString & ":" & (index_alic + 1).ToString & "]").PadLeft(8)
                    Else
                        Value_Text = "0.0".PadLeft(8)
                    End If

                    ' Create Record.
                    Line_Text = Line_Text & Value_Text
                Next

                ' Parameters ROOT[lx,:]
                '-----------------------------
                For index_root = 0 To 3
                    ' Find Value in MESH Parameters (ROOT).
                    If Good_Value.ContainsKey( _
                    "ROOT[" & (lx + 1).ToString & ":" & (index_root + 1).ToString & "]") = True Then
                        ' ROOT fills columns 41 to 72, keeping the suffix at columns 73 to 76.
                        Value_Text = Good_Value("ROOT[" & (lx + 1).ToString & ":" & (index_root + 1).ToString & "]").PadLeft(8)
                    Else
                        Value_Text = "0.0".PadLeft(8)
                    End If

                    ' Create Record.
                    Line_Text = Line_Text & Value_Text
                Next

                ' Create Record
                Line_Text = Line_Text.PadRight(72) & "  08" & "ALIC/ROOT"

                ' Create Record
                Output_Lines.Add(Line_Text)

                ' Record 9
                '=========================================================

                Line_Text = ""

                ' Parameters RSMN[lx,:]
                '-----------------------------
                For index_ra = 0 To 3
                    ' Find Value in MESH Parameters (RSMN).
                    If Good_Value.ContainsKey( _
                    "RSMN[" & (lx + 1).ToString & ":" & (index_ra + 1).ToString & "]") = True Then
                        ' Records 9, 10 and 11 hold four fields, an 8-column blank gap, then four
                        ' more fields. Four fields of 8 take 32 columns, the gap fills columns 33
                        ' to 40, and the second group occupies 41 to 72, the same columns as LAMX
                        ' in record 5.
                        Value_Text = Good_Value("RSMN[" & (lx + 1).ToString & ":" & (index_ra + 1).ToString & "]").PadLeft(8)
                    Else
                        Value_Text = "0.0".PadLeft(8)
                    End If

                    ' Create Record.
                    Line_Text = Line_Text & Value_Text
                Next

                ' Create Record
                Line_Text = Line_Text & "".PadLeft(8)

                ' Parameters QA50[lx,:]
                '-----------------------------
                For index_rb = 0 To 3
                    ' Find Value in MESH Parameters (QA50).
                    If Good_Value.ContainsKey( _
                    "QA50[" & (lx + 1).ToString & ":" & (index_rb + 1).ToString & "]") = True Then
                        ' The blank gap appended before this loop keeps QA50 starting at column
                        ' 41, even though RSMN has only four fields.
                        Value_Text = Good_Value("QA50[" & (lx + 1).ToString & ":" & (index_rb + 1).ToString & "]").PadLeft(8)
                    Else
                        Value_Text = "0.0".PadLeft(8)
                    End If

                    ' Create Record.
                    Line_Text = Line_Text & Value_Text
                Next

                ' Create Record
                Line_Text = Line_Text.PadRight(72) & "  09" & "RSMN/QA50"

                ' Create Record
                Output_Lines.Add(Line_Text)

                ' Record 10
                '=========================================================

                Line_Text = ""

                ' Parameters VPDA[lx,:]
                '-----------------------------
                For index_vpda = 0 To 3
                    ' Find Value in MESH Parameters (VPDA).
                    If Good_Value.ContainsKey( _
                    "VPDA[" & (lx + 1).ToString & ":" & (index_vpda + 1).ToString & "]") = True Then
                        ' Record 10 uses the same four, gap, four layout as record 9.
                        Value_Text = Good_Value("VPDA[" & (lx + 1).ToString & ":" & (index_vpda + 1).ToString & "]").PadLeft(8)
                    Else
                        Value_Text = "0.0".PadLeft(8)
                    End If

                    ' Create Record.
                    Line_Text = Line_Text & Value_Text
                Next

                ' Create Record
                Line_Text = Line_Text & "".PadLeft(8)

                ' Parameters VPDB[lx,:]
                '-----------------------------
                For index_vpdb = 0 To 3
                    ' Find Value in MESH Parameters (VPDB).
                    If Good_Value.ContainsKey( _
                    "VPDB[" & (lx + 1).ToString & ":" & (index_vpdb + 1).ToString & "]") = True Then
                        ' VPDB starts at column 41 after the eight-blank gap.
                        Value_Text = Good_Value("VPDB[" & (lx + 1).ToString & ":" & (index_vpdb + 1).ToString & "]").PadLeft(8)
                    Else
                        Value_Text = "0.0".PadLeft(8)
                    End If

                    ' Create Record.
                    Line_Text = Line_Text & Value_Text
                Next

                ' Create Record
                Line_Text = Line_Text.PadRight(72) & "  10" & "VPDA/VPDB"

                ' Create Record
                Output_Lines.Add(Line_Text)

                ' Record 11
                '=========================================================

                Line_Text = ""

                ' Parameters PSGA[lx,:]
                '-----------------------------
                For index_sga = 0 To 3
                    ' Find Value in MESH Parameters (PSGA).
                    If Good_Value.ContainsKey( _
                    "PSGA[" & (lx + 1).ToString & ":" & (index_sga + 1).ToString & "]") = True Then
                        ' Record 11 uses the same four, gap, four layout as records 9 and 10.
                        Value_Text = Good_Value("PSGA[" & (lx + 1).ToString & ":" & (index_sga + 1).ToString & "]").PadLeft(8)
                    Else
                        Value_Text = "0.0".PadLeft(8)
                    End If

                    ' Create Record.
                    Line_Text = Line_Text & Value_Text
                Next

                ' Create Record
                Line_Text = Line_Text & "".PadLeft(8)

                ' Parameters PSGB[lx,:]
                '-----------------------------
                For index_sgb = 0 To 3
                    ' Find Value in MESH Parameters (PSGB).
                    If Good_Value.ContainsKey( _
                    "PSGB[" & (lx + 1).ToString & ":" & (index_sgb + 1).ToString & "]") = True Then
                        ' PSGB fills columns 41 to 72.
                        Value_Text = Good_Value("PSGB[" & (lx + 1).ToString & ":" & (index_sgb + 1).ToString & "]").PadLeft(8)
                    Else
                        Value_Text = "0.0".PadLeft(8)
                    End If

                    ' Create Record.
                    Line_Text = Line_Text & Value_Text
                Next

                ' Create Record
                Line_Text = Line_Text.PadRight(72) & "  11" & "PSGA/PSGB"

                ' Create Record
                Output_Lines.Add(Line_Text)

                ' Record 12
                '=========================================================

                ' Parameters DRN[lx]/SDEP[lx]/FARE[lx]/DDEN[lx]
                '-----------------------------------------------------

                ' Find Value in MESH Parameters (DRN).
                If Good_Value.ContainsKey("DRN[" & (lx + 1).ToString & "]") = True Then
                    ' Record 12 reads single-subscript keys such as DRN[2]. DRN is the same key
                    ' family whose highest subscript set index, so every class up to index gets a
                    ' slot here; a class without its own DRN prints 0.0.
                    Value_Text = Good_Value("DRN[" & (lx + 1).ToString & "]").PadLeft(8)
                Else
                    Value_Text = "0.0".PadLeft(8)
                End If
                ' Record 12 starts with an assignment, not an append, which discards the record 11
                ' text Line_Text still held.
                Line_Text = Value_Text

                ' Find Value in MESH Parameters (SDEP).
                If Good_Value.ContainsKey("SDEP[" & (lx + 1).ToString & "]") = True Then
                    ' SDEP, FARE and DDEN follow in 8-column fields starting at columns 9, 17 and
                    ' 25.
                    Value_Text = Good_Value("SDEP[" & (lx + 1).ToString & "]").PadLeft(8)
                Else
                    Value_Text = "0.0".PadLeft(8)
                End If
                Line_Text = Line_Text & Value_Text

                ' Find Value in MESH Parameters (FARE).
                If Good_Value.ContainsKey("FARE[" & (lx + 1).ToString & "]") = True Then
                    Value_Text = Good_Value("FARE[" & (lx + 1).ToString & "]").PadLeft(8)
                Else
                    ' FARE is the only class field whose default is 1.0 instead of 0.0.
                    Value_Text = "1.0".PadLeft(8)
                End If
                Line_Text = Line_Text & Value_Text

                ' Find Value in MESH Parameters (DDEN).
                If Good_Value.ContainsKey("DDEN[" & (lx + 1).ToString & "]") = True Then
                    Value_Text = Good_Value("DDEN[" & (lx + 1).ToString & "]").PadLeft(8)
                Else
                    Value_Text = "0.0".PadLeft(8)
                End If
                ' Four 8-column fields fill 32 columns, so PadRight adds 40 blanks before the
                ' suffix.
                Line_Text = Line_Text & Value_Text

                ' Create Record.
                Line_Text = Line_Text.PadRight(72) & "  12" & "DRN/SDEP/FARE/DDEN"

                ' Create Record.
                Output_Lines.Add(Line_Text)

                ' Record 13
                '=========================================================

                ' Parameters XSLP[lx]/GRKF[lx]/WFSF[lx]/WFCI[lx]/GRU[lx]
                '-----------------------------------------------------

                ' Find Value in MESH Parameters (XSLP).
                If Good_Value.ContainsKey("XSLP[" & (lx + 1).ToString & "]") = True Then
                    ' Record 13 also starts with an assignment, like record 12.
                    Value_Text = Good_Value("XSLP[" & (lx + 1).ToString & "]").PadLeft(8)
                Else
                    Value_Text = "0.0".PadLeft(8)
                End If
                Line_Text = Value_Text

                ' Find Value in MESH Parameters (GRKF).
                If Good_Value.ContainsKey("GRKF[" & (lx + 1).ToString & "]") = True Then
                    ' GRKF, WFSF and WFCI sit at columns 9, 17 and 25.
                    Value_Text = Good_Value("GRKF[" & (lx + 1).ToString & "]").PadLeft(8)
                Else
                    Value_Text = "0.0".PadLeft(8)
                End If
                Line_Text = Line_Text & Value_Text

                ' Find Value in MESH Parameters (WFSF).
                If Good_Value.ContainsKey("WFSF[" & (lx + 1).ToString & "]") = True Then
                    Value_Text = Good_Value("WFSF[" & (lx + 1).ToString & "]").PadLeft(8)
                Else
                    Value_Text = "0.0".PadLeft(8)
                End If
                Line_Text = Line_Text & Value_Text

                ' Find Value in MESH Parameters (WFCI).
                If Good_Value.ContainsKey("WFCI[" & (lx + 1).ToString & "]") = True Then
                    Value_Text = Good_Value("WFCI[" & (lx + 1).ToString & "]").PadLeft(8)
                Else
                    Value_Text = "0.0".PadLeft(8)
                End If
                ' The field appended after WFCI is not looked up: it is lx + 1 itself,
                ' right-aligned in columns 33 to 40. Class 3 therefore always gets 3 here even if
                ' a GRU[3] value exists; that value appears only in record 5.
                Line_Text = Line_Text & Value_Text

                ' Create Record. No GRU DEFAULT
                Line_Text = Line_Text & (lx + 1).ToString.PadLeft(8)

                ' Create Record.
                Line_Text = Line_Text.PadRight(72) & "  13" & "XSLP/GRKF/WFSF/WFCI/GRU"

                ' Create Record.
                Output_Lines.Add(Line_Text)

                ' Record 14
                '=========================================================

                Line_Text = ""

                ' Parameters SAND[lx,:]
                '-----------------------------
                For index_sand = 0 To 2
                    ' Find Value in MESH Parameters (SAND).
                    If Good_Value.ContainsKey( _
                    "SAND[" & (lx + 1).ToString & ":" & (index_sand + 1).ToString & "]") = True Then
                        ' Records 14, 15 and 16 switch to 10-column fields, three per record. Each
                        ' uses 30 columns, so PadRight adds 42 blanks. A missing value prints as
                        ' seven blanks followed by 0.0.
                        Value_Text = Good_Value("SAND[" & (lx + 1).ToString & ":" & (index_sand + 1).ToString & "]").PadLeft(10)
                    Else
                        Value_Text = "0.0".PadLeft(10)
                    End If

                    ' Create Record.
                    Line_Text = Line_Text & Value_Text
                Next

                ' Create Record
                Line_Text = Line_Text.PadRight(72) & "  14" & "SAND"

                ' Create Record
                Output_Lines.Add(Line_Text)

                ' Record 15
                '=========================================================

                Line_Text = ""

                ' Parameters CLAY[lx,:]
                '-----------------------------
                For index_clay = 0 To 2
                    ' Find Value in MESH Parameters (CLAY).
                    If Good_Value.ContainsKey( _
                    "CLAY[" & (lx + 1).ToString & ":" & (index_clay + 1).ToString & "]") = True Then
                        ' CLAY uses the same three-field, 10-column layout as SAND in record 14.
                        Value_Text = Good_Value("CLAY[" & (lx + 1).ToString & ":" & (index_clay + 1).ToString & "]").PadLeft(10)
                    Else
                        Value_Text = "0.0".PadLeft(10)
                    End If

                    ' Create Record.
                    Line_Text = Line_Text & Value_Text
                Next

                ' Create Record
                Line_Text = Line_Text.PadRight(72) & "  15" & "CLAY"

                ' Create Record
                Output_Lines.Add(Line_Text)

                ' Record 16
                '=========================================================

                Line_Text = ""

                ' Parameters ORGM[lx,:]
                '-----------------------------
                For index_orgm = 0 To 2
                    ' Find Value in MESH Parameters (ORGM).
                    If Good_Value.ContainsKey( _
                    "ORGM[" & (lx + 1).ToString & ":" & (index_orgm + 1).ToString & "]") = True Then
                        ' ORGM uses the same three-field, 10-column layout as records 14 and 15.
                        Value_Text = Good_Value("ORGM[" & (lx + 1).ToString & ":" & (index_orgm + 1).ToString & "]").PadLeft(10)
                    Else
                        Value_Text = "0.0".PadLeft(10)
                    End If

                    ' Create Record.
                    Line_Text = Line_Text & Value_Text
                Next

                ' Create Record
                Line_Text = Line_Text.PadRight(72) & "  16" & "ORGM"

                ' Create Record
                Output_Lines.Add(Line_Text)

                ' Record 17
                '=========================================================

                Line_Text = ""

                ' Parameters TBAR[lx,:]
                '-----------------------------
                For index_tbar = 0 To 2
                    ' Find Value in MESH Parameters (TBAR).
                    If Good_Value.ContainsKey( _
                    "TBAR[" & (lx + 1).ToString & ":" & (index_tbar + 1).ToString & "]") = True Then
                        ' Record 17 starts with three TBAR fields and then adds TCAN, TSNO and
                        ' TPND, six 10-column fields or 60 columns in all.
                        Value_Text = Good_Value("TBAR[" & (lx + 1).ToString & ":" & (index_tbar + 1).ToString & "]").PadLeft(10)
                    Else
                        Value_Text = "0.0".PadLeft(10)
                    End If

                    ' Create Record.
                    Line_Text = Line_Text & Value_Text
                Next

                ' Find Value in MESH Parameters (TCAN).
                If Good_Value.ContainsKey("TCAN[" & (lx + 1).ToString & "]") = True Then
                    ' TCAN, TSNO and TPND take single-subscript keys such as TCAN[2], unlike the
                    ' layered keys such as TBAR[2:1].
                    Value_Text = Good_Value("TCAN[" & (lx + 1).ToString & "]").PadLeft(10)
                Else
                    Value_Text = "0.0".PadLeft(10)
                End If
                Line_Text = Line_Text & Value_Text

                ' Find Value in MESH Parameters (TSNO).
                If Good_Value.ContainsKey("TSNO[" & (lx + 1).ToString & "]") = True Then
                    ' TSNO fills columns 41 to 50.
                    Value_Text = Good_Value("TSNO[" & (lx + 1).ToString & "]").PadLeft(10)
                Else
                    Value_Text = "0.0".PadLeft(10)
                End If
                Line_Text = Line_Text & Value_Text

                ' Find Value in MESH Parameters (TPND).
                If Good_Value.ContainsKey("TPND[" & (lx + 1).ToString & "]") = True Then
                    ' TPND fills columns 51 to 60, so PadRight adds 12 blanks.
                    Value_Text = Good_Value("TPND[" & (lx + 1).ToString & "]").PadLeft(10)
                Else
                    Value_Text = "0.0".PadLeft(10)
                End If
                Line_Text = Line_Text & Value_Text

                ' Create Record.
                Line_Text = Line_Text.PadRight(72) & "  17" & "TBAR/TCAN/TSNO/TPND"

                ' Create Record.
                Output_Lines.Add(Line_Text)


                ' Record 18
                '=========================================================

                Line_Text = ""

                ' THLQ
                '-----------------------------
                For index_thlq = 0 To 2
                    ' Find Value in MESH Parameters (THLQ).
                    If Good_Value.ContainsKey( _
                    "THLQ[" & (lx + 1).ToString & ":" & (index_thlq + 1).ToString & "]") = True Then
                        ' Record 18 holds three THLQ fields, three THIC fields and ZPND: seven
                        ' 10-column fields, or 70 columns, leaving two blanks before the suffix.
                        Value_Text = Good_Value("THLQ[" & (lx + 1).ToString & ":" & (index_thlq + 1).ToString & "]").PadLeft(10)
                    Else
                        Value_Text = "0.0".PadLeft(10)
                    End If
                    Line_Text = Line_Text & Value_Text
                Next

                ' THIC
                '-----------------------------
                For index_thic = 0 To 2
                    ' Find Value in MESH Parameters (THIC).
                    If Good_Value.ContainsKey( _
                    "THIC[" & (lx + 1).ToString & ":" & (index_thic + 1).ToString & "]") = True Then
                        ' THIC fills columns 31 to 60.
                        Value_Text = Good_Value("THIC[" & (lx + 1).ToString & ":" & (index_thic + 1).ToString & "]").PadLeft(10)
                    Else
                        Value_Text = "0.0".PadLeft(10)
                    End If

                    ' Create Record.
                    Line_Text = Line_Text & Value_Text
                Next

                ' Find Value in MESH Parameters (ZPND).
                If Good_Value.ContainsKey("ZPND[" & (lx + 1).ToString & "]") = True Then
                    ' ZPND uses a single subscript and fills columns 61 to 70.
                    Value_Text = Good_Value("ZPND[" & (lx + 1).ToString & "]").PadLeft(10)
                Else
                    Value_Text = "0.0".PadLeft(10)
                End If
                Line_Text = Line_Text & Value_Text

                ' Create Record.
                Line_Text = Line_Text.PadRight(72) & "  18" & "THLQ/THIC/ZPND"

                ' Create Record.
                Output_Lines.Add(Line_Text)

                ' Record 19
                '=========================================================

                ' Parameters RCAN[lx]/SCAN[lx]/SNO[lx]/ALBS[lx]/RHOS[lx]/GRO[lx]
                '-----------------------------------------------------
                ' Find Value in MESH Parameters (RCAN).
                If Good_Value.ContainsKey("RCAN[" & (lx + 1).ToString & "]") = True Then
                    ' Record 19 holds six single-subscript, 10-column fields (60 columns) and is
                    ' the last record of the class block; after it the loop moves on to the next
                    ' class.
                    Value_Text = Good_Value("RCAN[" & (lx + 1).ToString & "]").PadLeft(10)
                Else
                    Value_Text = "0.0".PadLeft(10)
                End If
                ' Starting with an assignment drops the record 18 text.
                Line_Text = Value_Text

                ' Find Value in MESH Parameters (SCAN).
                If Good_Value.ContainsKey("SCAN[" & (lx + 1).ToString & "]") = True Then
                    Value_Text = Good_Value("SCAN[" & (lx + 1).ToString & "]").PadLeft(10)
                Else
                    Value_Text = "0.0".PadLeft(10)
                End If
                Line_Text = Line_Text & Value_Text

                ' Find Value in MESH Parameters (SNO).
                If Good_Value.ContainsKey("SNO[" & (lx + 1).ToString & "]") = True Then
                    Value_Text = Good_Value("SNO[" & (lx + 1).ToString & "]").PadLeft(10)
                Else
                    Value_Text = "0.0".PadLeft(10)
                End If
                Line_Text = Line_Text & Value_Text

                ' Find Value in MESH Parameters (ALBS).
                If Good_Value.ContainsKey("ALBS[" & (lx + 1).ToString & "]") = True Then
                    Value_Text = Good_Value("ALBS[" & (lx + 1).ToString & "]").PadLeft(10)
                Else
                    Value_Text = "0.0".PadLeft(10)
                End If
                Line_Text = Line_Text & Value_Text

                ' Find Value in MESH Parameters (RHOS).
                If Good_Value.ContainsKey("RHOS[" & (lx + 1).ToString & "]") = True Then
                    Value_Text = Good_Value("RHOS[" & (lx + 1).ToString & "]").PadLeft(10)
                Else
                    Value_Text = "0.0".PadLeft(10)
                End If
                Line_Text = Line_Text & Value_Text

                ' Find Value in MESH Parameters (GRO).
                If Good_Value.ContainsKey("GRO[" & (lx + 1).ToString & "]") = True Then
                    ' GRO fills columns 51 to 60.
                    Value_Text = Good_Value("GRO[" & (lx + 1).ToString & "]").PadLeft(10)
                Else
                    Value_Text = "0.0".PadLeft(10)
                End If
                Line_Text = Line_Text & Value_Text

                ' Create Record.
                Line_Text = Line_Text.PadRight(72) & "  19" & "RCAN/SCAN/SNO/ALBS/RHOS/GRO"

                ' Create Record.
                Output_Lines.Add(Line_Text)

            Next

            ' Record 20
            '=========================================================

            ' Parameters HourlyStartDay/HourlyStopDay/DailyStartDay/ DailyStopDay/SimStartDay/SimStopDay
            '----------------------------------------------------------

            ' Find Value in MESH Parameters (HourlyStartDay).
            If Good_Value.ContainsKey("HourlyStartDay") = True Then
                ' Record 20 is written once, after all class blocks. Its six 10-column day fields
                ' default to the integer 0, not 0.0.
                Value_Text = Good_Value("HourlyStartDay").PadLeft(10)
            Else
                Value_Text = "0".PadLeft(10)
            End If
            ' The assignment starts the record. When index is 0, this replaces the record 4 text
            ' still held in Line_Text.
            Line_Text = Value_Text

            ' Find Value in MESH Parameters (HourlyStopDay).
            If Good_Value.ContainsKey("HourlyStopDay") = True Then
                Value_Text = Good_Value("HourlyStopDay").PadLeft(10)
            Else
                Value_Text = "0".PadLeft(10)
            End If
            Line_Text = Line_Text & Value_Text

            ' Find Value in MESH Parameters (DailyStartDay).
            If Good_Value.ContainsKey("DailyStartDay") = True Then
                Value_Text = Good_Value("DailyStartDay").PadLeft(10)
            Else
                Value_Text = "0".PadLeft(10)
            End If
            Line_Text = Line_Text & Value_Text

            ' Find Value in MESH Parameters (DailyStopDay).
            If Good_Value.ContainsKey("DailyStopDay") = True Then
                Value_Text = Good_Value("DailyStopDay").PadLeft(10)
            Else
                Value_Text = "0".PadLeft(10)
            End If
            Line_Text = Line_Text & Value_Text

            ' Find Value in MESH Parameters (SimStartDay).
            If Good_Value.ContainsKey("SimStartDay") = True Then
                Value_Text = Good_Value("SimStartDay").PadLeft(10)
            Else
                Value_Text = "0".PadLeft(10)
            End If
            Line_Text = Line_Text & Value_Text

            ' Find Value in MESH Parameters (SimStopDay).
            If Good_Value.ContainsKey("SimStopDay") = True Then
                Value_Text = Good_Value("SimStopDay").PadLeft(10)
            Else
                Value_Text = "0".PadLeft(10)
            End If
            Line_Text = Line_Text & Value_Text

            ' Create Record.
            Line_Text = Line_Text.PadRight(72) & "  20"

            ' Create Record.
            Output_Lines.Add(Line_Text)

            ' Record 21
            '=========================================================

            ' Parameters HourlyStartYear/HourlyStopYear/DailyStartYear/ DailyStopYear/SimStartYear/SimStopYear
            '-----------------------------------------------------------

            ' Find Value in MESH Parameters (HourlyStartYear).
            If Good_Value.ContainsKey("HourlyStartYear") = True Then
                ' Record 21 mirrors record 20 with year fields in the same order: hourly start and
                ' stop, daily start and stop, then simulation start and stop.
                Value_Text = Good_Value("HourlyStartYear").PadLeft(10)
            Else
                Value_Text = "0".PadLeft(10)
            End If
            ' Like record 20, record 21 fills 60 columns and carries no label after its number.
            Line_Text = Value_Text

            ' Find Value in MESH Parameters (HourlyStopYear).
            If Good_Value.ContainsKey("HourlyStopYear") = True Then
                Value_Text = Good_Value("HourlyStopYear").PadLeft(10)
            Else
                Value_Text = "0".PadLeft(10)
            End If
            Line_Text = Line_Text & Value_Text

            ' Find Value in MESH Parameters (DailyStartYear).
            If Good_Value.ContainsKey("DailyStartYear") = True Then
                Value_Text = Good_Value("DailyStartYear").PadLeft(10)
            Else
                Value_Text = "0".PadLeft(10)
            End If
            Line_Text = Line_Text & Value_Text

            ' Find Value in MESH Parameters (DailyStopYear).
            If Good_Value.ContainsKey("DailyStopYear") = True Then
                Value_Text = Good_Value("DailyStopYear").PadLeft(10)
            Else
                Value_Text = "0".PadLeft(10)
            End If
            Line_Text = Line_Text & Value_Text

            ' Find Value in MESH Parameters (SimStartYear).
            If Good_Value.ContainsKey("SimStartYear") = True Then
                Value_Text = Good_Value("SimStartYear").PadLeft(10)
            Else
                Value_Text = "0".PadLeft(10)
            End If
            Line_Text = Line_Text & Value_Text

            ' Find Value in MESH Parameters (SimStopYear).
            If Good_Value.ContainsKey("SimStopYear") = True Then
                Value_Text = Good_Value("SimStopYear").PadLeft(10)
            Else
                Value_Text = "0".PadLeft(10)
            End If
            Line_Text = Line_Text & Value_Text

            ' Create Record.
            Line_Text = Line_Text.PadRight(72) & "  21"

            ' Create Record.
            Output_Lines.Add(Line_Text)

            ' Record 22
            '=========================================================

            ' Parameters MetStartHour/MetStartMin/MetStartDay/MetStartYear
            '-----------------------------------------------------------

            ' Find Value in MESH Parameters (MetStartHour).
            If Good_Value.ContainsKey("MetStartHour") = True Then
                ' Record 22 has four 10-column fields (hour, minute, day, year), 40 columns in
                ' all, and like records 20 and 21 it has no label after its number.
                Value_Text = Good_Value("MetStartHour").PadLeft(10)
            Else
                Value_Text = "0".PadLeft(10)
            End If
            Line_Text = Value_Text

            ' Find Value in MESH Parameters (MetStartMin).
            If Good_Value.ContainsKey("MetStartMin") = True Then
                Value_Text = Good_Value("MetStartMin").PadLeft(10)
            Else
                Value_Text = "0".PadLeft(10)
            End If
            Line_Text = Line_Text & Value_Text

            ' Find Value in MESH Parameters (MetStartDay).
            If Good_Value.ContainsKey("MetStartDay") = True Then
                Value_Text = Good_Value("MetStartDay").PadLeft(10)
            Else
                Value_Text = "0".PadLeft(10)
            End If
            Line_Text = Line_Text & Value_Text

            ' Find Value in MESH Parameters (MetStartYear).
            If Good_Value.ContainsKey("MetStartYear") = True Then
                Value_Text = Good_Value("MetStartYear").PadLeft(10)
            Else
                Value_Text = "0".PadLeft(10)
            End If
            ' MetStartYear fills columns 31 to 40, so PadRight adds 32 blanks.
            Line_Text = Line_Text & Value_Text

            ' Create Record.
            Line_Text = Line_Text.PadRight(72) & "  22"

            ' Create Record.
            Output_Lines.Add(Line_Text)

            ' Record 23
            '=========================================================

            ' Version: ParaMESH_1.2

            ' Create Record.
            Output_Lines.Add("123456789012345678901234567890123456789012345678901234567890123456789012  ParaMESH_1.2")

            '*********************************************************
            '***   WRITE OUTPUT FILE                               ***
            '*********************************************************

            ' Write ParaMESH File.
            If Not IsNothing(Output_Lines) Then
                ' Any exception from opening, writing or closing is turned into a message instead
                ' of propagating. Callers must therefore inspect the returned list to learn that
                ' the write failed.
                Try
                    ' StreamWriter(Path) creates the file, or truncates an existing one, as soon
                    ' as it is constructed, and it writes UTF-8 without a byte order mark. From
                    ' this point the earlier file content is gone.
                    Writer = New StreamWriter(Path)
                    With Writer
                        ' Lines are written in the order they were added to Output_Lines, which is the
                        ' record order the layout depends on.
                        For Each Element In Output_Lines
                            ' Each element is a String stored as Object in the ArrayList; CStr
                            ' converts it back. WriteLine then adds the environment's newline
                            ' after each record.
                            Line_Text = CStr(Element)
                            .WriteLine(Line_Text)
                        Next
                        ' Close flushes the buffered lines to the file. If Close itself throws,
                        ' the Catch block calls Close a second time.
                        .Close()
                    End With
                Catch ex As Exception
                    ' The failure is recorded as a message with the path, and the function still
                    ' returns normally.
                    SaveMessage("00A18", "Path: " & Path, Messages)
                    ' Writer is Nothing when the constructor itself failed, for example when
                    ' access to Path was denied, and then there is nothing to close.
                    If Not IsNothing(Writer) Then
                        Try
                            ' Closing inside its own empty Try keeps a second failure, such as a
                            ' flush that fails again, from escaping the Catch block and replacing
                            ' the recorded message with an exception.
                            Writer.Close()
                        Catch
                        End Try
                    End If
                End Try
            End If

        End If

        ' End Write (ParaMESH)
        Return Messages

    End Function

#End Region

End Class
