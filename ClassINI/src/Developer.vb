' Builds a fixed-layout editing form for one keyed group of settings: View turns flat dictionaries
' of "file;field[index]" keys into a grid of styled TextBoxes placed in character cells on a
' panel. Every editable box is styled by Normal and every label or read-only box by Fixed, and
' then SetField rebuilds the full key for a field name and optional 0-based indices and fills the
' box only when that key exists. The number of repeated 15-row blocks is not stored anywhere; View
' derives it from the highest index found among the DRN keys before it lays out any block. Keys
' whose DRN index cannot be parsed are recorded through SaveMessage, and the collected messages
' are the result of View.
Option Explicit On
Option Infer Off

Imports System.Drawing
Imports System.Windows.Forms

''' <summary>
''' Holds no fields, so every method works only on its arguments and the same instance can build any
''' number of panels.
''' </summary>
Public Class Developer
    ''' <summary>
    ''' Appends a one-entry SortedList pairing a message code with its detail text to the caller's
    ''' list; View uses it to report keys it could not parse without stopping the layout.
    ''' </summary>
    Public Sub SaveMessage(ByVal Obj_ID As String, ByVal Obj_Detail As String, ByRef Obj_Message As List(Of SortedList))
        Dim Message As New SortedList
        ' Each message gets its own SortedList, so the same code can be logged many times without
        ' a duplicate-key error.
        Message.Add(Obj_ID, Obj_Detail)
        Obj_Message.Add(Message)
    End Sub

    ''' <summary>
    ''' Gives an editable box the shared borderless look; every box in View passes through here,
    ''' either directly or through Fixed.
    ''' </summary>
    Public Sub Normal(ByRef Obj_Control As TextBox)
        With Obj_Control
            .BackColor = SystemColors.Window
            .BorderStyle = BorderStyle.None
            ' A monospace font makes every character the same width, which the layout in View
            ' relies on: all positions and widths there are whole multiples of a 7-pixel by
            ' 13-pixel character cell.
            .Font = New Font(FontFamily.GenericMonospace, 9)
            .Margin = Padding.Empty
        End With
    End Sub

    ''' <summary>
    ''' Styles a box as a read-only label that the Tab key skips; used for row numbers, field-name
    ''' captions, the derived block count and the ruler.
    ''' </summary>
    Public Sub Fixed(ByRef Obj_Control As TextBox)
        ' Normal runs first so that the read-only and tab settings are applied on top of the
        ' shared style.
        Call Normal(Obj_Control)
        With Obj_Control
            .ReadOnly = True
            .TabStop = False
        End With
    End Sub

    ''' <summary>
    ''' Fills one box from the Value dictionary by rebuilding the key that names it. Obj_Count and
    ''' Obj_Field are 0-based loop positions; the key uses them 1-based. When the key is missing,
    ''' the box keeps an empty Name and Text and the default MaxLength, so it appears blank and
    ''' cannot be matched back to a key by name.
    ''' </summary>
    Public Sub SetField(ByRef Obj_Control As TextBox, ByVal File_ID As String, ByVal Obj_ID As String,
        ByVal Value As Dictionary(Of String, String), ByVal MaxLength As Dictionary(Of String, Integer),
        Optional ByVal Obj_Count As Integer = -1, Optional ByVal Obj_Field As Integer = -1)
        ' Inserts ";name" just before the last character of File_ID. For a File_ID such as "[F]",
        ' Insert at index 2 gives "[F;TITLE]". An empty File_ID gives index -1, and String.Insert
        ' throws ArgumentOutOfRangeException.
        Dim File_Key As String = File_ID.Insert((File_ID.Length - 1), ";" & Obj_ID)
        ' File_Key stays free of any index so that it can serve as the MaxLength lookup below.
        Dim Obj_Key As String = File_Key

        ' The two-index form is chosen only when both indices are set. Block 0, field 2 of FCAN
        ' becomes "[F;FCAN[1:3]]". If only Obj_Field is set, neither branch applies and the key
        ' gets no index at all.
        If Obj_Count > -1 And Obj_Field > -1 Then
            Obj_Key = Obj_Key.Insert((Obj_Key.Length - 1), "[" & (Obj_Count + 1).ToString & ":" & (Obj_Field + 1).ToString & "]")
        ElseIf Obj_Count > -1 Then
            ' The count-only form is used for values held once per block. Block 1 of DRN becomes
            ' "[F;DRN[2]]".
            Obj_Key = Obj_Key.Insert((Obj_Key.Length - 1), "[" & (Obj_Count + 1).ToString & "]")
        Else
            'DO NOTHING
        End If

        With Obj_Control
            ' Name and Text are set together only for keys that exist, so a named box always maps
            ' back to a real entry.
            If Value.ContainsKey(Obj_Key) = True Then
                .Name = Obj_Key
                .Text = Value(Obj_Key)
                ' The length limit is looked up without the index, so every cell of one field
                ' name, such as all FCAN cells in all blocks, shares one MaxLength.
                If MaxLength.ContainsKey(File_Key) = True Then
                    .MaxLength = MaxLength(File_Key)
                End If
            End If
        End With
    End Sub

    ''' <summary>
    ''' Reduces a full key to its field part by taking the text between the first ";" and the last
    ''' "]". Keys lacking either character come back unchanged.
    ''' </summary>
    Public Function ReturnKey(ByVal File_ID As String, ByRef Obj_ID As String) As String
        ' Both characters must be present, or the Substring arithmetic below would use a -1 index.
        If Obj_ID.Contains(";") = True And Obj_ID.Contains("]") = True Then
            ' For "[F;FCAN[1:3]]": IndexOf(";") is 2 and LastIndexOf("]") is 12, so the length is
            ' 12 - 2 - 1 = 9 and Substring(3, 9) gives "FCAN[1:3]". For "[F;TITLE]" the result is
            ' "TITLE".
            Return Obj_ID.Substring((Obj_ID.IndexOf(";") + 1), (Obj_ID.LastIndexOf("]") - Obj_ID.IndexOf(";") - 1))
        Else
            Return Obj_ID
        End If
    End Function

    ''' <summary>
    ''' Adds the whole form to Obj_Panel in a fixed order: three full-width text rows, the row-3
    ''' scalar fields, one 15-row block per DRN index, three date and time rows, and a ruler.
    ''' Positions are row and column counts multiplied by the cell size. View never removes controls
    ''' already on the panel, so each call appends a full new set. It returns the parse messages
    ''' collected along the way.
    ''' </summary>
    Public Function View(ByRef Obj_Panel As Panel, ByVal File_ID As String,
        ByVal Value As Dictionary(Of String, String), ByVal Name As Dictionary(Of String, String),
        ByVal MaxLength As Dictionary(Of String, Integer)) As List(Of SortedList)
        ' Stays empty unless a DRN key fails to parse; the caller receives it as the return value.
        Dim Message As New List(Of SortedList)

        Dim Value_tmp As New Dictionary(Of String, String)
        Dim Name_tmp As New Dictionary(Of String, String)

        ' Pixel size of one character cell for the 9-point monospace font set in Normal. A box at
        ' column c and row r sits at x = c*7 and y = r*13, so column 72 is x = 504.
        Dim CharHt As Integer = 13
        Dim CharWd As Integer = 7

        ' Both counters are declared outside their loops because GRU_Count is still read after the
        ' block loop ends, to place the trailing rows.
        Dim GRU_Count As Integer = 0 'NUM_GRUS
        Dim GRU_Field As Integer = 0 'NUM_GRUS
        ' Highest DRN index found; it sets both the displayed block count and the number of blocks
        ' drawn.
        Dim DRN_Max As Integer = 0 'NUM_DRAINS

        ' Keeps only keys that contain File_ID minus its last character, such as "[F" for "[F]",
        ' and stores them under their short form from ReturnKey, for example "DRN[3]".
        For Each File_Key As String In Value.Keys
            If File_Key.Contains(File_ID.Substring(0, (File_ID.Length - 1))) = True Then
                ' Dictionary.Add throws ArgumentException if two source keys reduce to the same
                ' short key, so those keys must be unique.
                Value_tmp.Add(ReturnKey(File_ID, File_Key), Value(File_Key))
            End If
        Next

        ' Applies the same prefix filter and key reduction to the Name dictionary.
        For Each File_Key As String In Name.Keys
            If File_Key.Contains(File_ID.Substring(0, (File_ID.Length - 1))) = True Then
                Name_tmp.Add(ReturnKey(File_ID, File_Key), Name(File_Key))
            End If
        Next

        ' Every bare .Add inside this block appends to the panel's Controls collection; the order
        ' of the calls is the order the controls are added.
        With Obj_Panel.Controls
            'CHANGE TABLE TITLE AREA(.SHED)
            Dim ioTitle_ID As New TextBox
            ' Styling runs before SetField so that the name, text and length limit that SetField
            ' sets are the final values.
            Call Normal(ioTitle_ID)
            With ioTitle_ID
                Call SetField(ioTitle_ID, File_ID, "TITLE", Value, MaxLength)
                ' The title spans columns 2 to 71 (x = 14, width 490 pixels), which ends exactly
                ' where the row-number label at column 72 begins.
                .SetBounds((2 * CharWd), (0 * CharHt), (70 * CharWd), CharHt)
            End With
            .Add(ioTitle_ID)
            Dim ioTitle_Re As New TextBox
            Call Fixed(ioTitle_Re)
            With ioTitle_Re
                ' Row labels are two spaces and a two-digit number, so 1 becomes "  01", four
                ' characters wide.
                .Text = ("  " & (1).ToString("00"))
                ' Every row label starts at column 72 = 2 + 70, and its width follows its text
                ' length: 4 characters is 28 pixels.
                .SetBounds(((2 + 70) * CharWd), (0 * CharHt), (.Text.Length * CharWd), CharHt)
            End With
            .Add(ioTitle_Re)

            Dim ioName_ID As New TextBox
            Call Normal(ioName_ID)
            With ioName_ID
                Call SetField(ioName_ID, File_ID, "NAME", Value, MaxLength)
                .SetBounds((2 * CharWd), (1 * CharHt), (70 * CharWd), CharHt)
            End With
            .Add(ioName_ID)
            Dim ioName_Re As New TextBox
            Call Fixed(ioName_Re)
            With ioName_Re
                .Text = ("  " & (2).ToString("00"))
                .SetBounds(((2 + 70) * CharWd), (1 * CharHt), (.Text.Length * CharWd), CharHt)
            End With
            .Add(ioName_Re)

            Dim ioPlace_ID As New TextBox
            Call Normal(ioPlace_ID)
            With ioPlace_ID
                Call SetField(ioPlace_ID, File_ID, "PLACE", Value, MaxLength)
                .SetBounds((2 * CharWd), (2 * CharHt), (70 * CharWd), CharHt)
            End With
            .Add(ioPlace_ID)
            Dim ioPlace_Re As New TextBox
            Call Fixed(ioPlace_Re)
            With ioPlace_Re
                .Text = ("  " & (3).ToString("00"))
                .SetBounds(((2 + 70) * CharWd), (2 * CharHt), (.Text.Length * CharWd), CharHt)
            End With
            .Add(ioPlace_Re)

            'ADD ROW 03
            Dim ioDEGLAT_ID As New TextBox
            ' Row 3 packs eight scalar fields side by side: six 10-column fields are followed by
            ' GC (7 columns at 50), ILW (5 at 57) and GRID (5 at 62), and the derived count box
            ' fills columns 67 to 71.
            Call Normal(ioDEGLAT_ID)
            With ioDEGLAT_ID
                Call SetField(ioDEGLAT_ID, File_ID, "DEGLAT", Value, MaxLength)
                ' Numeric fields are right-aligned so that the digits line up under the ruler
                ' columns.
                .TextAlign = HorizontalAlignment.Right
                .SetBounds(((0 * CharWd) + 0), (3 * CharHt), (10 * CharWd), CharHt)
            End With
            .Add(ioDEGLAT_ID)
            Dim ioDEGLON_ID As New TextBox
            Call Normal(ioDEGLON_ID)
            With ioDEGLON_ID
                Call SetField(ioDEGLON_ID, File_ID, "DEGLON", Value, MaxLength)
                .TextAlign = HorizontalAlignment.Right
                .SetBounds(((10 * CharWd) + 0), (3 * CharHt), (10 * CharWd), CharHt)
            End With
            .Add(ioDEGLON_ID)
            Dim ioZRFM_ID As New TextBox
            Call Normal(ioZRFM_ID)
            With ioZRFM_ID
                Call SetField(ioZRFM_ID, File_ID, "ZRFM", Value, MaxLength)
                .TextAlign = HorizontalAlignment.Right
                .SetBounds(((20 * CharWd) + 0), (3 * CharHt), (10 * CharWd), CharHt)
            End With
            .Add(ioZRFM_ID)
            Dim ioZRFH_ID As New TextBox
            Call Normal(ioZRFH_ID)
            With ioZRFH_ID
                Call SetField(ioZRFH_ID, File_ID, "ZRFH", Value, MaxLength)
                .TextAlign = HorizontalAlignment.Right
                .SetBounds(((30 * CharWd) + 0), (3 * CharHt), (10 * CharWd), CharHt)
            End With
            .Add(ioZRFH_ID)
            Dim ioZBLD_ID As New TextBox
            Call Normal(ioZBLD_ID)
            With ioZBLD_ID
                Call SetField(ioZBLD_ID, File_ID, "ZBLD", Value, MaxLength)
                .TextAlign = HorizontalAlignment.Right
                .SetBounds(((40 * CharWd) + 0), (3 * CharHt), (10 * CharWd), CharHt)
            End With
            .Add(ioZBLD_ID)
            Dim ioGC_ID As New TextBox
            Call Normal(ioGC_ID)
            With ioGC_ID
                Call SetField(ioGC_ID, File_ID, "GC", Value, MaxLength)
                .TextAlign = HorizontalAlignment.Right
                ' GC is 7 columns wide, unlike the 10 columns of its neighbours, so that ILW can
                ' start at column 57.
                .SetBounds(((50 * CharWd) + 0), (3 * CharHt), (7 * CharWd), CharHt)
            End With
            .Add(ioGC_ID)
            Dim ioILW_ID As New TextBox
            Call Normal(ioILW_ID)
            With ioILW_ID
                Call SetField(ioILW_ID, File_ID, "ILW", Value, MaxLength)
                .TextAlign = HorizontalAlignment.Right
                .SetBounds(((57 * CharWd) + 0), (3 * CharHt), (5 * CharWd), CharHt)
            End With
            .Add(ioILW_ID)
            Dim ioGRID_ID As New TextBox
            Call Normal(ioGRID_ID)
            With ioGRID_ID
                Call SetField(ioGRID_ID, File_ID, "GRID", Value, MaxLength)
                .TextAlign = HorizontalAlignment.Right
                .SetBounds(((62 * CharWd) + 0), (3 * CharHt), (5 * CharWd), CharHt)
            End With
            .Add(ioGRID_ID)

            ' This scan must finish before the count box and the block loop are built, because
            ' both take DRN_Max. It runs over the reduced keys, so any key containing "DRN" is
            ' examined.
            For Each Obj_Key As String In Value_tmp.Keys
                If Obj_Key.Contains("DRN") = True Then
                    Dim Count As Integer
                    Try
                        ' Reads the digits between the first "[" and the last "]". "DRN[3]" gives
                        ' 3. A two-index key such as "DRN[1:2]" or a key with no brackets fails
                        ' here and is sent to the Catch.
                        Count = Convert.ToInt32(Obj_Key.Substring((Obj_Key.IndexOf("[") + 1), (Obj_Key.LastIndexOf("]") - Obj_Key.IndexOf("[") - 1)))
                        ' Keeps the maximum rather than counting keys, so DRN[1] and DRN[3] alone
                        ' give 3 blocks. Block 2 is still drawn, and its cells stay blank because
                        ' its keys are missing.
                        If Count > DRN_Max = True Then DRN_Max = Count
                    Catch ex As Exception
                        ' A bad key is logged with its short form and skipped; the scan and the
                        ' layout go on with the other keys.
                        Call Me.SaveMessage("00A26", "ID: " & Obj_Key, Message)
                    End Try
                End If
            Next

            ' The block count is shown read-only and highlighted because it comes from the DRN
            ' keys rather than from any stored value. Its fixed Name "GRU_COUNT" is not a key in
            ' the Value dictionary.
            Dim ioGRU_COUNT As New TextBox
            Call Fixed(ioGRU_COUNT)
            With ioGRU_COUNT
                .ForeColor = SystemColors.Highlight
                .Name = "GRU_COUNT"
                .TextAlign = HorizontalAlignment.Right
                .Text = DRN_Max.ToString
                ' Columns 67 to 71 close row 3 right before its row label at column 72.
                .SetBounds(((67 * CharWd) + 0), (3 * CharHt), (5 * CharWd), CharHt)
            End With
            .Add(ioGRU_COUNT)
            Dim ioGRU_Re As New TextBox
            Call Fixed(ioGRU_Re)
            With ioGRU_Re
                .Text = ("  " & (4).ToString("00"))
                .SetBounds(((2 + 70) * CharWd), (3 * CharHt), (.Text.Length * CharWd), CharHt)
            End With
            .Add(ioGRU_Re)

            'ADD ROW 04
            For GRU_Count = 0 To (DRN_Max - 1)
                ' The outer loop draws one 15-row block per index from 0 to DRN_Max - 1 and does
                ' not run when DRN_Max is 0. Inside it, each row holds indexed cells, 8 columns
                ' wide here. The five FCAN cells sit at columns 0, 8, 16, 24 and 32.
                For GRU_Field = 0 To (5 - 1)
                    Dim ioFCAN_ID As New TextBox
                    Call Normal(ioFCAN_ID)
                    With ioFCAN_ID
                        Call SetField(ioFCAN_ID, File_ID, "FCAN", Value, MaxLength, GRU_Count, GRU_Field)
                        .TextAlign = HorizontalAlignment.Right
                        ' The vertical position is the row inside the block plus 15 rows per
                        ' earlier block. Block 1, row 4 gives y = 4*13 + 15*13*1 = 247.
                        .SetBounds(((8 * CharWd * GRU_Field) + (0 * CharWd)), ((4 * CharHt) + ((15 * CharHt) * GRU_Count)), (8 * CharWd), CharHt)
                    End With
                    .Add(ioFCAN_ID)
                Next
                For GRU_Field = 0 To (4 - 1)
                    Dim ioLAMX_ID As New TextBox
                    Call Normal(ioLAMX_ID)
                    With ioLAMX_ID
                        Call SetField(ioLAMX_ID, File_ID, "LAMX", Value, MaxLength, GRU_Count, GRU_Field)
                        .TextAlign = HorizontalAlignment.Right
                        ' The four LAMX cells start at column 40, right after the fifth FCAN cell
                        ' ends (5 * 8 = 40), so they occupy columns 40 to 71.
                        .SetBounds(((8 * CharWd * GRU_Field) + (40 * CharWd)), ((4 * CharHt) + ((15 * CharHt) * GRU_Count)), (8 * CharWd), CharHt)
                    End With
                    .Add(ioLAMX_ID)
                Next
                Dim ioLAMX_Re As New TextBox
                Call Fixed(ioLAMX_Re)
                With ioLAMX_Re
                    .Text = ("  " & (5).ToString("00"))
                    ' The first block row has only the number "  05" at column 72; its captions
                    ' come after the block-name field instead.
                    .SetBounds(((2 + 70) * CharWd), ((4 * CharHt) + ((15 * CharHt) * GRU_Count)), (.Text.Length * CharWd), CharHt)
                End With
                .Add(ioLAMX_Re)
                Dim ioGRU_ID As New TextBox
                Call Normal(ioGRU_ID)
                With ioGRU_ID
                    ' The block name uses only the block index, giving a key such as "GRU[1]" for
                    ' block 0, and sits right of the row label at column 76.
                    Call SetField(ioGRU_ID, File_ID, "GRU", Value, MaxLength, GRU_Count)
                    ' The label "  05" covers columns 72 to 75, so the name field starts at 76 and
                    ' runs 30 columns.
                    .SetBounds(((76 * CharWd) + 0), ((4 * CharHt) + ((15 * CharHt) * GRU_Count)), (30 * CharWd), CharHt)
                End With
                .Add(ioGRU_ID)
                Dim ioFCAN_LAMX As New TextBox
                Call Fixed(ioFCAN_LAMX)
                With ioFCAN_LAMX
                    .Text = "/FCAN/LAMX"
                    ' The caption follows the name field at column 106 = 76 + 30.
                    .SetBounds(((76 + 30) * CharWd), ((4 * CharHt) + ((15 * CharHt) * GRU_Count)), (.Text.Length * CharWd), CharHt)
                End With
                .Add(ioFCAN_LAMX)

                For GRU_Field = 0 To (5 - 1)
                    Dim ioLNZ0_ID As New TextBox
                    Call Normal(ioLNZ0_ID)
                    With ioLNZ0_ID
                        Call SetField(ioLNZ0_ID, File_ID, "LNZ0", Value, MaxLength, GRU_Count, GRU_Field)
                        .TextAlign = HorizontalAlignment.Right
                        ' Each following pair of indexed fields moves down one row inside the
                        ' block, keeping the same 0 and 40 column starts.
                        .SetBounds(((8 * CharWd * GRU_Field) + (0 * CharWd)), ((5 * CharHt) + ((15 * CharHt) * GRU_Count)), (8 * CharWd), CharHt)
                    End With
                    .Add(ioLNZ0_ID)
                Next
                For GRU_Field = 0 To (4 - 1)
                    Dim ioLAMN_ID As New TextBox
                    Call Normal(ioLAMN_ID)
                    With ioLAMN_ID
                        Call SetField(ioLAMN_ID, File_ID, "LAMN", Value, MaxLength, GRU_Count, GRU_Field)
                        .TextAlign = HorizontalAlignment.Right
                        .SetBounds(((8 * CharWd * GRU_Field) + (40 * CharWd)), ((5 * CharHt) + ((15 * CharHt) * GRU_Count)), (8 * CharWd), CharHt)
                    End With
                    .Add(ioLAMN_ID)
                Next
                Dim ioLNZ0_LAMN As New TextBox
                Call Fixed(ioLNZ0_LAMN)
                With ioLNZ0_LAMN
                    ' From row 6 on, the caption is attached to the number itself, for example "
                    ' 06LNZ0/LAMN", since no name field sits between them.
                    .Text = ("  " & (6).ToString("00") & "LNZ0/LAMN")
                    .SetBounds(((2 + 70) * CharWd), ((5 * CharHt) + ((15 * CharHt) * GRU_Count)), (.Text.Length * CharWd), CharHt)
                End With
                .Add(ioLNZ0_LAMN)

                For GRU_Field = 0 To (5 - 1)
                    Dim ioALVC_ID As New TextBox
                    Call Normal(ioALVC_ID)
                    With ioALVC_ID
                        Call SetField(ioALVC_ID, File_ID, "ALVC", Value, MaxLength, GRU_Count, GRU_Field)
                        .TextAlign = HorizontalAlignment.Right
                        .SetBounds(((8 * CharWd * GRU_Field) + (0 * CharWd)), ((6 * CharHt) + ((15 * CharHt) * GRU_Count)), (8 * CharWd), CharHt)
                    End With
                    .Add(ioALVC_ID)
                Next
                For GRU_Field = 0 To (4 - 1)
                    Dim ioCMAS_ID As New TextBox
                    Call Normal(ioCMAS_ID)
                    With ioCMAS_ID
                        Call SetField(ioCMAS_ID, File_ID, "CMAS", Value, MaxLength, GRU_Count, GRU_Field)
                        .TextAlign = HorizontalAlignment.Right
                        .SetBounds(((8 * CharWd * GRU_Field) + (40 * CharWd)), ((6 * CharHt) + ((15 * CharHt) * GRU_Count)), (8 * CharWd), CharHt)
                    End With
                    .Add(ioCMAS_ID)
                Next
                Dim ioALVC_CMAS As New TextBox
                Call Fixed(ioALVC_CMAS)
                With ioALVC_CMAS
                    .Text = ("  " & (7).ToString("00") & "ALVC/CMAS")
                    .SetBounds(((2 + 70) * CharWd), ((6 * CharHt) + ((15 * CharHt) * GRU_Count)), (.Text.Length * CharWd), CharHt)
                End With
                .Add(ioALVC_CMAS)

                For GRU_Field = 0 To (5 - 1)
                    Dim ioALIC_ID As New TextBox
                    Call Normal(ioALIC_ID)
                    With ioALIC_ID
                        Call SetField(ioALIC_ID, File_ID, "ALIC", Value, MaxLength, GRU_Count, GRU_Field)
                        .TextAlign = HorizontalAlignment.Right
                        .SetBounds(((8 * CharWd * GRU_Field) + (0 * CharWd)), ((7 * CharHt) + ((15 * CharHt) * GRU_Count)), (8 * CharWd), CharHt)
                    End With
                    .Add(ioALIC_ID)
                Next
                For GRU_Field = 0 To (4 - 1)
                    Dim ioROOT_ID As New TextBox
                    Call Normal(ioROOT_ID)
                    With ioROOT_ID
                        Call SetField(ioROOT_ID, File_ID, "ROOT", Value, MaxLength, GRU_Count, GRU_Field)
                        .TextAlign = HorizontalAlignment.Right
                        .SetBounds(((8 * CharWd * GRU_Field) + (40 * CharWd)), ((7 * CharHt) + ((15 * CharHt) * GRU_Count)), (8 * CharWd), CharHt)
                    End With
                    .Add(ioROOT_ID)
                Next
                Dim ioALIC_ROOT As New TextBox
                Call Fixed(ioALIC_ROOT)
                With ioALIC_ROOT
                    .Text = ("  " & (8).ToString("00") & "ALIC/ROOT")
                    .SetBounds(((2 + 70) * CharWd), ((7 * CharHt) + ((15 * CharHt) * GRU_Count)), (.Text.Length * CharWd), CharHt)
                End With
                .Add(ioALIC_ROOT)

                ' Only four RSMN cells are drawn here, so columns 32 to 39 stay empty before the
                ' QA50 cells at column 40.
                For GRU_Field = 0 To (4 - 1)
                    Dim ioRSMN_ID As New TextBox
                    Call Normal(ioRSMN_ID)
                    With ioRSMN_ID
                        Call SetField(ioRSMN_ID, File_ID, "RSMN", Value, MaxLength, GRU_Count, GRU_Field)
                        .TextAlign = HorizontalAlignment.Right
                        .SetBounds(((8 * CharWd * GRU_Field) + (0 * CharWd)), ((8 * CharHt) + ((15 * CharHt) * GRU_Count)), (8 * CharWd), CharHt)
                    End With
                    .Add(ioRSMN_ID)
                Next
                For GRU_Field = 0 To (4 - 1)
                    Dim ioQA50_ID As New TextBox
                    Call Normal(ioQA50_ID)
                    With ioQA50_ID
                        Call SetField(ioQA50_ID, File_ID, "QA50", Value, MaxLength, GRU_Count, GRU_Field)
                        .TextAlign = HorizontalAlignment.Right
                        .SetBounds(((8 * CharWd * GRU_Field) + (40 * CharWd)), ((8 * CharHt) + ((15 * CharHt) * GRU_Count)), (8 * CharWd), CharHt)
                    End With
                    .Add(ioQA50_ID)
                Next
                Dim ioRSMN_QA50 As New TextBox
                Call Fixed(ioRSMN_QA50)
                With ioRSMN_QA50
                    .Text = ("  " & (9).ToString("00") & "RSMN/QA50")
                    .SetBounds(((2 + 70) * CharWd), ((8 * CharHt) + ((15 * CharHt) * GRU_Count)), (.Text.Length * CharWd), CharHt)
                End With
                .Add(ioRSMN_QA50)

                For GRU_Field = 0 To (4 - 1)
                    Dim ioVPDA_ID As New TextBox
                    Call Normal(ioVPDA_ID)
                    With ioVPDA_ID
                        Call SetField(ioVPDA_ID, File_ID, "VPDA", Value, MaxLength, GRU_Count, GRU_Field)
                        .TextAlign = HorizontalAlignment.Right
                        .SetBounds(((8 * CharWd * GRU_Field) + (0 * CharWd)), ((9 * CharHt) + ((15 * CharHt) * GRU_Count)), (8 * CharWd), CharHt)
                    End With
                    .Add(ioVPDA_ID)
                Next
                For GRU_Field = 0 To (4 - 1)
                    Dim ioVPDB_ID As New TextBox
                    Call Normal(ioVPDB_ID)
                    With ioVPDB_ID
                        Call SetField(ioVPDB_ID, File_ID, "VPDB", Value, MaxLength, GRU_Count, GRU_Field)
                        .TextAlign = HorizontalAlignment.Right
                        .SetBounds(((8 * CharWd * GRU_Field) + (40 * CharWd)), ((9 * CharHt) + ((15 * CharHt) * GRU_Count)), (8 * CharWd), CharHt)
                    End With
                    .Add(ioVPDB_ID)
                Next
                Dim ioVPDA_VPDB As New TextBox
                Call Fixed(ioVPDA_VPDB)
                With ioVPDA_VPDB
                    .Text = ("  " & (10).ToString("00") & "VPDA/VPDB")
                    .SetBounds(((2 + 70) * CharWd), ((9 * CharHt) + ((15 * CharHt) * GRU_Count)), (.Text.Length * CharWd), CharHt)
                End With
                .Add(ioVPDA_VPDB)

                For GRU_Field = 0 To (4 - 1)
                    Dim ioPSGA_ID As New TextBox
                    Call Normal(ioPSGA_ID)
                    With ioPSGA_ID
                        Call SetField(ioPSGA_ID, File_ID, "PSGA", Value, MaxLength, GRU_Count, GRU_Field)
                        .TextAlign = HorizontalAlignment.Right
                        .SetBounds(((8 * CharWd * GRU_Field) + (0 * CharWd)), ((10 * CharHt) + ((15 * CharHt) * GRU_Count)), (8 * CharWd), CharHt)
                    End With
                    .Add(ioPSGA_ID)
                Next
                For GRU_Field = 0 To (4 - 1)
                    Dim ioPSGB_ID As New TextBox
                    Call Normal(ioPSGB_ID)
                    With ioPSGB_ID
                        Call SetField(ioPSGB_ID, File_ID, "PSGB", Value, MaxLength, GRU_Count, GRU_Field)
                        .TextAlign = HorizontalAlignment.Right
                        .SetBounds(((8 * CharWd * GRU_Field) + (40 * CharWd)), ((10 * CharHt) + ((15 * CharHt) * GRU_Count)), (8 * CharWd), CharHt)
                    End With
                    .Add(ioPSGB_ID)
                Next
                Dim ioPSGA_PSGB As New TextBox
                Call Fixed(ioPSGA_PSGB)
                With ioPSGA_PSGB
                    .Text = ("  " & (11).ToString("00") & "PSGA/PSGB")
                    .SetBounds(((2 + 70) * CharWd), ((10 * CharHt) + ((15 * CharHt) * GRU_Count)), (.Text.Length * CharWd), CharHt)
                End With
                .Add(ioPSGA_PSGB)

                Dim ioDRN_ID As New TextBox
                Call Normal(ioDRN_ID)
                With ioDRN_ID
                    ' The block's DRN value is its own box. The index in its key, not this value,
                    ' is what the earlier scan used to size the blocks.
                    Call SetField(ioDRN_ID, File_ID, "DRN", Value, MaxLength, GRU_Count)
                    .TextAlign = HorizontalAlignment.Right
                    .SetBounds(((0 * CharWd) + 0), ((11 * CharHt) + ((15 * CharHt) * GRU_Count)), (8 * CharWd), CharHt)
                End With
                .Add(ioDRN_ID)
                Dim ioSDEP_ID As New TextBox
                Call Normal(ioSDEP_ID)
                With ioSDEP_ID
                    Call SetField(ioSDEP_ID, File_ID, "SDEP", Value, MaxLength, GRU_Count)
                    .TextAlign = HorizontalAlignment.Right
                    ' Single per-block fields are 8 columns apart here: SDEP at x = 1*7*8 = 56,
                    ' which is column 8.
                    .SetBounds(((1 * CharWd * 8) + 0), ((11 * CharHt) + ((15 * CharHt) * GRU_Count)), (8 * CharWd), CharHt)
                End With
                .Add(ioSDEP_ID)
                Dim ioFARE_ID As New TextBox
                Call Normal(ioFARE_ID)
                With ioFARE_ID
                    Call SetField(ioFARE_ID, File_ID, "FARE", Value, MaxLength, GRU_Count)
                    .TextAlign = HorizontalAlignment.Right
                    .SetBounds(((2 * CharWd * 8) + 0), ((11 * CharHt) + ((15 * CharHt) * GRU_Count)), (8 * CharWd), CharHt)
                End With
                .Add(ioFARE_ID)
                Dim ioDDEN_ID As New TextBox
                Call Normal(ioDDEN_ID)
                With ioDDEN_ID
                    Call SetField(ioDDEN_ID, File_ID, "DDEN", Value, MaxLength, GRU_Count)
                    .TextAlign = HorizontalAlignment.Right
                    .SetBounds(((3 * CharWd * 8) + 0), ((11 * CharHt) + ((15 * CharHt) * GRU_Count)), (8 * CharWd), CharHt)
                End With
                .Add(ioDDEN_ID)
                Dim ioDRN_SDEP_FARE_DDEN As New TextBox
                Call Fixed(ioDRN_SDEP_FARE_DDEN)
                With ioDRN_SDEP_FARE_DDEN
                    .Text = ("  " & (12).ToString("00") & "DRN/SDEP/FARE/DDEN")
                    .SetBounds(((2 + 70) * CharWd), ((11 * CharHt) + ((15 * CharHt) * GRU_Count)), (.Text.Length * CharWd), CharHt)
                End With
                .Add(ioDRN_SDEP_FARE_DDEN)

                Dim ioXSLP_ID As New TextBox
                Call Normal(ioXSLP_ID)
                With ioXSLP_ID
                    Call SetField(ioXSLP_ID, File_ID, "XSLP", Value, MaxLength, GRU_Count)
                    .TextAlign = HorizontalAlignment.Right
                    .SetBounds(((0 * CharWd) + 0), ((12 * CharHt) + ((15 * CharHt) * GRU_Count)), (8 * CharWd), CharHt)
                End With
                .Add(ioXSLP_ID)
                Dim ioGRKF_ID As New TextBox
                Call Normal(ioGRKF_ID)
                With ioGRKF_ID
                    Call SetField(ioGRKF_ID, File_ID, "GRKF", Value, MaxLength, GRU_Count)
                    .TextAlign = HorizontalAlignment.Right
                    .SetBounds(((1 * CharWd * 8) + 0), ((12 * CharHt) + ((15 * CharHt) * GRU_Count)), (8 * CharWd), CharHt)
                End With
                .Add(ioGRKF_ID)
                Dim ioWFSF_ID As New TextBox
                Call Normal(ioWFSF_ID)
                With ioWFSF_ID
                    Call SetField(ioWFSF_ID, File_ID, "WFSF", Value, MaxLength, GRU_Count)
                    .TextAlign = HorizontalAlignment.Right
                    .SetBounds(((2 * CharWd * 8) + 0), ((12 * CharHt) + ((15 * CharHt) * GRU_Count)), (8 * CharWd), CharHt)
                End With
                .Add(ioWFSF_ID)
                Dim ioWFCI_ID As New TextBox
                Call Normal(ioWFCI_ID)
                With ioWFCI_ID
                    Call SetField(ioWFCI_ID, File_ID, "WFCI", Value, MaxLength, GRU_Count)
                    .TextAlign = HorizontalAlignment.Right
                    .SetBounds(((3 * CharWd * 8) + 0), ((12 * CharHt) + ((15 * CharHt) * GRU_Count)), (8 * CharWd), CharHt)
                End With
                .Add(ioWFCI_ID)
                Dim ioCount_Re As New TextBox
                Call Fixed(ioCount_Re)
                With ioCount_Re
                    .TextAlign = HorizontalAlignment.Right
                    ' Shows the 1-based number of the block, matching the index used in that
                    ' block's keys.
                    .Text = (GRU_Count + 1).ToString
                    ' The block number takes the fifth 8-column slot, columns 32 to 39, after the
                    ' four fields of this row.
                    .SetBounds(((4 * CharWd * 8) + 0), ((12 * CharHt) + ((15 * CharHt) * GRU_Count)), (8 * CharWd), CharHt)
                End With
                .Add(ioCount_Re)
                Dim ioXSLP_GRKF_WFSF_WFCI As New TextBox
                Call Fixed(ioXSLP_GRKF_WFSF_WFCI)
                With ioXSLP_GRKF_WFSF_WFCI
                    .Text = ("  " & (13).ToString("00") & "XSLP/GRKF/WFSF/WFCI/GRU")
                    .SetBounds(((2 + 70) * CharWd), ((12 * CharHt) + ((15 * CharHt) * GRU_Count)), (.Text.Length * CharWd), CharHt)
                End With
                .Add(ioXSLP_GRKF_WFSF_WFCI)

                For GRU_Field = 0 To (3 - 1)
                    Dim ioSAND_ID As New TextBox
                    Call Normal(ioSAND_ID)
                    With ioSAND_ID
                        Call SetField(ioSAND_ID, File_ID, "SAND", Value, MaxLength, GRU_Count, GRU_Field)
                        .TextAlign = HorizontalAlignment.Right
                        ' The soil-layer rows use three cells, 10 columns wide, at columns 0, 10
                        ' and 20.
                        .SetBounds(((10 * CharWd * GRU_Field) + (0 * CharWd)), ((13 * CharHt) + ((15 * CharHt) * GRU_Count)), (10 * CharWd), CharHt)
                    End With
                    .Add(ioSAND_ID)
                Next
                Dim ioSAND As New TextBox
                Call Fixed(ioSAND)
                With ioSAND
                    .Text = ("  " & (14).ToString("00") & "SAND")
                    .SetBounds(((2 + 70) * CharWd), ((13 * CharHt) + ((15 * CharHt) * GRU_Count)), (.Text.Length * CharWd), CharHt)
                End With
                .Add(ioSAND)

                For GRU_Field = 0 To (3 - 1)
                    Dim ioCLAY_ID As New TextBox
                    Call Normal(ioCLAY_ID)
                    With ioCLAY_ID
                        Call SetField(ioCLAY_ID, File_ID, "CLAY", Value, MaxLength, GRU_Count, GRU_Field)
                        .TextAlign = HorizontalAlignment.Right
                        .SetBounds(((10 * CharWd * GRU_Field) + (0 * CharWd)), ((14 * CharHt) + ((15 * CharHt) * GRU_Count)), (10 * CharWd), CharHt)
                    End With
                    .Add(ioCLAY_ID)
                Next
                Dim ioCLAY As New TextBox
                Call Fixed(ioCLAY)
                With ioCLAY
                    .Text = ("  " & (15).ToString("00") & "CLAY")
                    .SetBounds(((2 + 70) * CharWd), ((14 * CharHt) + ((15 * CharHt) * GRU_Count)), (.Text.Length * CharWd), CharHt)
                End With
                .Add(ioCLAY)

                For GRU_Field = 0 To (3 - 1)
                    Dim ioORGM_ID As New TextBox
                    Call Normal(ioORGM_ID)
                    With ioORGM_ID
                        Call SetField(ioORGM_ID, File_ID, "ORGM", Value, MaxLength, GRU_Count, GRU_Field)
                        .TextAlign = HorizontalAlignment.Right
                        .SetBounds(((10 * CharWd * GRU_Field) + (0 * CharWd)), ((15 * CharHt) + ((15 * CharHt) * GRU_Count)), (10 * CharWd), CharHt)
                    End With
                    .Add(ioORGM_ID)
                Next
                Dim ioORGM As New TextBox
                Call Fixed(ioORGM)
                With ioORGM
                    .Text = ("  " & (16).ToString("00") & "ORGM")
                    .SetBounds(((2 + 70) * CharWd), ((15 * CharHt) + ((15 * CharHt) * GRU_Count)), (.Text.Length * CharWd), CharHt)
                End With
                .Add(ioORGM)

                For GRU_Field = 0 To (3 - 1)
                    Dim ioTBAR_ID As New TextBox
                    Call Normal(ioTBAR_ID)
                    With ioTBAR_ID
                        Call SetField(ioTBAR_ID, File_ID, "TBAR", Value, MaxLength, GRU_Count, GRU_Field)
                        .TextAlign = HorizontalAlignment.Right
                        .SetBounds(((10 * CharWd * GRU_Field) + (0 * CharWd)), ((16 * CharHt) + ((15 * CharHt) * GRU_Count)), (10 * CharWd), CharHt)
                    End With
                    .Add(ioTBAR_ID)
                Next
                Dim ioTCAN_ID As New TextBox
                Call Normal(ioTCAN_ID)
                With ioTCAN_ID
                    Call SetField(ioTCAN_ID, File_ID, "TCAN", Value, MaxLength, GRU_Count)
                    .TextAlign = HorizontalAlignment.Right
                    ' TCAN, TSNO and TPND continue the 10-column grid after the three TBAR cells,
                    ' at columns 30, 40 and 50.
                    .SetBounds(((3 * CharWd * 10) + 0), ((16 * CharHt) + ((15 * CharHt) * GRU_Count)), (10 * CharWd), CharHt)
                End With
                .Add(ioTCAN_ID)
                Dim ioTSNO_ID As New TextBox
                Call Normal(ioTSNO_ID)
                With ioTSNO_ID
                    Call SetField(ioTSNO_ID, File_ID, "TSNO", Value, MaxLength, GRU_Count)
                    .TextAlign = HorizontalAlignment.Right
                    .SetBounds(((4 * CharWd * 10) + 0), ((16 * CharHt) + ((15 * CharHt) * GRU_Count)), (10 * CharWd), CharHt)
                End With
                .Add(ioTSNO_ID)
                Dim ioTPND_ID As New TextBox
                Call Normal(ioTPND_ID)
                With ioTPND_ID
                    Call SetField(ioTPND_ID, File_ID, "TPND", Value, MaxLength, GRU_Count)
                    .TextAlign = HorizontalAlignment.Right
                    .SetBounds(((5 * CharWd * 10) + 0), ((16 * CharHt) + ((15 * CharHt) * GRU_Count)), (10 * CharWd), CharHt)
                End With
                .Add(ioTPND_ID)
                Dim ioTBAR_TCAN_TSNO_TPND As New TextBox
                Call Fixed(ioTBAR_TCAN_TSNO_TPND)
                With ioTBAR_TCAN_TSNO_TPND
                    .Text = ("  " & (17).ToString("00") & "TBAR/TCAN/TSNO/TPND")
                    .SetBounds(((2 + 70) * CharWd), ((16 * CharHt) + ((15 * CharHt) * GRU_Count)), (.Text.Length * CharWd), CharHt)
                End With
                .Add(ioTBAR_TCAN_TSNO_TPND)

                For GRU_Field = 0 To (3 - 1)
                    Dim ioTHLQ_ID As New TextBox
                    Call Normal(ioTHLQ_ID)
                    With ioTHLQ_ID
                        Call SetField(ioTHLQ_ID, File_ID, "THLQ", Value, MaxLength, GRU_Count, GRU_Field)
                        .TextAlign = HorizontalAlignment.Right
                        .SetBounds(((10 * CharWd * GRU_Field) + (0 * CharWd)), ((17 * CharHt) + ((15 * CharHt) * GRU_Count)), (10 * CharWd), CharHt)
                    End With
                    .Add(ioTHLQ_ID)
                Next
                For GRU_Field = 0 To (3 - 1)
                    Dim ioTHIC_ID As New TextBox
                    Call Normal(ioTHIC_ID)
                    With ioTHIC_ID
                        Call SetField(ioTHIC_ID, File_ID, "THIC", Value, MaxLength, GRU_Count, GRU_Field)
                        .TextAlign = HorizontalAlignment.Right
                        ' The THIC cells start at column 30, right after the three THLQ cells, and
                        ' ZPND follows them at column 60.
                        .SetBounds(((10 * CharWd * GRU_Field) + (30 * CharWd)), ((17 * CharHt) + ((15 * CharHt) * GRU_Count)), (10 * CharWd), CharHt)
                    End With
                    .Add(ioTHIC_ID)
                Next
                Dim ioZPND_ID As New TextBox
                Call Normal(ioZPND_ID)
                With ioZPND_ID
                    Call SetField(ioZPND_ID, File_ID, "ZPND", Value, MaxLength, GRU_Count)
                    .TextAlign = HorizontalAlignment.Right
                    .SetBounds(((60 * CharWd) + 0), ((17 * CharHt) + ((15 * CharHt) * GRU_Count)), (10 * CharWd), CharHt)
                End With
                .Add(ioZPND_ID)
                Dim ioTHLQ_THIC_ZPND As New TextBox
                Call Fixed(ioTHLQ_THIC_ZPND)
                With ioTHLQ_THIC_ZPND
                    .Text = ("  " & (18).ToString("00") & "THLQ/THIC/ZPND")
                    .SetBounds(((2 + 70) * CharWd), ((17 * CharHt) + ((15 * CharHt) * GRU_Count)), (.Text.Length * CharWd), CharHt)
                End With
                .Add(ioTHLQ_THIC_ZPND)

                Dim ioRCAN_ID As New TextBox
                Call Normal(ioRCAN_ID)
                With ioRCAN_ID
                    Call SetField(ioRCAN_ID, File_ID, "RCAN", Value, MaxLength, GRU_Count)
                    .TextAlign = HorizontalAlignment.Right
                    ' The last block row carries six 10-column per-block fields from column 0 to
                    ' column 59.
                    .SetBounds(((0 * CharWd * 10) + 0), ((18 * CharHt) + ((15 * CharHt) * GRU_Count)), (10 * CharWd), CharHt)
                End With
                .Add(ioRCAN_ID)
                Dim ioSCAN_ID As New TextBox
                Call Normal(ioSCAN_ID)
                With ioSCAN_ID
                    Call SetField(ioSCAN_ID, File_ID, "SCAN", Value, MaxLength, GRU_Count)
                    .TextAlign = HorizontalAlignment.Right
                    .SetBounds(((1 * CharWd * 10) + 0), ((18 * CharHt) + ((15 * CharHt) * GRU_Count)), (10 * CharWd), CharHt)
                End With
                .Add(ioSCAN_ID)
                Dim ioSNO_ID As New TextBox
                Call Normal(ioSNO_ID)
                With ioSNO_ID
                    Call SetField(ioSNO_ID, File_ID, "SNO", Value, MaxLength, GRU_Count)
                    .TextAlign = HorizontalAlignment.Right
                    .SetBounds(((2 * CharWd * 10) + 0), ((18 * CharHt) + ((15 * CharHt) * GRU_Count)), (10 * CharWd), CharHt)
                End With
                .Add(ioSNO_ID)
                Dim ioALBS_ID As New TextBox
                Call Normal(ioALBS_ID)
                With ioALBS_ID
                    Call SetField(ioALBS_ID, File_ID, "ALBS", Value, MaxLength, GRU_Count)
                    .TextAlign = HorizontalAlignment.Right
                    .SetBounds(((3 * CharWd * 10) + 0), ((18 * CharHt) + ((15 * CharHt) * GRU_Count)), (10 * CharWd), CharHt)
                End With
                .Add(ioALBS_ID)
                Dim ioRHOS_ID As New TextBox
                Call Normal(ioRHOS_ID)
                With ioRHOS_ID
                    Call SetField(ioRHOS_ID, File_ID, "RHOS", Value, MaxLength, GRU_Count)
                    .TextAlign = HorizontalAlignment.Right
                    .SetBounds(((4 * CharWd * 10) + 0), ((18 * CharHt) + ((15 * CharHt) * GRU_Count)), (10 * CharWd), CharHt)
                End With
                .Add(ioRHOS_ID)
                Dim ioGRO_ID As New TextBox
                Call Normal(ioGRO_ID)
                With ioGRO_ID
                    Call SetField(ioGRO_ID, File_ID, "GRO", Value, MaxLength, GRU_Count)
                    .TextAlign = HorizontalAlignment.Right
                    .SetBounds(((5 * CharWd * 10) + 0), ((18 * CharHt) + ((15 * CharHt) * GRU_Count)), (10 * CharWd), CharHt)
                End With
                .Add(ioGRO_ID)
                Dim ioRCAN_SCAN_SNO_ALBS_RHOS_GRO As New TextBox
                Call Fixed(ioRCAN_SCAN_SNO_ALBS_RHOS_GRO)
                With ioRCAN_SCAN_SNO_ALBS_RHOS_GRO
                    .Text = ("  " & (19).ToString("00") & "RCAN/SCAN/SNO/ALBS/RHOS/GRO")
                    .SetBounds(((2 + 70) * CharWd), ((18 * CharHt) + ((15 * CharHt) * GRU_Count)), (.Text.Length * CharWd), CharHt)
                End With
                .Add(ioRCAN_SCAN_SNO_ALBS_RHOS_GRO)
            Next

            'ADD ROW 19
            Dim ioHourlyStartDay_ID As New TextBox
            Call Normal(ioHourlyStartDay_ID)
            With ioHourlyStartDay_ID
                ' The rows after the blocks are global fields, so SetField receives no index here.
                Call SetField(ioHourlyStartDay_ID, File_ID, "HourlyStartDay", Value, MaxLength)
                .TextAlign = HorizontalAlignment.Right
                ' After the loop, GRU_Count equals DRN_Max, so GRU_Count - 1 points at the last
                ' block. With 2 blocks, y = 19*13 + 15*13*1 = 442, the row right after block 1
                ' ends. With 0 blocks, the offset is -195, so row 19 lands at y = 52, which is row
                ' 4, directly under row 3.
                .SetBounds(((0 * CharWd) + 0), ((19 * CharHt) + ((15 * CharHt) * (GRU_Count - 1))), (10 * CharWd), CharHt)
            End With
            .Add(ioHourlyStartDay_ID)
            Dim ioHourlyStopDay_ID As New TextBox
            Call Normal(ioHourlyStopDay_ID)
            With ioHourlyStopDay_ID
                Call SetField(ioHourlyStopDay_ID, File_ID, "HourlyStopDay", Value, MaxLength)
                .TextAlign = HorizontalAlignment.Right
                .SetBounds(((1 * CharWd * 10) + 0), ((19 * CharHt) + ((15 * CharHt) * (GRU_Count - 1))), (10 * CharWd), CharHt)
            End With
            .Add(ioHourlyStopDay_ID)
            Dim ioDailyStartDay_ID As New TextBox
            Call Normal(ioDailyStartDay_ID)
            With ioDailyStartDay_ID
                Call SetField(ioDailyStartDay_ID, File_ID, "DailyStartDay", Value, MaxLength)
                .TextAlign = HorizontalAlignment.Right
                .SetBounds(((2 * CharWd * 10) + 0), ((19 * CharHt) + ((15 * CharHt) * (GRU_Count - 1))), (10 * CharWd), CharHt)
            End With
            .Add(ioDailyStartDay_ID)
            Dim ioDailyStopDay_ID As New TextBox
            Call Normal(ioDailyStopDay_ID)
            With ioDailyStopDay_ID
                Call SetField(ioDailyStopDay_ID, File_ID, "DailyStopDay", Value, MaxLength)
                .TextAlign = HorizontalAlignment.Right
                .SetBounds(((3 * CharWd * 10) + 0), ((19 * CharHt) + ((15 * CharHt) * (GRU_Count - 1))), (10 * CharWd), CharHt)
            End With
            .Add(ioDailyStopDay_ID)
            Dim ioSimStartDay_ID As New TextBox
            Call Normal(ioSimStartDay_ID)
            With ioSimStartDay_ID
                Call SetField(ioSimStartDay_ID, File_ID, "SimStartDay", Value, MaxLength)
                .TextAlign = HorizontalAlignment.Right
                .SetBounds(((4 * CharWd * 10) + 0), ((19 * CharHt) + ((15 * CharHt) * (GRU_Count - 1))), (10 * CharWd), CharHt)
            End With
            .Add(ioSimStartDay_ID)
            Dim ioSimStopDay_ID As New TextBox
            Call Normal(ioSimStopDay_ID)
            With ioSimStopDay_ID
                Call SetField(ioSimStopDay_ID, File_ID, "SimStopDay", Value, MaxLength)
                .TextAlign = HorizontalAlignment.Right
                .SetBounds(((5 * CharWd * 10) + 0), ((19 * CharHt) + ((15 * CharHt) * (GRU_Count - 1))), (10 * CharWd), CharHt)
            End With
            .Add(ioSimStopDay_ID)
            Dim ioDAY_Re As New TextBox
            Call Fixed(ioDAY_Re)
            With ioDAY_Re
                ' The day, year and start-time rows are numbered 20, 21 and 22 and use the same
                ' label column as the rows above them.
                .Text = ("  " & (20).ToString("00"))
                .SetBounds(((2 + 70) * CharWd), ((19 * CharHt) + ((15 * CharHt) * (GRU_Count - 1))), (.Text.Length * CharWd), CharHt)
            End With
            .Add(ioDAY_Re)

            'ADD ROW 20
            Dim ioHourlyStartYear_ID As New TextBox
            Call Normal(ioHourlyStartYear_ID)
            With ioHourlyStartYear_ID
                Call SetField(ioHourlyStartYear_ID, File_ID, "HourlyStartYear", Value, MaxLength)
                .TextAlign = HorizontalAlignment.Right
                ' The year row keeps the six-column grid of the day row above it, so each year
                ' sits under its matching day.
                .SetBounds(((0 * CharWd) + 0), ((20 * CharHt) + ((15 * CharHt) * (GRU_Count - 1))), (10 * CharWd), CharHt)
            End With
            .Add(ioHourlyStartYear_ID)
            Dim ioHourlyStopYear_ID As New TextBox
            Call Normal(ioHourlyStopYear_ID)
            With ioHourlyStopYear_ID
                Call SetField(ioHourlyStopYear_ID, File_ID, "HourlyStopYear", Value, MaxLength)
                .TextAlign = HorizontalAlignment.Right
                .SetBounds(((1 * CharWd * 10) + 0), ((20 * CharHt) + ((15 * CharHt) * (GRU_Count - 1))), (10 * CharWd), CharHt)
            End With
            .Add(ioHourlyStopYear_ID)
            Dim ioDailyStartYear_ID As New TextBox
            Call Normal(ioDailyStartYear_ID)
            With ioDailyStartYear_ID
                Call SetField(ioDailyStartYear_ID, File_ID, "DailyStartYear", Value, MaxLength)
                .TextAlign = HorizontalAlignment.Right
                .SetBounds(((2 * CharWd * 10) + 0), ((20 * CharHt) + ((15 * CharHt) * (GRU_Count - 1))), (10 * CharWd), CharHt)
            End With
            .Add(ioDailyStartYear_ID)
            Dim ioDailyStopYear_ID As New TextBox
            Call Normal(ioDailyStopYear_ID)
            With ioDailyStopYear_ID
                Call SetField(ioDailyStopYear_ID, File_ID, "DailyStopYear", Value, MaxLength)
                .TextAlign = HorizontalAlignment.Right
                .SetBounds(((3 * CharWd * 10) + 0), ((20 * CharHt) + ((15 * CharHt) * (GRU_Count - 1))), (10 * CharWd), CharHt)
            End With
            .Add(ioDailyStopYear_ID)
            Dim ioSimStartYear_ID As New TextBox
            Call Normal(ioSimStartYear_ID)
            With ioSimStartYear_ID
                Call SetField(ioSimStartYear_ID, File_ID, "SimStartYear", Value, MaxLength)
                .TextAlign = HorizontalAlignment.Right
                .SetBounds(((4 * CharWd * 10) + 0), ((20 * CharHt) + ((15 * CharHt) * (GRU_Count - 1))), (10 * CharWd), CharHt)
            End With
            .Add(ioSimStartYear_ID)
            Dim ioSimStopYear_ID As New TextBox
            Call Normal(ioSimStopYear_ID)
            With ioSimStopYear_ID
                Call SetField(ioSimStopYear_ID, File_ID, "SimStopYear", Value, MaxLength)
                .TextAlign = HorizontalAlignment.Right
                .SetBounds(((5 * CharWd * 10) + 0), ((20 * CharHt) + ((15 * CharHt) * (GRU_Count - 1))), (10 * CharWd), CharHt)
            End With
            .Add(ioSimStopYear_ID)
            Dim ioYEAR_Re As New TextBox
            Call Fixed(ioYEAR_Re)
            With ioYEAR_Re
                .Text = ("  " & (21).ToString("00"))
                .SetBounds(((2 + 70) * CharWd), ((20 * CharHt) + ((15 * CharHt) * (GRU_Count - 1))), (.Text.Length * CharWd), CharHt)
            End With
            .Add(ioYEAR_Re)

            'ADD ROW 21
            Dim ioMetStartHour_ID As New TextBox
            Call Normal(ioMetStartHour_ID)
            With ioMetStartHour_ID
                Call SetField(ioMetStartHour_ID, File_ID, "MetStartHour", Value, MaxLength)
                .TextAlign = HorizontalAlignment.Right
                ' The start-time row uses only the first four 10-column slots.
                .SetBounds(((0 * CharWd) + 0), ((21 * CharHt) + ((15 * CharHt) * (GRU_Count - 1))), (10 * CharWd), CharHt)
            End With
            .Add(ioMetStartHour_ID)
            Dim ioMetStartMin_ID As New TextBox
            Call Normal(ioMetStartMin_ID)
            With ioMetStartMin_ID
                Call SetField(ioMetStartMin_ID, File_ID, "MetStartMin", Value, MaxLength)
                .TextAlign = HorizontalAlignment.Right
                .SetBounds(((1 * CharWd * 10) + 0), ((21 * CharHt) + ((15 * CharHt) * (GRU_Count - 1))), (10 * CharWd), CharHt)
            End With
            .Add(ioMetStartMin_ID)
            Dim ioMetStartDay_ID As New TextBox
            Call Normal(ioMetStartDay_ID)
            With ioMetStartDay_ID
                Call SetField(ioMetStartDay_ID, File_ID, "MetStartDay", Value, MaxLength)
                .TextAlign = HorizontalAlignment.Right
                .SetBounds(((2 * CharWd * 10) + 0), ((21 * CharHt) + ((15 * CharHt) * (GRU_Count - 1))), (10 * CharWd), CharHt)
            End With
            .Add(ioMetStartDay_ID)
            Dim ioMetStartYear_ID As New TextBox
            Call Normal(ioMetStartYear_ID)
            With ioMetStartYear_ID
                Call SetField(ioMetStartYear_ID, File_ID, "MetStartYear", Value, MaxLength)
                .TextAlign = HorizontalAlignment.Right
                .SetBounds(((3 * CharWd * 10) + 0), ((21 * CharHt) + ((15 * CharHt) * (GRU_Count - 1))), (10 * CharWd), CharHt)
            End With
            .Add(ioMetStartYear_ID)
            Dim ioMET_Re As New TextBox
            Call Fixed(ioMET_Re)
            With ioMET_Re
                .Text = ("  " & (22).ToString("00"))
                .SetBounds(((2 + 70) * CharWd), ((21 * CharHt) + ((15 * CharHt) * (GRU_Count - 1))), (.Text.Length * CharWd), CharHt)
            End With
            .Add(ioMET_Re)

            'ADD ROW 22
            Dim ioRel_ID As New TextBox
            ' A read-only ruler closes the form, one row below the start-time row and shifted by
            ' the same block offset.
            Call Fixed(ioRel_ID)
            With ioRel_ID
                ' The first 72 characters repeat the digits 1 to 0, numbering each character
                ' column up to the row-label column, and the width follows the text length.
                .Text = "123456789012345678901234567890123456789012345678901234567890123456789012  ParaMESH_1.2"
                .SetBounds(((0 * CharWd) + 0), ((22 * CharHt) + ((15 * CharHt) * (GRU_Count - 1))), (.Text.Length * CharWd), CharHt)
            End With
            .Add(ioRel_ID)
        End With

        ' The caller receives only the DRN parse messages; all controls have already been added to
        ' the panel.
        Return Message
    End Function
End Class
