' Builds the metadata table for one run-options file: for each option it records a display name,
' help text, units, a maximum length, a default value, a type, and an allowed range with its kind,
' each in a separate dictionary supplied by the caller. All ten dictionaries share one key per
' option, which Key builds from the file identifier and the option identifier. Parameters drives
' the work: for each option it calls Append to seed every dictionary under that key, then
' overwrites the fields that differ. SaveMessage stores one identifier and detail pair as an entry
' in a list of SortedList items, the same list type that Parameters returns.
Option Strict

Imports System.IO
Imports ReadWrite.Str
Imports ReadWrite.Num
''' <summary>
''' Define keeps no state of its own; each method reads or writes only the collections passed to it,
''' so the caller owns the dictionaries and the message list. Entries for different files can share
''' one set of dictionaries because Key puts File_ID into every key.
''' </summary>
Friend Class Define

#Region "File Definition Global Subroutines"

    ''' <summary>
    ''' Wraps one identifier and its detail text in a new single-entry SortedList and appends it, so
    ''' each message stays a separate list element even when the same Obj_ID is reported twice;
    ''' adding both to one SortedList would make Add throw on the repeated key. Obj_Message is ByRef
    ''' but is only changed, never reassigned, so the caller's list receives the entry.
    ''' </summary>
    Public Sub SaveMessage(ByVal Obj_ID As String, ByVal Obj_Detail As String, _
    ByRef Obj_Message As List(Of SortedList))

        Dim ErrorMessage As New SortedList
        ' A Nothing Obj_ID makes SortedList.Add throw ArgumentNullException before anything is
        ' appended to Obj_Message.
        ErrorMessage.Add(Obj_ID, Obj_Detail)
        Obj_Message.Add(ErrorMessage)

    End Sub

    ''' <summary>
    ''' Builds the composite key shared by all ten parameter dictionaries by inserting ";" and
    ''' Obj_ID just before the last character of File_ID. For example, File_ID "&lt;F&gt;" and
    ''' Obj_ID "GRID_1" give "&lt;F;GRID_1&gt;": Length is 3, so the insert lands at index 2, ahead
    ''' of the closing character. The result depends only on the two arguments, so Parameters can
    ''' call Key again for each field of an option and still reach the entry that Append created.
    ''' </summary>
    Public Function Key(ByVal File_ID As String, ByVal Obj_ID As String) As String

        ' File_ID must hold at least one character: for an empty string the index is -1 and
        ' String.Insert throws ArgumentOutOfRangeException, and a Nothing File_ID throws
        ' NullReferenceException when Length is read.
        Key = File_ID.Insert(File_ID.Length - 1, ";" & Obj_ID)

    End Function

    ''' <summary>
    ''' Seeds one option's entry in every dictionary, so all ten dictionaries hold the key no matter
    ''' which fields the caller overrides later. Assigning through the indexer adds a missing key or
    ''' overwrites an existing one, so a second Append for the same key resets that option instead
    ''' of throwing on a duplicate. Bound and Field are passed ByVal, but the caller still sees the
    ''' new entries because only the dictionaries' contents change, not the references.
    ''' </summary>
    Public Sub Append(ByVal Key As String, ByRef Name As Dictionary(Of String, String), ByRef Description As Dictionary(Of String, String), ByRef Units As Dictionary(Of String, String), ByRef MaxLength As Dictionary(Of String, Integer), ByRef DefaultValue As Dictionary(Of String, String), ByRef Type As Dictionary(Of String, String), ByRef Range As Dictionary(Of String, String), ByRef RangeSet As Dictionary(Of String, String), Bound As Dictionary(Of String, String), Field As Dictionary(Of String, String))

        Name(Key) = ""
        Description(Key) = ""
        ' Units starts empty, and no block in Parameters assigns it, so every entry built there
        ' keeps an empty Units string.
        Units(Key) = ""
        ' MaxLength is the only dictionary with Integer values; this seed of 1 is replaced in
        ' Parameters by 4 or 10 for each option defined there.
        MaxLength(Key) = 1
        DefaultValue(Key) = ""
        ' Options that never set Type, Range or RangeSet, such as GRID_3 and DIRECTORY in
        ' Parameters, keep "String", an empty range and "No Range Set" from these seeds.
        Type(Key) = "String"
        Range(Key) = ""
        RangeSet(Key) = "No Range Set"
        ' Bound and Field keep these literal seeds for every option that Parameters defines,
        ' because none of its blocks assigns either dictionary.
        Bound(Key) = "Bound"
        Field(Key) = "Field"

    End Sub

    ''' <summary>
    ''' Fills the ten dictionaries with the definition of every option for the file named by
    ''' File_ID, then returns a message list. The options are written in this sequence: the CONTROL_
    ''' flags, the GRID_ point-output settings, DIRECTORY, and then the SIM_ start and stop times.
    ''' Calling it again with the same File_ID on the same dictionaries overwrites the existing
    ''' entries instead of adding duplicates, because Append and each later line write through the
    ''' dictionary indexer.
    ''' </summary>
    Public Function Parameters(ByVal File_ID As String, _
    ByRef Name As Dictionary(Of String, String), ByRef Description As Dictionary(Of String, String), _
    ByRef Units As Dictionary(Of String, String), ByRef MaxLength As Dictionary(Of String, Integer), _
    ByRef DefaultValue As Dictionary(Of String, String), ByRef Type As Dictionary(Of String, String), _
    ByRef Range As Dictionary(Of String, String), ByRef RangeSet As Dictionary(Of String, String), _
    Bound As Dictionary(Of String, String), Field As Dictionary(Of String, String)) As List(Of SortedList)

        ' Created fresh on every call, so the returned list never carries entries from an earlier
        ' call.
        Dim Obj_Message As New List(Of SortedList)

#Region "Regular Data"

        ' Every option block takes the same two steps, and their order matters: Append first
        ' writes seeds into all ten dictionaries under the option's key, and the lines after it
        ' overwrite only the fields that differ. Calling Append after the overrides would restore
        ' the seeds. Skipping Append would leave the key missing from each dictionary the block
        ' does not assign, such as Units, Bound and Field.
        Append(Key(File_ID, "CONTROL_HOURLYFLAG"), Name, Description, Units, MaxLength, DefaultValue, Type, Range, RangeSet, Bound, Field)

        ' Key is recomputed on every line; its inputs do not change, so each assignment reaches
        ' the entry that Append just created.
        Name(Key(File_ID, "CONTROL_HOURLYFLAG")) = "Met. Forcing Data, Incremental Time-Step"
        Description(Key(File_ID, "CONTROL_HOURLYFLAG")) = "The input format of the meteorological forcing data; equal to {0} for half-hourly forcing data, or {1} for hourly forcing data."
        MaxLength(Key(File_ID, "CONTROL_HOURLYFLAG")) = 4
        ' Default values are stored as text even when Type is "Integer", so this default is the
        ' string "0"; it is one of the two values in the Range list.
        DefaultValue(Key(File_ID, "CONTROL_HOURLYFLAG")) = "0"
        Type(Key(File_ID, "CONTROL_HOURLYFLAG")) = "Integer"
        ' Under RangeSet "Discontinuous", Range holds the option's values separated by colons:
        ' "0:1" names exactly 0 and 1, the two values in braces in the Description.
        Range(Key(File_ID, "CONTROL_HOURLYFLAG")) = "0:1"
        RangeSet(Key(File_ID, "CONTROL_HOURLYFLAG")) = "Discontinuous"

        Append(Key(File_ID, "CONTROL_BASINSHORTWAVEFLAG"), Name, Description, Units, MaxLength, DefaultValue, Type, Range, RangeSet, Bound, Field)

        Name(Key(File_ID, "CONTROL_BASINSHORTWAVEFLAG")) = "Shortwave Radiation Data (FSDOWN) Input File Format"
        Description(Key(File_ID, "CONTROL_BASINSHORTWAVEFLAG")) = "The input format of the shortwave radiation forcing data; equal to {0} for binary (*.bin) files, {1} for EnSim-compatible R2C (*.r2c) files, or {2} for comma-separated (*.csv) gridded-format files."
        MaxLength(Key(File_ID, "CONTROL_BASINSHORTWAVEFLAG")) = 4
        DefaultValue(Key(File_ID, "CONTROL_BASINSHORTWAVEFLAG")) = "0"
        Type(Key(File_ID, "CONTROL_BASINSHORTWAVEFLAG")) = "Integer"
        ' Three colon-separated values here, 0, 1 and 2, one for each file format named in the
        ' Description; the same "0:1:2" list, default "0" and MaxLength 4 repeat for every
        ' forcing-data format flag that follows.
        Range(Key(File_ID, "CONTROL_BASINSHORTWAVEFLAG")) = "0:1:2"
        RangeSet(Key(File_ID, "CONTROL_BASINSHORTWAVEFLAG")) = "Discontinuous"

        Append(Key(File_ID, "CONTROL_BASINLONGWAVEFLAG"), Name, Description, Units, MaxLength, DefaultValue, Type, Range, RangeSet, Bound, Field)

        Name(Key(File_ID, "CONTROL_BASINLONGWAVEFLAG")) = "Longwave Radiation (FLDOWN) Input File Format"
        Description(Key(File_ID, "CONTROL_BASINLONGWAVEFLAG")) = "The input format of the longwave radiation forcing data; equal to {0} for binary (*.bin) files, {1} for EnSim-compatible R2C (*.r2c) files, or {2} for comma-separated (*.csv) gridded-format files."
        MaxLength(Key(File_ID, "CONTROL_BASINLONGWAVEFLAG")) = 4
        DefaultValue(Key(File_ID, "CONTROL_BASINLONGWAVEFLAG")) = "0"
        Type(Key(File_ID, "CONTROL_BASINLONGWAVEFLAG")) = "Integer"
        Range(Key(File_ID, "CONTROL_BASINLONGWAVEFLAG")) = "0:1:2"
        RangeSet(Key(File_ID, "CONTROL_BASINLONGWAVEFLAG")) = "Discontinuous"

        Append(Key(File_ID, "CONTROL_BASINRAINFLAG"), Name, Description, Units, MaxLength, DefaultValue, Type, Range, RangeSet, Bound, Field)

        Name(Key(File_ID, "CONTROL_BASINRAINFLAG")) = "Precipitation (PRE) Input File Format"
        Description(Key(File_ID, "CONTROL_BASINRAINFLAG")) = "The input format of the precipitation forcing data; equal to {0} for binary (*.bin) files, {1} for EnSim-compatible R2C (*.r2c) files, or {2} for comma-separated (*.csv) gridded-format files."
        MaxLength(Key(File_ID, "CONTROL_BASINRAINFLAG")) = 4
        DefaultValue(Key(File_ID, "CONTROL_BASINRAINFLAG")) = "0"
        Type(Key(File_ID, "CONTROL_BASINRAINFLAG")) = "Integer"
        Range(Key(File_ID, "CONTROL_BASINRAINFLAG")) = "0:1:2"
        RangeSet(Key(File_ID, "CONTROL_BASINRAINFLAG")) = "Discontinuous"

        Append(Key(File_ID, "CONTROL_BASINTEMPERATUREFLAG"), Name, Description, Units, MaxLength, DefaultValue, Type, Range, RangeSet, Bound, Field)

        Name(Key(File_ID, "CONTROL_BASINTEMPERATUREFLAG")) = "Ambient Air Temperature (TA) Input File Format"
        Description(Key(File_ID, "CONTROL_BASINTEMPERATUREFLAG")) = "The input format of the ambient air temperature forcing data; equal to {0} for binary (*.bin) files, {1} for EnSim-compatible R2C (*.r2c) files, or {2} for comma-separated (*.csv) gridded-format files."
        MaxLength(Key(File_ID, "CONTROL_BASINTEMPERATUREFLAG")) = 4
        DefaultValue(Key(File_ID, "CONTROL_BASINTEMPERATUREFLAG")) = "0"
        Type(Key(File_ID, "CONTROL_BASINTEMPERATUREFLAG")) = "Integer"
        Range(Key(File_ID, "CONTROL_BASINTEMPERATUREFLAG")) = "0:1:2"
        RangeSet(Key(File_ID, "CONTROL_BASINTEMPERATUREFLAG")) = "Discontinuous"

        Append(Key(File_ID, "CONTROL_BASINWINDFLAG"), Name, Description, Units, MaxLength, DefaultValue, Type, Range, RangeSet, Bound, Field)

        Name(Key(File_ID, "CONTROL_BASINWINDFLAG")) = "Wind Speed (UV) Input File Format"
        Description(Key(File_ID, "CONTROL_BASINWINDFLAG")) = "The input format of the wind speed forcing data; equal to {0} for binary (*.bin) files, {1} for EnSim-compatible R2C (*.r2c) files, or {2} for comma-separated (*.csv) gridded-format files."
        MaxLength(Key(File_ID, "CONTROL_BASINWINDFLAG")) = 4
        DefaultValue(Key(File_ID, "CONTROL_BASINWINDFLAG")) = "0"
        Type(Key(File_ID, "CONTROL_BASINWINDFLAG")) = "Integer"
        Range(Key(File_ID, "CONTROL_BASINWINDFLAG")) = "0:1:2"
        RangeSet(Key(File_ID, "CONTROL_BASINWINDFLAG")) = "Discontinuous"

        Append(Key(File_ID, "CONTROL_BASINPRESFLAG"), Name, Description, Units, MaxLength, DefaultValue, Type, Range, RangeSet, Bound, Field)

        Name(Key(File_ID, "CONTROL_BASINPRESFLAG")) = "Air Pressure (PRES) Input File Format"
        Description(Key(File_ID, "CONTROL_BASINPRESFLAG")) = "The input format of the air pressure forcing data; equal to {0} for binary (*.bin) files, {1} for EnSim-compatible R2C (*.r2c) files, or {2} for comma-separated (*.csv) gridded-format files."
        MaxLength(Key(File_ID, "CONTROL_BASINPRESFLAG")) = 4
        DefaultValue(Key(File_ID, "CONTROL_BASINPRESFLAG")) = "0"
        Type(Key(File_ID, "CONTROL_BASINPRESFLAG")) = "Integer"
        Range(Key(File_ID, "CONTROL_BASINPRESFLAG")) = "0:1:2"
        RangeSet(Key(File_ID, "CONTROL_BASINPRESFLAG")) = "Discontinuous"

        Append(Key(File_ID, "CONTROL_BASINHUMIDITYFLAG"), Name, Description, Units, MaxLength, DefaultValue, Type, Range, RangeSet, Bound, Field)

        Name(Key(File_ID, "CONTROL_BASINHUMIDITYFLAG")) = "Specific Humidity (QA) Input File Format"
        Description(Key(File_ID, "CONTROL_BASINHUMIDITYFLAG")) = "The input format of the specific humidity forcing data; equal to {0} for binary (*.bin) files, {1} for EnSim-compatible R2C (*.r2c) files, or {2} for comma-separated (*.csv) gridded-format files."
        MaxLength(Key(File_ID, "CONTROL_BASINHUMIDITYFLAG")) = 4
        DefaultValue(Key(File_ID, "CONTROL_BASINHUMIDITYFLAG")) = "0"
        Type(Key(File_ID, "CONTROL_BASINHUMIDITYFLAG")) = "Integer"
        Range(Key(File_ID, "CONTROL_BASINHUMIDITYFLAG")) = "0:1:2"
        RangeSet(Key(File_ID, "CONTROL_BASINHUMIDITYFLAG")) = "Discontinuous"

        Append(Key(File_ID, "CONTROL_IDISP"), Name, Description, Units, MaxLength, DefaultValue, Type, Range, RangeSet, Bound, Field)

        Name(Key(File_ID, "CONTROL_IDISP")) = "Vegetation Displacement Height Calculation, IDISP"
        Description(Key(File_ID, "CONTROL_IDISP")) = "For vegetation displacement calculations; equal to {0} if the vegetation displacement heights are to be ignored and considered as part of the terrain, or {1} if the vegetation displacement heights are to be calculated."
        MaxLength(Key(File_ID, "CONTROL_IDISP")) = 4
        ' IDISP defaults to "1", the upper of its two listed values, unlike the format flags
        ' above, which default to "0".
        DefaultValue(Key(File_ID, "CONTROL_IDISP")) = "1"
        Type(Key(File_ID, "CONTROL_IDISP")) = "Integer"
        Range(Key(File_ID, "CONTROL_IDISP")) = "0:1"
        RangeSet(Key(File_ID, "CONTROL_IDISP")) = "Discontinuous"

        Append(Key(File_ID, "CONTROL_IZREF"), Name, Description, Units, MaxLength, DefaultValue, Type, Range, RangeSet, Bound, Field)

        Name(Key(File_ID, "CONTROL_IZREF")) = "Atmospheric Model Reference Height, IZREF"
        Description(Key(File_ID, "CONTROL_IZREF")) = "The atmospheric reference height; equal to {1} if the bottom of the atmospheric model is assumed to lie at the ground surface, or {2} if the bottom of the atmospheric model is assumed to lie at the local roughness height."
        MaxLength(Key(File_ID, "CONTROL_IZREF")) = 4
        DefaultValue(Key(File_ID, "CONTROL_IZREF")) = "1"
        Type(Key(File_ID, "CONTROL_IZREF")) = "Integer"
        ' IZREF's list starts at 1 instead of 0, so "1:2" names 1 and 2, and its default "1" is
        ' the lower of the two.
        Range(Key(File_ID, "CONTROL_IZREF")) = "1:2"
        RangeSet(Key(File_ID, "CONTROL_IZREF")) = "Discontinuous"

        Append(Key(File_ID, "CONTROL_ISLFD"), Name, Description, Units, MaxLength, DefaultValue, Type, Range, RangeSet, Bound, Field)

        Name(Key(File_ID, "CONTROL_ISLFD")) = "Surface Stability Correction and Screen-Level Diagnostic Calculation, ISLFD"
        Description(Key(File_ID, "CONTROL_ISLFD")) = "For screen-level diagnostic calculations; equal to {0} if DRCOEF is called for surface stability corrections and GCM is called for screen-level diagnostic calculations, {1} if DRCOEF is called for surface stability corrections and SLDIAG is called for screen-level diagnostic calculations, or {2} if FLXSURFZ is called for surface stability corrections and DIASURF is called for screen-level diagnostic calculations."
        MaxLength(Key(File_ID, "CONTROL_ISLFD")) = 4
        ' ISLFD defaults to "2", the last of its three listed values.
        DefaultValue(Key(File_ID, "CONTROL_ISLFD")) = "2"
        Type(Key(File_ID, "CONTROL_ISLFD")) = "Integer"
        Range(Key(File_ID, "CONTROL_ISLFD")) = "0:1:2"
        RangeSet(Key(File_ID, "CONTROL_ISLFD")) = "Discontinuous"

        Append(Key(File_ID, "CONTROL_IPCP"), Name, Description, Units, MaxLength, DefaultValue, Type, Range, RangeSet, Bound, Field)

        Name(Key(File_ID, "CONTROL_IPCP")) = "Rainfall-Snowfall Partition Distribution, IPCP"
        Description(Key(File_ID, "CONTROL_IPCP")) = "For partitioning of the precipitation between rainfall and snowfall; equal to {1} if rainfall and snowfall are split at 0.0 dC, {2} if rainfall and snowfall are linearly distributed between 0.0 dC and 2.0 dC, or {3} if rainfall and snowfall are distributed using a polynomial curve between 0.0 dC and 6.0 dC."
        MaxLength(Key(File_ID, "CONTROL_IPCP")) = 4
        DefaultValue(Key(File_ID, "CONTROL_IPCP")) = "1"
        Type(Key(File_ID, "CONTROL_IPCP")) = "Integer"
        ' IPCP's list "1:2:3" has three values starting at 1, one for each partition method named
        ' in the Description.
        Range(Key(File_ID, "CONTROL_IPCP")) = "1:2:3"
        RangeSet(Key(File_ID, "CONTROL_IPCP")) = "Discontinuous"

        Append(Key(File_ID, "CONTROL_ITC"), Name, Description, Units, MaxLength, DefaultValue, Type, Range, RangeSet, Bound, Field)

        Name(Key(File_ID, "CONTROL_ITC")) = "Canopy and Ground-Surface Temperature Iteration Scheme, ITC"
        Description(Key(File_ID, "CONTROL_ITC")) = "A switch to choose the iteration scheme for calculating the canopy temperature; equal to {1} for a combination of secant and bisection methods, or {2} for the Newton-Raphson method."
        MaxLength(Key(File_ID, "CONTROL_ITC")) = 4
        DefaultValue(Key(File_ID, "CONTROL_ITC")) = "2"
        Type(Key(File_ID, "CONTROL_ITC")) = "Integer"
        ' ITC, ITCG and ITG share the list "1:2" and the default "2"; their three blocks differ
        ' only in name and description.
        Range(Key(File_ID, "CONTROL_ITC")) = "1:2"
        RangeSet(Key(File_ID, "CONTROL_ITC")) = "Discontinuous"

        Append(Key(File_ID, "CONTROL_ITCG"), Name, Description, Units, MaxLength, DefaultValue, Type, Range, RangeSet, Bound, Field)

        Name(Key(File_ID, "CONTROL_ITCG")) = "Canopy and Ground-Surface Temperature Iteration Scheme, ITCG"
        Description(Key(File_ID, "CONTROL_ITCG")) = "A switch to choose the iteration scheme for calculating the canopy to ground surface temperature; equal to {1} for a combination of secant and bisection methods, or {2} for the Newton-Raphson method."
        MaxLength(Key(File_ID, "CONTROL_ITCG")) = 4
        DefaultValue(Key(File_ID, "CONTROL_ITCG")) = "2"
        Type(Key(File_ID, "CONTROL_ITCG")) = "Integer"
        Range(Key(File_ID, "CONTROL_ITCG")) = "1:2"
        RangeSet(Key(File_ID, "CONTROL_ITCG")) = "Discontinuous"

        Append(Key(File_ID, "CONTROL_ITG"), Name, Description, Units, MaxLength, DefaultValue, Type, Range, RangeSet, Bound, Field)

        Name(Key(File_ID, "CONTROL_ITG")) = "Canopy and Ground-Surface Temperature Iteration Scheme, ITG"
        Description(Key(File_ID, "CONTROL_ITG")) = "A switch to choose the iteration scheme for calculating the ground surface temperature; equal to {1} for a combination of secant and bisection methods, or {2} for the Newton-Raphson method."
        MaxLength(Key(File_ID, "CONTROL_ITG")) = 4
        DefaultValue(Key(File_ID, "CONTROL_ITG")) = "2"
        Type(Key(File_ID, "CONTROL_ITG")) = "Integer"
        Range(Key(File_ID, "CONTROL_ITG")) = "1:2"
        RangeSet(Key(File_ID, "CONTROL_ITG")) = "Discontinuous"

        Append(Key(File_ID, "CONTROL_IWF"), Name, Description, Units, MaxLength, DefaultValue, Type, Range, RangeSet, Bound, Field)

        Name(Key(File_ID, "CONTROL_IWF")) = "Waterflow Control, IWF"
        Description(Key(File_ID, "CONTROL_IWF")) = "For waterflow modelling; equal to {0} if overland flow and baseflow are modelled and ground surface slope is not, or equal to {1}, {2}, or {3} if modified calculations of overland flow and interflow are used, wherein the interflow is drawn from the top {1}, {2}, or {3} soil layers, respectively."
        MaxLength(Key(File_ID, "CONTROL_IWF")) = 4
        DefaultValue(Key(File_ID, "CONTROL_IWF")) = "3"
        Type(Key(File_ID, "CONTROL_IWF")) = "Integer"
        ' Four values here, 0 through 3; the default "3" is the highest, the case the Description
        ' gives as interflow drawn from the top three soil layers.
        Range(Key(File_ID, "CONTROL_IWF")) = "0:1:2:3"
        RangeSet(Key(File_ID, "CONTROL_IWF")) = "Discontinuous"

        ' IPAI, IHGT, IALC, IALS and IALG form a run of identical override flags, each with the
        ' list "0:1" and the default "0"; only the name and description change.
        Append(Key(File_ID, "CONTROL_IPAI"), Name, Description, Units, MaxLength, DefaultValue, Type, Range, RangeSet, Bound, Field)

        Name(Key(File_ID, "CONTROL_IPAI")) = "CLASS Input Leaf-Area Index Override, IPAI"
        Description(Key(File_ID, "CONTROL_IPAI")) = "An override for the leaf-area index parameter; equal to {0} if the value is calculated by CLASS, or {1} if the value is supplied by the user."
        MaxLength(Key(File_ID, "CONTROL_IPAI")) = 4
        DefaultValue(Key(File_ID, "CONTROL_IPAI")) = "0"
        Type(Key(File_ID, "CONTROL_IPAI")) = "Integer"
        Range(Key(File_ID, "CONTROL_IPAI")) = "0:1"
        RangeSet(Key(File_ID, "CONTROL_IPAI")) = "Discontinuous"

        Append(Key(File_ID, "CONTROL_IHGT"), Name, Description, Units, MaxLength, DefaultValue, Type, Range, RangeSet, Bound, Field)

        Name(Key(File_ID, "CONTROL_IHGT")) = "CLASS Input Vegetation Height Override, IHGT"
        Description(Key(File_ID, "CONTROL_IHGT")) = "An override for the vegetation height parameter; equal to {0} if the value is calculated by CLASS, or {1} if the value is supplied by the user."
        MaxLength(Key(File_ID, "CONTROL_IHGT")) = 4
        DefaultValue(Key(File_ID, "CONTROL_IHGT")) = "0"
        Type(Key(File_ID, "CONTROL_IHGT")) = "Integer"
        Range(Key(File_ID, "CONTROL_IHGT")) = "0:1"
        RangeSet(Key(File_ID, "CONTROL_IHGT")) = "Discontinuous"

        Append(Key(File_ID, "CONTROL_IALC"), Name, Description, Units, MaxLength, DefaultValue, Type, Range, RangeSet, Bound, Field)

        Name(Key(File_ID, "CONTROL_IALC")) = "CLASS Input Canopy Albedo Override, IALC"
        Description(Key(File_ID, "CONTROL_IALC")) = "An override for the canopy albedo parameter; equal to {0} if the value is calculated by CLASS, or {1} if the value is supplied by the user."
        MaxLength(Key(File_ID, "CONTROL_IALC")) = 4
        DefaultValue(Key(File_ID, "CONTROL_IALC")) = "0"
        Type(Key(File_ID, "CONTROL_IALC")) = "Integer"
        Range(Key(File_ID, "CONTROL_IALC")) = "0:1"
        RangeSet(Key(File_ID, "CONTROL_IALC")) = "Discontinuous"

        Append(Key(File_ID, "CONTROL_IALS"), Name, Description, Units, MaxLength, DefaultValue, Type, Range, RangeSet, Bound, Field)

        Name(Key(File_ID, "CONTROL_IALS")) = "CLASS Input Snow Albedo Override, IALS"
        Description(Key(File_ID, "CONTROL_IALS")) = "An override for the snow albedo parameter; equal to {0} if the value is calculated by CLASS, or {1} if the value is supplied by the user."
        MaxLength(Key(File_ID, "CONTROL_IALS")) = 4
        DefaultValue(Key(File_ID, "CONTROL_IALS")) = "0"
        Type(Key(File_ID, "CONTROL_IALS")) = "Integer"
        Range(Key(File_ID, "CONTROL_IALS")) = "0:1"
        RangeSet(Key(File_ID, "CONTROL_IALS")) = "Discontinuous"

        Append(Key(File_ID, "CONTROL_IALG"), Name, Description, Units, MaxLength, DefaultValue, Type, Range, RangeSet, Bound, Field)

        Name(Key(File_ID, "CONTROL_IALG")) = "CLASS Input Soil Albedo Override, IALG"
        Description(Key(File_ID, "CONTROL_IALG")) = "An override for the soil albedo parameter; equal to {0} if the value is calculated by CLASS, or {1} if the value is supplied by the user."
        MaxLength(Key(File_ID, "CONTROL_IALG")) = 4
        DefaultValue(Key(File_ID, "CONTROL_IALG")) = "0"
        Type(Key(File_ID, "CONTROL_IALG")) = "Integer"
        Range(Key(File_ID, "CONTROL_IALG")) = "0:1"
        RangeSet(Key(File_ID, "CONTROL_IALG")) = "Discontinuous"

        Append(Key(File_ID, "CONTROL_RELFLG"), Name, Description, Units, MaxLength, DefaultValue, Type, Range, RangeSet, Bound, Field)

        Name(Key(File_ID, "CONTROL_RELFLG")) = "Configuration File Version Check, RELFLG"
        Description(Key(File_ID, "CONTROL_RELFLG")) = "A flag that determines if the model will be limited to an exclusive set of parameter files; equal to {0} if any file with the defined file name is read, or {1} if the file version must coincide with the model version."
        MaxLength(Key(File_ID, "CONTROL_RELFLG")) = 4
        ' RELFLG defaults to "1", while the resume and watershed-file flags after it default to
        ' "0".
        DefaultValue(Key(File_ID, "CONTROL_RELFLG")) = "1"
        Type(Key(File_ID, "CONTROL_RELFLG")) = "Integer"
        Range(Key(File_ID, "CONTROL_RELFLG")) = "0:1"
        RangeSet(Key(File_ID, "CONTROL_RELFLG")) = "Discontinuous"

        Append(Key(File_ID, "CONTROL_RESUMEFLAG"), Name, Description, Units, MaxLength, DefaultValue, Type, Range, RangeSet, Bound, Field)

        Name(Key(File_ID, "CONTROL_RESUMEFLAG")) = "Resume Flag, RESUMEFLAG"
        Description(Key(File_ID, "CONTROL_RESUMEFLAG")) = "A flag that determines if the resume file is used by the model to set the model run; equal to {0} if the resume file will not be used, or {1} if the resume file will be used."
        MaxLength(Key(File_ID, "CONTROL_RESUMEFLAG")) = 4
        DefaultValue(Key(File_ID, "CONTROL_RESUMEFLAG")) = "0"
        Type(Key(File_ID, "CONTROL_RESUMEFLAG")) = "Integer"
        Range(Key(File_ID, "CONTROL_RESUMEFLAG")) = "0:1"
        RangeSet(Key(File_ID, "CONTROL_RESUMEFLAG")) = "Discontinuous"

        Append(Key(File_ID, "CONTROL_SAVERESUMEFLAG"), Name, Description, Units, MaxLength, DefaultValue, Type, Range, RangeSet, Bound, Field)

        Name(Key(File_ID, "CONTROL_SAVERESUMEFLAG")) = "Resume File, SAVERESUMEFLAG"
        Description(Key(File_ID, "CONTROL_SAVERESUMEFLAG")) = "A flag that determines if the resume file is written at the end of a model run; equal to {0} if the resume file will not be written, or {1} if the resume file will be written."
        MaxLength(Key(File_ID, "CONTROL_SAVERESUMEFLAG")) = 4
        DefaultValue(Key(File_ID, "CONTROL_SAVERESUMEFLAG")) = "0"
        Type(Key(File_ID, "CONTROL_SAVERESUMEFLAG")) = "Integer"
        Range(Key(File_ID, "CONTROL_SAVERESUMEFLAG")) = "0:1"
        RangeSet(Key(File_ID, "CONTROL_SAVERESUMEFLAG")) = "Discontinuous"

        Append(Key(File_ID, "CONTROL_SHDFILEFLAG"), Name, Description, Units, MaxLength, DefaultValue, Type, Range, RangeSet, Bound, Field)

        Name(Key(File_ID, "CONTROL_SHDFILEFLAG")) = "Watershed (Shd) File Flag, SHDFILEFLAG"
        Description(Key(File_ID, "CONTROL_SHDFILEFLAG")) = "A flag that determines which watershed (shd) file MESH should use; equal to {0} for the old-format *drainage_database.txt file, or {1} for the updated *drainage_database.r2c file."
        MaxLength(Key(File_ID, "CONTROL_SHDFILEFLAG")) = 4
        DefaultValue(Key(File_ID, "CONTROL_SHDFILEFLAG")) = "0"
        Type(Key(File_ID, "CONTROL_SHDFILEFLAG")) = "Integer"
        Range(Key(File_ID, "CONTROL_SHDFILEFLAG")) = "0:1"
        RangeSet(Key(File_ID, "CONTROL_SHDFILEFLAG")) = "Discontinuous"

        ' The GRID_ entries use a wider MaxLength of 10. GRID_1 and GRID_2 use RangeSet "Greater
        ' Than Or Equal To", where Range holds a single lower bound instead of a list: "1" here,
        ' and the default "1" sits exactly on it.
        Append(Key(File_ID, "GRID_1"), Name, Description, Units, MaxLength, DefaultValue, Type, Range, RangeSet, Bound, Field)

        Name(Key(File_ID, "GRID_1")) = "Grid Number"
        Description(Key(File_ID, "GRID_1")) = "The grid cell that is used to create a point-specific drainage database output file."
        MaxLength(Key(File_ID, "GRID_1")) = 10
        DefaultValue(Key(File_ID, "GRID_1")) = "1"
        Type(Key(File_ID, "GRID_1")) = "Integer"
        Range(Key(File_ID, "GRID_1")) = "1"
        RangeSet(Key(File_ID, "GRID_1")) = "Greater Than Or Equal To"

        Append(Key(File_ID, "GRID_2"), Name, Description, Units, MaxLength, DefaultValue, Type, Range, RangeSet, Bound, Field)

        Name(Key(File_ID, "GRID_2")) = "Output GRU"
        Description(Key(File_ID, "GRID_2")) = "The Grouped Response Unit (GRU) that is used to populate a point-specific drainage database output file."
        MaxLength(Key(File_ID, "GRID_2")) = 10
        DefaultValue(Key(File_ID, "GRID_2")) = "1"
        Type(Key(File_ID, "GRID_2")) = "Integer"
        Range(Key(File_ID, "GRID_2")) = "1"
        RangeSet(Key(File_ID, "GRID_2")) = "Greater Than Or Equal To"

        ' GRID_3 sets only name, description, length and default; its Type, Range and RangeSet
        ' keep Append's "String", empty and "No Range Set" values, so this entry holds free text
        ' instead of a number.
        Append(Key(File_ID, "GRID_3"), Name, Description, Units, MaxLength, DefaultValue, Type, Range, RangeSet, Bound, Field)

        Name(Key(File_ID, "GRID_3")) = "Grid Point Output Directory"
        Description(Key(File_ID, "GRID_3")) = "The name of the directory where the point-specific drainage database output file will be saved, which must exist before running the model."
        MaxLength(Key(File_ID, "GRID_3")) = 10
        ' The default "OutFiles" is 8 characters long, within the MaxLength of 10 set just above.
        DefaultValue(Key(File_ID, "GRID_3")) = "OutFiles"

        ' DIRECTORY follows the same text-only pattern as GRID_3, with the same MaxLength of 10
        ' and the same default.
        Append(Key(File_ID, "DIRECTORY"), Name, Description, Units, MaxLength, DefaultValue, Type, Range, RangeSet, Bound, Field)

        Name(Key(File_ID, "DIRECTORY")) = "Output Directory for Calculated Totals"
        Description(Key(File_ID, "DIRECTORY")) = "The name of the directory where the simulation output files will be saved, which must exist before running the model."
        MaxLength(Key(File_ID, "DIRECTORY")) = 10
        DefaultValue(Key(File_ID, "DIRECTORY")) = "OutFiles"

        Append(Key(File_ID, "SIM_STARTDAY"), Name, Description, Units, MaxLength, DefaultValue, Type, Range, RangeSet, Bound, Field)

        Name(Key(File_ID, "SIM_STARTDAY")) = "Sim. Start Time (Julian Day)"
        Description(Key(File_ID, "SIM_STARTDAY")) = "The Julian day, from {1} to {366}, on which to start the simulation; all Sim. Start and Stop Times should be set to {0} if the model run will be based on the meteorological forcing data."
        MaxLength(Key(File_ID, "SIM_STARTDAY")) = 4
        DefaultValue(Key(File_ID, "SIM_STARTDAY")) = "0"
        Type(Key(File_ID, "SIM_STARTDAY")) = "Integer"
        ' Under RangeSet "Continuous", Range holds two colon-separated endpoints instead of a
        ' list, so "1:366" covers every day from 1 to 366, not just two values. The default "0" is
        ' the value the Description gives for runs based on the forcing data.
        Range(Key(File_ID, "SIM_STARTDAY")) = "1:366"
        RangeSet(Key(File_ID, "SIM_STARTDAY")) = "Continuous"

        Append(Key(File_ID, "SIM_STARTHOUR"), Name, Description, Units, MaxLength, DefaultValue, Type, Range, RangeSet, Bound, Field)

        Name(Key(File_ID, "SIM_STARTHOUR")) = "Sim. Start Time (Hour)"
        Description(Key(File_ID, "SIM_STARTHOUR")) = "The hour, from {0} to {23}, on which to start the simulation; all Sim. Start and Stop Times should be set to {0} if the model run will be based on the meteorological forcing data."
        MaxLength(Key(File_ID, "SIM_STARTHOUR")) = 4
        DefaultValue(Key(File_ID, "SIM_STARTHOUR")) = "0"
        Type(Key(File_ID, "SIM_STARTHOUR")) = "Integer"
        ' Hours are also a Continuous pair, covering 0 through 23.
        Range(Key(File_ID, "SIM_STARTHOUR")) = "0:23"
        RangeSet(Key(File_ID, "SIM_STARTHOUR")) = "Continuous"

        Append(Key(File_ID, "SIM_STARTMIN"), Name, Description, Units, MaxLength, DefaultValue, Type, Range, RangeSet, Bound, Field)

        Name(Key(File_ID, "SIM_STARTMIN")) = "Sim. Start Time (Min.)"
        Description(Key(File_ID, "SIM_STARTMIN")) = "The minute, {0} or {30}, on which to start the simulation; all Sim. Start and Stop Times should be set to {0} if the model run will be based on the meteorological forcing data."
        MaxLength(Key(File_ID, "SIM_STARTMIN")) = 4
        DefaultValue(Key(File_ID, "SIM_STARTMIN")) = "0"
        Type(Key(File_ID, "SIM_STARTMIN")) = "Integer"
        Range(Key(File_ID, "SIM_STARTMIN")) = "0:30"
        ' Minutes are "Discontinuous" even though the Range looks like the hour's pair: "0:30"
        ' names only the two values 0 and 30, matching the Description, not every minute between
        ' them.
        RangeSet(Key(File_ID, "SIM_STARTMIN")) = "Discontinuous"

        Append(Key(File_ID, "SIM_STARTYEAR"), Name, Description, Units, MaxLength, DefaultValue, Type, Range, RangeSet, Bound, Field)

        Name(Key(File_ID, "SIM_STARTYEAR")) = "Sim. Start Time (Year)"
        Description(Key(File_ID, "SIM_STARTYEAR")) = "The four-digit year on which to start the simulation; all Sim. Start and Stop Times should be set to {0} if the model run will be based on the meteorological forcing data."
        MaxLength(Key(File_ID, "SIM_STARTYEAR")) = 4
        DefaultValue(Key(File_ID, "SIM_STARTYEAR")) = "0"
        Type(Key(File_ID, "SIM_STARTYEAR")) = "Integer"
        Range(Key(File_ID, "SIM_STARTYEAR")) = "1000"
        ' The year uses a single lower bound of 1000 under "Greater Than Or Equal To", so
        ' four-digit years from 1000 upward meet it; like the other time fields, the default stays
        ' "0".
        RangeSet(Key(File_ID, "SIM_STARTYEAR")) = "Greater Than Or Equal To"

        ' The four stop-time entries mirror the start-time entries field for field, with the same
        ' lengths, ranges, range kinds and defaults, so each start-time block has a matching
        ' stop-time block.
        Append(Key(File_ID, "SIM_STOPDAY"), Name, Description, Units, MaxLength, DefaultValue, Type, Range, RangeSet, Bound, Field)

        Name(Key(File_ID, "SIM_STOPDAY")) = "Sim. Stop Time (Julian Day)"
        Description(Key(File_ID, "SIM_STOPDAY")) = "The Julian day, from {1} to {366}, on which to stop the simulation; all Sim. Start and Stop Times should be set to {0} if the model run will be based on the meteorological forcing data."
        MaxLength(Key(File_ID, "SIM_STOPDAY")) = 4
        DefaultValue(Key(File_ID, "SIM_STOPDAY")) = "0"
        Type(Key(File_ID, "SIM_STOPDAY")) = "Integer"
        Range(Key(File_ID, "SIM_STOPDAY")) = "1:366"
        RangeSet(Key(File_ID, "SIM_STOPDAY")) = "Continuous"

        Append(Key(File_ID, "SIM_STOPHOUR"), Name, Description, Units, MaxLength, DefaultValue, Type, Range, RangeSet, Bound, Field)

        Name(Key(File_ID, "SIM_STOPHOUR")) = "Sim. Stop Time (Hour)"
        Description(Key(File_ID, "SIM_STOPHOUR")) = "The hour, from {0} to {23}, on which to stop the simulation; all Sim. Start and Stop Times should be set to {0} if the model run will be based on the meteorological forcing data."
        MaxLength(Key(File_ID, "SIM_STOPHOUR")) = 4
        DefaultValue(Key(File_ID, "SIM_STOPHOUR")) = "0"
        Type(Key(File_ID, "SIM_STOPHOUR")) = "Integer"
        Range(Key(File_ID, "SIM_STOPHOUR")) = "0:23"
        RangeSet(Key(File_ID, "SIM_STOPHOUR")) = "Continuous"

        Append(Key(File_ID, "SIM_STOPMIN"), Name, Description, Units, MaxLength, DefaultValue, Type, Range, RangeSet, Bound, Field)

        Name(Key(File_ID, "SIM_STOPMIN")) = "Sim. Stop Time (Min.)"
        Description(Key(File_ID, "SIM_STOPMIN")) = "The minute, {0} or {30}, on which to stop the simulation; all Sim. Start and Stop Times should be set to {0} if the model run will be based on the meteorological forcing data."
        MaxLength(Key(File_ID, "SIM_STOPMIN")) = 4
        DefaultValue(Key(File_ID, "SIM_STOPMIN")) = "0"
        Type(Key(File_ID, "SIM_STOPMIN")) = "Integer"
        Range(Key(File_ID, "SIM_STOPMIN")) = "0:30"
        RangeSet(Key(File_ID, "SIM_STOPMIN")) = "Discontinuous"

        Append(Key(File_ID, "SIM_STOPYEAR"), Name, Description, Units, MaxLength, DefaultValue, Type, Range, RangeSet, Bound, Field)

        Name(Key(File_ID, "SIM_STOPYEAR")) = "Sim. Stop Time (Year)"
        Description(Key(File_ID, "SIM_STOPYEAR")) = "The four-digit year on which to stop the simulation; all Sim. Start and Stop Times should be set to {0} if the model run will be based on the meteorological forcing data."
        MaxLength(Key(File_ID, "SIM_STOPYEAR")) = 4
        DefaultValue(Key(File_ID, "SIM_STOPYEAR")) = "0"
        Type(Key(File_ID, "SIM_STOPYEAR")) = "Integer"
        Range(Key(File_ID, "SIM_STOPYEAR")) = "1000"
        RangeSet(Key(File_ID, "SIM_STOPYEAR")) = "Greater Than Or Equal To"

#End Region

        ' Assigning to the function name sets the return value; the message list goes back to the
        ' caller, and the ten dictionaries, filled in place, hold the option definitions.
        Parameters = Obj_Message

    End Function

#End Region

End Class
