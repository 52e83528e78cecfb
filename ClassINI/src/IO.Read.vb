Imports System

Partial Public Class IO
    ''' <summary>
    ''' Parses the file at Path into the passed tables under File_ID and returns the messages
    ''' recorded; an empty result means the whole layout was read. Lines are addressed by
    ''' zero-based index and fields by fixed character columns, so every offset below is part of
    ''' the file format. Each field sits in its own Try, so a missing line or bad field stores
    ''' an empty value for that key and the remaining fields are still read.
    ''' </summary>
    Public Function Read(ByVal File_ID As String, ByVal Path As String, ByRef ParameterID As Dictionary(Of String, String), ByRef Value As Dictionary(Of String, String), ByRef BackupValue As Dictionary(Of String, String), ByRef Modified As Dictionary(Of String, Boolean), ByRef Optimize As Dictionary(Of String, Boolean), ByRef Verify As Dictionary(Of String, Boolean), ByRef ShowWarn As Dictionary(Of String, Boolean)) As List(Of SortedList)
        ' Read is both the return value and the message list. SaveMessage adds to it, and each
        ' later stage tests Read.Count = 0. A message recorded before a stage therefore stops that
        ' stage from running, and the caller gets back every message collected along the way.
        Read = New List(Of SortedList)
        ' Temp holds every line of the file as a padded string, in file order, so Temp.Item(n) is
        ' zero-based line n of the layout. It is filled completely before any field is parsed, and
        ' all parsing below works on it rather than on the reader.
        Dim Temp As New ArrayList
        ' File.Exists also returns False for an empty or invalid path and when the caller lacks
        ' permission to see the file. Each of those cases records 00A09 rather than throwing.
        If System.IO.File.Exists(Path) = False Then
            ' Only the path goes into the message text. Temp stays empty on this branch, so the
            ' reading block is skipped entirely.
            SaveMessage("00A09", "Path: " & Path, Read)
        Else
            ' The Try covers both opening and reading. A file that exists but cannot be opened,
            ' for example because it is locked or removed after the Exists check, lands in the
            ' catch below instead of escaping Read.
            Try
                ' The Using block disposes the reader even when ReadLine throws. Columns below are
                ' counted in characters after decoding, not in bytes, so a tab or any other single
                ' character takes exactly one column.
                Using Reader As New System.IO.StreamReader(Path)
                With Reader
                    ' Peek returns -1 only at the end of the stream, so blank lines are read
                    ' too and still count toward the fixed line positions.
                    Do While .Peek > -1
                        ' Padding every line to 72 characters keeps every fixed-column
                        ' Substring below in range, since no field ends past column 72 (LAMX:
                        ' 40 + 8*3 + 8 = 72). A short line therefore yields blank fields
                        ' rather than exceptions, and after Trim a blank field and an absent
                        ' one are both stored as "". Longer lines are not truncated, which
                        ' leaves room for the GRU text past column 76.
                        Temp.Add(.ReadLine.PadRight(72))
                    Loop
                    ' Close releases the file as soon as the last line is read, and End Using then
                    ' disposes the same reader as well.
                    .Close()
                End With
                End Using
            Catch ex As Exception
                ' A failure part-way through reading can leave Temp partly filled. This
                ' message makes Read non-empty, so none of those lines are parsed.
                SaveMessage("00A18", "Path: " & Path, Read)
            End Try
        End If
        ' A missing file also leaves Temp empty, so that case records this message in addition
        ' to 00A09.
        If Temp.Count < 1 Then SaveMessage("00A17", "Path: " & Path, Read)

        ' Parsing runs only when Read is still empty. From here on, a failing field is caught
        ' on its own and stored as an empty value instead of being reported.
        If Read.Count = 0 Then
            Try
                SaveValue(File_ID, "TITLE", Temp.Item(0).ToString.Substring(0, 72).Trim, ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, -1, -1)
            Catch ex As Exception
                ' Temp holds at least one padded line here, so the read itself stays in range.
                ' This catch also covers an exception thrown by SaveValue, which is then called a
                ' second time with an empty value.
                SaveValue(File_ID, "TITLE", "", ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, -1, -1)
            End Try
            Try
                SaveValue(File_ID, "NAME", Temp.Item(1).ToString.Substring(0, 72).Trim, ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, -1, -1)
            Catch ex As Exception
                SaveValue(File_ID, "NAME", "", ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, -1, -1)
            End Try
            Try
                SaveValue(File_ID, "PLACE", Temp.Item(2).ToString.Substring(0, 72).Trim, ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, -1, -1)
            Catch ex As Exception
                SaveValue(File_ID, "PLACE", "", ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, -1, -1)
            End Try
            Try
                SaveValue(File_ID, "DEGLAT", Temp.Item(3).ToString.Substring(0, 10).Trim, ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, -1, -1)
            Catch ex As Exception
                SaveValue(File_ID, "DEGLAT", "", ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, -1, -1)
            End Try
            Try
                ' DEGLON starts where DEGLAT ends: Substring(10, 10) reads columns 10 to 19.
                ' Header values are kept as text, so a sign or decimal point is passed on exactly
                ' as written.
                SaveValue(File_ID, "DEGLON", Temp.Item(3).ToString.Substring(10, 10).Trim, ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, -1, -1)
            Catch ex As Exception
                SaveValue(File_ID, "DEGLON", "", ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, -1, -1)
            End Try
            Try
                SaveValue(File_ID, "ZRFM", Temp.Item(3).ToString.Substring(20, 10).Trim, ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, -1, -1)
            Catch ex As Exception
                SaveValue(File_ID, "ZRFM", "", ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, -1, -1)
            End Try
            Try
                SaveValue(File_ID, "ZRFH", Temp.Item(3).ToString.Substring(30, 10).Trim, ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, -1, -1)
            Catch ex As Exception
                SaveValue(File_ID, "ZRFH", "", ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, -1, -1)
            End Try
            Try
                SaveValue(File_ID, "ZBLD", Temp.Item(3).ToString.Substring(40, 10).Trim, ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, -1, -1)
            Catch ex As Exception
                SaveValue(File_ID, "ZBLD", "", ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, -1, -1)
            End Try
            Try
                ' GC is 7 characters wide, columns 50 to 56. A value written into a 10-character
                ' slot here would spill its last three characters into ILW.
                SaveValue(File_ID, "GC", Temp.Item(3).ToString.Substring(50, 7).Trim, ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, -1, -1)
            Catch ex As Exception
                SaveValue(File_ID, "GC", "", ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, -1, -1)
            End Try
            Try
                ' ILW and GRID are each 5 characters wide. A value that runs into the next field
                ' is not detected; each key simply receives the characters inside its own columns.
                SaveValue(File_ID, "ILW", Temp.Item(3).ToString.Substring(57, 5).Trim, ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, -1, -1)
            Catch ex As Exception
                SaveValue(File_ID, "ILW", "", ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, -1, -1)
            End Try
            Try
                SaveValue(File_ID, "GRID", Temp.Item(3).ToString.Substring(62, 5).Trim, ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, -1, -1)
            Catch ex As Exception
                SaveValue(File_ID, "GRID", "", ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, -1, -1)
            End Try
            ' NRU stays 0 when its column is blank or not an integer. The message recorded
            ' below then makes Read non-empty, so the unit and date blocks are skipped, while
            ' the header values already stored are kept.
            Dim NRU As Integer = 0
            ' Unlike the fields above, the unit count is converted to a number because it sets the
            ' loop bound and the date-line positions. Convert.ToInt32 accepts an optional leading
            ' sign but rejects a decimal point, so "2.0" counts as invalid and records the message
            ' below.
            Try
                ' The column is trimmed before conversion, so surrounding spaces are accepted.
                ' A blank column throws and lands in the catch. A negative count skips the
                ' unit loop and makes the date-line indices negative, so those keys are stored
                ' empty.
                NRU = Convert.ToInt32(Temp.Item(3).ToString.Substring(67, 5).Trim)
            Catch ex As Exception
                ' The message counts from 1: line index 3 is the fourth line, and the unit count
                ' is the ninth field on it, after DEGLAT, DEGLON, ZRFM, ZRFH, ZBLD, GC, ILW and
                ' GRID. Only the file name is reported, not the full path given to Read.
                SaveMessage("00M05", "Column 9 in Line 4 of: " & System.IO.Path.GetFileName(Path), Read)
            End Try
            ' This check stops parsing after a bad unit count, while the header keys above are
            ' stored either way.
            If Read.Count = 0 Then
                For RU As Integer = 0 To NRU - 1
                    ' The first unit line can carry GRU text starting at column 76. Padding
                    ' only guarantees 72 characters, so a line of 76 characters or fewer
                    ' leaves GRU empty.
                    If Temp.Item(4 + (15 * RU)).ToString.Length > 76 Then
                        Try
                            ' The GRU text ends at the first slash or backslash anywhere on
                            ' the line, and a forward slash is checked first when both occur.
                            ' For example, with "Forest/x" starting at column 76, IndexOf("/")
                            ' is 82 and Substring(76, 6) gives "Forest". A separator before
                            ' column 76 gives a negative length, which throws and stores GRU
                            ' empty.
                            If Temp.Item(4 + (15 * RU)).ToString.Contains("/") = True Then
                                SaveValue(File_ID, "GRU", Temp.Item(4 + (15 * RU)).ToString.Substring(76, Temp.Item(4 + (15 * RU)).ToString.IndexOf("/") - 76).Trim, ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, RU, -1)
                            ElseIf Temp.Item(4 + (15 * RU)).ToString.Contains("\") = True Then
                                ' The backslash branch is reached only when the line has no
                                ' forward slash at all. IndexOf then finds the first backslash
                                ' anywhere on the line, so a backslash before column 76 also
                                ' throws here.
                                SaveValue(File_ID, "GRU", Temp.Item(4 + (15 * RU)).ToString.Substring(76, Temp.Item(4 + (15 * RU)).ToString.IndexOf("\") - 76).Trim, ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, RU, -1)
                            Else
                                ' With no separator, the rest of the line from column 76 is
                                ' used.
                                SaveValue(File_ID, "GRU", Temp.Item(4 + (15 * RU)).ToString.Substring(76).Trim, ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, RU, -1)
                            End If
                        Catch ex As Exception
                            ' This catch is reached when the separator lies before column 76, or
                            ' if SaveValue itself throws. GRU is then passed on as empty for this
                            ' unit.
                            SaveValue(File_ID, "GRU", "", ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, RU, -1)
                        End Try
                    Else
                        ' Every unit therefore receives a GRU call, with an empty value when its
                        ' first line is too short to reach column 76.
                        SaveValue(File_ID, "GRU", "", ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, RU, -1)
                    End If
                    ' Layered fields pass L as the last argument, and unit-wide fields pass
                    ' -1; the header passes -1 for both RU and L. The first unit line splits
                    ' into five 8-character FCAN fields at columns 0-39, followed by four LAMX
                    ' fields at 40-71.
                    For L As Integer = 0 To 4
                        ' For example, L = 3 reads Substring(24, 8), columns 24 to 31. The widest
                        ' read in this loop ends at 8 * 4 + 8 = 40, well inside the padded 72
                        ' columns.
                        Try
                            SaveValue(File_ID, "FCAN", Temp.Item(4 + (15 * RU)).ToString.Substring(0 + (8 * L), 8).Trim, ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, RU, L)
                        Catch ex As Exception
                            SaveValue(File_ID, "FCAN", "", ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, RU, L)
                        End Try
                    Next
                    ' LNZ0 uses the left half of the unit's second line (offset 5) the same way
                    ' FCAN uses the first: five 8-character values in columns 0 to 39. LAMN reads
                    ' the right half of this line further down.
                    For L As Integer = 0 To 4
                        Try
                            SaveValue(File_ID, "LNZ0", Temp.Item(5 + (15 * RU)).ToString.Substring(0 + (8 * L), 8).Trim, ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, RU, L)
                        Catch ex As Exception
                            SaveValue(File_ID, "LNZ0", "", ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, RU, L)
                        End Try
                    Next
                    ' ALVC reads the left half of the third unit line (offset 6), and CMAS later
                    ' reads columns 40 to 71 of that same line.
                    For L As Integer = 0 To 4
                        Try
                            SaveValue(File_ID, "ALVC", Temp.Item(6 + (15 * RU)).ToString.Substring(0 + (8 * L), 8).Trim, ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, RU, L)
                        Catch ex As Exception
                            SaveValue(File_ID, "ALVC", "", ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, RU, L)
                        End Try
                    Next
                    ' ALIC reads the left half of the fourth unit line (offset 7), and ROOT later
                    ' reads its right half.
                    For L As Integer = 0 To 4
                        Try
                            SaveValue(File_ID, "ALIC", Temp.Item(7 + (15 * RU)).ToString.Substring(0 + (8 * L), 8).Trim, ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, RU, L)
                        Catch ex As Exception
                            SaveValue(File_ID, "ALIC", "", ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, RU, L)
                        End Try
                    Next
                    ' The right halves of offsets 4 to 7 hold four values each, not five: L runs 0
                    ' to 3 over columns 40, 48, 56 and 64. For example, L = 3 reads Substring(64,
                    ' 8), which ends at column 71, the last padded column.
                    For L As Integer = 0 To 3
                        Try
                            SaveValue(File_ID, "LAMX", Temp.Item(4 + (15 * RU)).ToString.Substring(40 + (8 * L), 8).Trim, ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, RU, L)
                        Catch ex As Exception
                            SaveValue(File_ID, "LAMX", "", ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, RU, L)
                        End Try
                    Next
                    ' LAMN takes the right half of offset 5, so it shares a line with LNZ0.
                    For L As Integer = 0 To 3
                        Try
                            SaveValue(File_ID, "LAMN", Temp.Item(5 + (15 * RU)).ToString.Substring(40 + (8 * L), 8).Trim, ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, RU, L)
                        Catch ex As Exception
                            SaveValue(File_ID, "LAMN", "", ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, RU, L)
                        End Try
                    Next
                    ' CMAS takes the right half of offset 6, the line whose left half gave ALVC.
                    For L As Integer = 0 To 3
                        Try
                            SaveValue(File_ID, "CMAS", Temp.Item(6 + (15 * RU)).ToString.Substring(40 + (8 * L), 8).Trim, ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, RU, L)
                        Catch ex As Exception
                            SaveValue(File_ID, "CMAS", "", ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, RU, L)
                        End Try
                    Next
                    ' ROOT takes the right half of offset 7, the line whose left half gave ALIC.
                    For L As Integer = 0 To 3
                        Try
                            SaveValue(File_ID, "ROOT", Temp.Item(7 + (15 * RU)).ToString.Substring(40 + (8 * L), 8).Trim, ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, RU, L)
                        Catch ex As Exception
                            SaveValue(File_ID, "ROOT", "", ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, RU, L)
                        End Try
                    Next
                    ' From offset 8 on, both halves of a line hold four 8-character values. QA50
                    ' is read from the right half before RSMN is read from the left, so the call
                    ' order does not follow column order; only the offsets decide which text each
                    ' key gets.
                    For L As Integer = 0 To 3
                        Try
                            SaveValue(File_ID, "QA50", Temp.Item(8 + (15 * RU)).ToString.Substring(40 + (8 * L), 8).Trim, ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, RU, L)
                        Catch ex As Exception
                            SaveValue(File_ID, "QA50", "", ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, RU, L)
                        End Try
                    Next
                    ' RSMN covers columns 0 to 31 only. Because these left-half loops stop at L =
                    ' 3, columns 32 to 39 of offset 8 are never read.
                    For L As Integer = 0 To 3
                        Try
                            SaveValue(File_ID, "RSMN", Temp.Item(8 + (15 * RU)).ToString.Substring(0 + (8 * L), 8).Trim, ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, RU, L)
                        Catch ex As Exception
                            SaveValue(File_ID, "RSMN", "", ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, RU, L)
                        End Try
                    Next
                    ' Offset 9 holds VPDA at columns 0 to 31 and VPDB at columns 40 to 71, again
                    ' leaving 32 to 39 unread.
                    For L As Integer = 0 To 3
                        Try
                            SaveValue(File_ID, "VPDA", Temp.Item(9 + (15 * RU)).ToString.Substring(0 + (8 * L), 8).Trim, ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, RU, L)
                        Catch ex As Exception
                            SaveValue(File_ID, "VPDA", "", ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, RU, L)
                        End Try
                    Next
                    For L As Integer = 0 To 3
                        Try
                            SaveValue(File_ID, "VPDB", Temp.Item(9 + (15 * RU)).ToString.Substring(40 + (8 * L), 8).Trim, ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, RU, L)
                        Catch ex As Exception
                            SaveValue(File_ID, "VPDB", "", ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, RU, L)
                        End Try
                    Next
                    ' Offset 10 follows the same split, with PSGA on the left and PSGB from column
                    ' 40.
                    For L As Integer = 0 To 3
                        Try
                            SaveValue(File_ID, "PSGA", Temp.Item(10 + (15 * RU)).ToString.Substring(0 + (8 * L), 8).Trim, ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, RU, L)
                        Catch ex As Exception
                            SaveValue(File_ID, "PSGA", "", ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, RU, L)
                        End Try
                    Next
                    For L As Integer = 0 To 3
                        Try
                            SaveValue(File_ID, "PSGB", Temp.Item(10 + (15 * RU)).ToString.Substring(40 + (8 * L), 8).Trim, ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, RU, L)
                        Catch ex As Exception
                            SaveValue(File_ID, "PSGB", "", ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, RU, L)
                        End Try
                    Next
                    ' Offset 11 switches to unit-wide values, so the layer argument is -1. DRN,
                    ' SDEP, FARE and DDEN sit side by side at columns 0, 8, 16 and 24, each 8
                    ' wide, and columns 32 to 71 are not read.
                    Try
                        SaveValue(File_ID, "DRN", Temp.Item(11 + (15 * RU)).ToString.Substring(0, 8).Trim, ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, RU, -1)
                    Catch ex As Exception
                        SaveValue(File_ID, "DRN", "", ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, RU, -1)
                    End Try
                    Try
                        SaveValue(File_ID, "SDEP", Temp.Item(11 + (15 * RU)).ToString.Substring(8, 8).Trim, ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, RU, -1)
                    Catch ex As Exception
                        SaveValue(File_ID, "SDEP", "", ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, RU, -1)
                    End Try
                    Try
                        SaveValue(File_ID, "FARE", Temp.Item(11 + (15 * RU)).ToString.Substring(16, 8).Trim, ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, RU, -1)
                    Catch ex As Exception
                        SaveValue(File_ID, "FARE", "", ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, RU, -1)
                    End Try
                    Try
                        SaveValue(File_ID, "DDEN", Temp.Item(11 + (15 * RU)).ToString.Substring(24, 8).Trim, ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, RU, -1)
                    Catch ex As Exception
                        SaveValue(File_ID, "DDEN", "", ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, RU, -1)
                    End Try
                    ' Offset 12 has the same four-field layout: XSLP, GRKF, WFSF and WFCI at
                    ' columns 0, 8, 16 and 24, with the rest of the line unread.
                    Try
                        SaveValue(File_ID, "XSLP", Temp.Item(12 + (15 * RU)).ToString.Substring(0, 8).Trim, ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, RU, -1)
                    Catch ex As Exception
                        SaveValue(File_ID, "XSLP", "", ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, RU, -1)
                    End Try
                    Try
                        SaveValue(File_ID, "GRKF", Temp.Item(12 + (15 * RU)).ToString.Substring(8, 8).Trim, ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, RU, -1)
                    Catch ex As Exception
                        SaveValue(File_ID, "GRKF", "", ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, RU, -1)
                    End Try
                    Try
                        SaveValue(File_ID, "WFSF", Temp.Item(12 + (15 * RU)).ToString.Substring(16, 8).Trim, ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, RU, -1)
                    Catch ex As Exception
                        SaveValue(File_ID, "WFSF", "", ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, RU, -1)
                    End Try
                    Try
                        SaveValue(File_ID, "WFCI", Temp.Item(12 + (15 * RU)).ToString.Substring(24, 8).Trim, ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, RU, -1)
                    Catch ex As Exception
                        SaveValue(File_ID, "WFCI", "", ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, RU, -1)
                    End Try
                    ' The next lines use 10-character fields. SAND reads three layer values from
                    ' offset 13 at columns 0, 10 and 20; for example, L = 2 reads Substring(20,
                    ' 10), columns 20 to 29. Only three layers are read here, compared with four
                    ' or five above.
                    For L As Integer = 0 To 2
                        Try
                            SaveValue(File_ID, "SAND", Temp.Item(13 + (15 * RU)).ToString.Substring(0 + (10 * L), 10).Trim, ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, RU, L)
                        Catch ex As Exception
                            SaveValue(File_ID, "SAND", "", ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, RU, L)
                        End Try
                    Next
                    ' CLAY reads the same three columns on offset 14.
                    For L As Integer = 0 To 2
                        Try
                            SaveValue(File_ID, "CLAY", Temp.Item(14 + (15 * RU)).ToString.Substring(0 + (10 * L), 10).Trim, ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, RU, L)
                        Catch ex As Exception
                            SaveValue(File_ID, "CLAY", "", ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, RU, L)
                        End Try
                    Next
                    ' ORGM reads the same three columns on offset 15.
                    For L As Integer = 0 To 2
                        Try
                            SaveValue(File_ID, "ORGM", Temp.Item(15 + (15 * RU)).ToString.Substring(0 + (10 * L), 10).Trim, ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, RU, L)
                        Catch ex As Exception
                            SaveValue(File_ID, "ORGM", "", ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, RU, L)
                        End Try
                    Next
                    ' Offset 16 mixes layered and unit-wide values. TBAR's three layers fill
                    ' columns 0 to 29, and TCAN, TSNO and TPND follow at 30, 40 and 50 with layer
                    ' -1.
                    For L As Integer = 0 To 2
                        Try
                            SaveValue(File_ID, "TBAR", Temp.Item(16 + (15 * RU)).ToString.Substring(0 + (10 * L), 10).Trim, ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, RU, L)
                        Catch ex As Exception
                            SaveValue(File_ID, "TBAR", "", ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, RU, L)
                        End Try
                    Next
                    Try
                        SaveValue(File_ID, "TCAN", Temp.Item(16 + (15 * RU)).ToString.Substring(30, 10).Trim, ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, RU, -1)
                    Catch ex As Exception
                        SaveValue(File_ID, "TCAN", "", ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, RU, -1)
                    End Try
                    Try
                        SaveValue(File_ID, "TSNO", Temp.Item(16 + (15 * RU)).ToString.Substring(40, 10).Trim, ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, RU, -1)
                    Catch ex As Exception
                        SaveValue(File_ID, "TSNO", "", ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, RU, -1)
                    End Try
                    Try
                        SaveValue(File_ID, "TPND", Temp.Item(16 + (15 * RU)).ToString.Substring(50, 10).Trim, ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, RU, -1)
                    Catch ex As Exception
                        SaveValue(File_ID, "TPND", "", ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, RU, -1)
                    End Try
                    ' Offset 17 holds six layered values and one unit-wide value. THLQ layers sit
                    ' at 0, 10 and 20, THIC layers at 30, 40 and 50 (30 + 10 * L), and ZPND at 60
                    ' to 69.
                    For L As Integer = 0 To 2
                        Try
                            SaveValue(File_ID, "THLQ", Temp.Item(17 + (15 * RU)).ToString.Substring(0 + (10 * L), 10).Trim, ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, RU, L)
                        Catch ex As Exception
                            SaveValue(File_ID, "THLQ", "", ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, RU, L)
                        End Try
                    Next
                    For L As Integer = 0 To 2
                        Try
                            SaveValue(File_ID, "THIC", Temp.Item(17 + (15 * RU)).ToString.Substring(30 + (10 * L), 10).Trim, ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, RU, L)
                        Catch ex As Exception
                            SaveValue(File_ID, "THIC", "", ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, RU, L)
                        End Try
                    Next
                    Try
                        SaveValue(File_ID, "ZPND", Temp.Item(17 + (15 * RU)).ToString.Substring(60, 10).Trim, ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, RU, -1)
                    Catch ex As Exception
                        SaveValue(File_ID, "ZPND", "", ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, RU, -1)
                    End Try
                    ' Offset 18 is the last line of the unit block, with six unit-wide
                    ' 10-character fields at columns 0 to 59. The next unit, if any, starts on the
                    ' following line, at 4 + 15 * (RU + 1).
                    Try
                        SaveValue(File_ID, "RCAN", Temp.Item(18 + (15 * RU)).ToString.Substring(0, 10).Trim, ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, RU, -1)
                    Catch ex As Exception
                        SaveValue(File_ID, "RCAN", "", ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, RU, -1)
                    End Try
                    Try
                        SaveValue(File_ID, "SCAN", Temp.Item(18 + (15 * RU)).ToString.Substring(10, 10).Trim, ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, RU, -1)
                    Catch ex As Exception
                        SaveValue(File_ID, "SCAN", "", ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, RU, -1)
                    End Try
                    Try
                        SaveValue(File_ID, "SNO", Temp.Item(18 + (15 * RU)).ToString.Substring(20, 10).Trim, ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, RU, -1)
                    Catch ex As Exception
                        SaveValue(File_ID, "SNO", "", ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, RU, -1)
                    End Try
                    Try
                        SaveValue(File_ID, "ALBS", Temp.Item(18 + (15 * RU)).ToString.Substring(30, 10).Trim, ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, RU, -1)
                    Catch ex As Exception
                        SaveValue(File_ID, "ALBS", "", ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, RU, -1)
                    End Try
                    Try
                        SaveValue(File_ID, "RHOS", Temp.Item(18 + (15 * RU)).ToString.Substring(40, 10).Trim, ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, RU, -1)
                    Catch ex As Exception
                        SaveValue(File_ID, "RHOS", "", ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, RU, -1)
                    End Try
                    Try
                        SaveValue(File_ID, "GRO", Temp.Item(18 + (15 * RU)).ToString.Substring(50, 10).Trim, ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, RU, -1)
                    Catch ex As Exception
                        SaveValue(File_ID, "GRO", "", ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, RU, -1)
                    End Try
                Next
                Try
                    ' Each date line holds 10-character fields at columns 0, 10, 20, 30, 40
                    ' and 50. Values are stored as trimmed text and are not converted or
                    ' range-checked here.
                    SaveValue(File_ID, "HourlyStartDay", Temp.Item(19 + (15 * (NRU - 1))).ToString.Substring(0, 10).Trim, ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, -1, -1)
                Catch ex As Exception
                    ' A file that ends before the date lines lands in each of these catches, so
                    ' every date key is still passed on, with an empty value.
                    SaveValue(File_ID, "HourlyStartDay", "", ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, -1, -1)
                End Try
                Try
                    SaveValue(File_ID, "HourlyStopDay", Temp.Item(19 + (15 * (NRU - 1))).ToString.Substring(10, 10).Trim, ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, -1, -1)
                Catch ex As Exception
                    SaveValue(File_ID, "HourlyStopDay", "", ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, -1, -1)
                End Try
                Try
                    SaveValue(File_ID, "DailyStartDay", Temp.Item(19 + (15 * (NRU - 1))).ToString.Substring(20, 10).Trim, ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, -1, -1)
                Catch ex As Exception
                    SaveValue(File_ID, "DailyStartDay", "", ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, -1, -1)
                End Try
                Try
                    SaveValue(File_ID, "DailyStopDay", Temp.Item(19 + (15 * (NRU - 1))).ToString.Substring(30, 10).Trim, ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, -1, -1)
                Catch ex As Exception
                    SaveValue(File_ID, "DailyStopDay", "", ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, -1, -1)
                End Try
                Try
                    SaveValue(File_ID, "SimStartDay", Temp.Item(19 + (15 * (NRU - 1))).ToString.Substring(40, 10).Trim, ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, -1, -1)
                Catch ex As Exception
                    SaveValue(File_ID, "SimStartDay", "", ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, -1, -1)
                End Try
                Try
                    SaveValue(File_ID, "SimStopDay", Temp.Item(19 + (15 * (NRU - 1))).ToString.Substring(50, 10).Trim, ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, -1, -1)
                Catch ex As Exception
                    SaveValue(File_ID, "SimStopDay", "", ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, -1, -1)
                End Try
                ' The second date line holds years in the same column order as the days above,
                ' so field N here carries the key matching field N of the previous line.
                Try
                    SaveValue(File_ID, "HourlyStartYear", Temp.Item(20 + (15 * (NRU - 1))).ToString.Substring(0, 10).Trim, ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, -1, -1)
                Catch ex As Exception
                    SaveValue(File_ID, "HourlyStartYear", "", ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, -1, -1)
                End Try
                Try
                    SaveValue(File_ID, "HourlyStopYear", Temp.Item(20 + (15 * (NRU - 1))).ToString.Substring(10, 10).Trim, ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, -1, -1)
                Catch ex As Exception
                    SaveValue(File_ID, "HourlyStopYear", "", ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, -1, -1)
                End Try
                Try
                    SaveValue(File_ID, "DailyStartYear", Temp.Item(20 + (15 * (NRU - 1))).ToString.Substring(20, 10).Trim, ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, -1, -1)
                Catch ex As Exception
                    SaveValue(File_ID, "DailyStartYear", "", ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, -1, -1)
                End Try
                Try
                    SaveValue(File_ID, "DailyStopYear", Temp.Item(20 + (15 * (NRU - 1))).ToString.Substring(30, 10).Trim, ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, -1, -1)
                Catch ex As Exception
                    SaveValue(File_ID, "DailyStopYear", "", ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, -1, -1)
                End Try
                Try
                    SaveValue(File_ID, "SimStartYear", Temp.Item(20 + (15 * (NRU - 1))).ToString.Substring(40, 10).Trim, ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, -1, -1)
                Catch ex As Exception
                    SaveValue(File_ID, "SimStartYear", "", ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, -1, -1)
                End Try
                Try
                    SaveValue(File_ID, "SimStopYear", Temp.Item(20 + (15 * (NRU - 1))).ToString.Substring(50, 10).Trim, ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, -1, -1)
                Catch ex As Exception
                    SaveValue(File_ID, "SimStopYear", "", ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, -1, -1)
                End Try
                ' The third date line has only four fields, at columns 0, 10, 20 and 30,
                ' giving the meteorology start hour, minute, day and year.
                Try
                    ' Index 21 + 15 * (NRU - 1) is the last line the layout reads. Any further
                    ' lines are held in Temp but never parsed, and no message is recorded for
                    ' them.
                    SaveValue(File_ID, "MetStartHour", Temp.Item(21 + (15 * (NRU - 1))).ToString.Substring(0, 10).Trim, ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, -1, -1)
                Catch ex As Exception
                    SaveValue(File_ID, "MetStartHour", "", ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, -1, -1)
                End Try
                Try
                    SaveValue(File_ID, "MetStartMin", Temp.Item(21 + (15 * (NRU - 1))).ToString.Substring(10, 10).Trim, ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, -1, -1)
                Catch ex As Exception
                    SaveValue(File_ID, "MetStartMin", "", ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, -1, -1)
                End Try
                Try
                    SaveValue(File_ID, "MetStartDay", Temp.Item(21 + (15 * (NRU - 1))).ToString.Substring(20, 10).Trim, ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, -1, -1)
                Catch ex As Exception
                    SaveValue(File_ID, "MetStartDay", "", ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, -1, -1)
                End Try
                Try
                    SaveValue(File_ID, "MetStartYear", Temp.Item(21 + (15 * (NRU - 1))).ToString.Substring(30, 10).Trim, ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, -1, -1)
                Catch ex As Exception
                    SaveValue(File_ID, "MetStartYear", "", ParameterID, Value, BackupValue, Modified, Optimize, Verify, ShowWarn, -1, -1)
                End Try
            End If
        End If
    End Function
End Class
