''' <summary>
''' Builds a catalogue of model settings in memory. Each setting is one entry spread across ten
''' dictionaries that the caller owns, and all ten share one composite string key. Key makes that
''' key by splicing a setting code into a file identifier just before its last character. Append
''' seeds all ten dictionaries with placeholder values for a key. Parameters calls Append for each
''' setting in turn and then overwrites only the attributes that differ, so the caller must create
''' the dictionaries beforehand and read the settings from them afterwards. SaveMessage stands
''' apart: it wraps one code and its text in a single-entry SortedList and adds that to a list the
''' caller keeps.
''' </summary>
Public Class Define
    ''' <summary>
    ''' Records one message as a code paired with its detail text. Every call adds one new element
    ''' to Obj_Message, so the list keeps messages in the order they were saved, and the same Obj_ID
    ''' may appear in it any number of times.
    ''' </summary>
    Public Sub SaveMessage(ByVal Obj_ID As String, ByVal Obj_Detail As String, ByRef Obj_Message As Generic.List(Of SortedList))
        ' A fresh SortedList per message means two messages with the same Obj_ID never meet in one
        ' collection. Adding a duplicate key to a single SortedList would throw, but here each
        ' list only ever holds one entry.
        Dim temp As New SortedList
        ' SortedList.Add throws ArgumentNullException when Obj_ID is Nothing, so a message needs a
        ' real code. Obj_Detail may be Nothing, because SortedList accepts null values.
        temp.Add(Obj_ID, Obj_Detail)
        ' Obj_Message must already exist. Calling Add on a Nothing list raises
        ' NullReferenceException before anything is recorded.
        Obj_Message.Add(temp)
    End Sub
    ''' <summary>
    ''' Builds the composite key that ties one setting's ten attributes together across the
    ''' dictionaries. Obj_ID goes in after a semicolon, placed before File_ID's final character. For
    ''' example, File_ID "[INI]" with Obj_ID "TITLE" inserts ";TITLE" at index 4, giving
    ''' "[INI;TITLE]". The same arguments always produce an equal string, and Parameters depends on
    ''' that because it calls Key again for every attribute it writes.
    ''' </summary>
    Public Function Key(ByVal File_ID As String, ByVal Obj_ID As String) As String
        ' Insert uses index Length - 1, so File_ID must hold at least one character. An empty
        ' File_ID gives index -1 and String.Insert throws ArgumentOutOfRangeException, and a
        ' Nothing File_ID throws NullReferenceException. A one-character File_ID such as "X"
        ' inserts at index 0 and yields ";TITLEX".
        Dim str_temp As String = File_ID.Insert(File_ID.Length - 1, ";" & Obj_ID)
        Key = str_temp
    End Function
    ''' <summary>
    ''' Writes placeholder values for one key into all ten attribute dictionaries, so every setting
    ''' has an entry in each of them. Bound and Field are passed ByVal, but dictionaries are
    ''' reference types, so what is written through them still reaches the caller's objects. ByRef
    ''' on the other eight changes nothing here, because only their contents are modified. Any of
    ''' the ten that is Nothing raises NullReferenceException partway through, leaving the earlier
    ''' dictionaries already written.
    ''' </summary>
    Public Sub Append(ByVal Key As String, _
                      ByRef Name As Generic.Dictionary(Of String, String), _
                      ByRef Description As Generic.Dictionary(Of String, String), _
                      ByRef Units As Generic.Dictionary(Of String, String), _
                      ByRef MaxLength As Generic.Dictionary(Of String, Integer), _
                      ByRef DefaultValue As Generic.Dictionary(Of String, String), _
                      ByRef Type As Generic.Dictionary(Of String, String), _
                      ByRef Range As Generic.Dictionary(Of String, String), _
                      ByRef RangeSet As Generic.Dictionary(Of String, String), _
                      ByVal Bound As Generic.Dictionary(Of String, String), _
                      ByVal Field As Generic.Dictionary(Of String, String))
        ' Indexer assignment adds the key when it is absent and overwrites it when present.
        ' Calling Append again for an existing key therefore resets all ten attributes to these
        ' placeholders instead of throwing, which would wipe out any values set after the earlier
        ' call.
        Name(Key) = ""
        Description(Key) = ""
        Units(Key) = ""
        ' MaxLength is the only numeric dictionary, and its placeholder is 1 rather than 0.
        ' Parameters sets MaxLength explicitly for every setting it adds, so this value is only
        ' ever seen for keys that Append handles outside Parameters.
        MaxLength(Key) = 1
        DefaultValue(Key) = ""
        ' Type, Range and RangeSet together say how a setting's value is typed and restricted. An
        ' untouched entry is a "String" with an empty Range and RangeSet "No Range Set", so a
        ' setting that Parameters never restricts reads as unrestricted text.
        Type(Key) = "String"
        Range(Key) = ""
        RangeSet(Key) = "No Range Set"
        ' Bound and Field start as the literal words "Bound" and "Field". Parameters replaces
        ' Bound with "GRU" and Field with "Canopy Type" or "Soil Layer" only for some settings.
        ' Every other entry keeps these placeholder words, so a reader can tell which settings
        ' carry no grouping.
        Bound(Key) = "Bound"
        Field(Key) = "Field"
    End Sub
    ''' <summary>
    ''' Fills the ten dictionaries with one entry per model setting, all keyed through Key(File_ID,
    ''' code). Every block follows the same two steps: Append seeds the defaults, then the lines
    ''' that follow overwrite only what differs for that setting. The settings run in order: site
    ''' and project details, grid and GRU counts, per-GRU land-surface parameters, initial-state
    ''' values, and finally the output and forcing time limits. Range is always a string whose
    ''' meaning depends on RangeSet, and each default is stored as text even when Type is "Double"
    ''' or "Integer".
    ''' </summary>
    Public Function Parameters(ByVal File_ID As String, _
                               ByRef Name As Generic.Dictionary(Of String, String), _
                               ByRef Description As Generic.Dictionary(Of String, String), _
                               ByRef Units As Generic.Dictionary(Of String, String), _
                               ByRef MaxLength As Generic.Dictionary(Of String, Integer), _
                               ByRef DefaultValue As Generic.Dictionary(Of String, String), _
                               ByRef Type As Generic.Dictionary(Of String, String), _
                               ByRef Range As Generic.Dictionary(Of String, String), _
                               ByRef RangeSet As Generic.Dictionary(Of String, String), _
                               ByVal Bound As Generic.Dictionary(Of String, String), _
                               ByVal Field As Generic.Dictionary(Of String, String)) As Generic.List(Of SortedList)
        Dim Obj_List As New Generic.List(Of SortedList)

        ' Append must come before the overrides in each block. Because Append assigns every
        ' dictionary, moving it after the lines below would put the placeholders back over the
        ' values just set. Adding a new setting means copying this pattern: call Append first,
        ' then overwrite only the attributes that need non-default values.
        Append(Key(File_ID, "TITLE"), Name, _
               Description, Units, MaxLength, DefaultValue, Type, Range, RangeSet, Bound, Field)
        ' Key is called again on every line rather than stored once. This works because each call
        ' with the same File_ID and code returns an equal string that reaches the same dictionary
        ' entry. TITLE keeps Type "String", an empty Range and Units, and the placeholder Bound
        ' and Field, so it is free text whose limit lies only in MaxLength 70. NAME and PLACE that
        ' follow are set up the same way.
        Name(Key(File_ID, "TITLE")) = "Project"
        Description(Key(File_ID, "TITLE")) = "A description specific to the project."
        MaxLength(Key(File_ID, "TITLE")) = 70

        Append(Key(File_ID, "NAME"), Name, _
               Description, Units, MaxLength, DefaultValue, Type, Range, RangeSet, Bound, Field)
        Name(Key(File_ID, "NAME")) = "Author"
        Description(Key(File_ID, "NAME")) = "The persons researching or contributing to the project."
        MaxLength(Key(File_ID, "NAME")) = 70

        Append(Key(File_ID, "PLACE"), Name, _
               Description, Units, MaxLength, DefaultValue, Type, Range, RangeSet, Bound, Field)
        Name(Key(File_ID, "PLACE")) = "Institute"
        Description(Key(File_ID, "PLACE")) = "Where the project is being researched or where the model is being run."
        MaxLength(Key(File_ID, "PLACE")) = 70

        Append(Key(File_ID, "DEGLON"), Name, _
               Description, Units, MaxLength, DefaultValue, Type, Range, RangeSet, Bound, Field)
        Name(Key(File_ID, "DEGLON")) = "Degrees Longitude"
        ' The numbers in braces inside a description are plain characters in the string and are
        ' not formatted anywhere here. They echo the values used in Range, as with "{0} to {360}"
        ' here and "0:360" below. Changing one without the other leaves the text and the stored
        ' limits disagreeing.
        Description(Key(File_ID, "DEGLON")) = "The decimal-formatted degrees longitude of the basin's research or weather " & _
            "station, from {0} to {360} degrees."
        MaxLength(Key(File_ID, "DEGLON")) = 10
        Type(Key(File_ID, "DEGLON")) = "Double"
        Range(Key(File_ID, "DEGLON")) = "0:360"
        ' In this method a "Continuous" Range always holds two colon-separated numbers, the lower
        ' and upper ends. For example, "0:360" here and "-90:90" for DEGLAT match the limits that
        ' their descriptions give.
        RangeSet(Key(File_ID, "DEGLON")) = "Continuous"

        Append(Key(File_ID, "DEGLAT"), Name, _
               Description, Units, MaxLength, DefaultValue, Type, Range, RangeSet, Bound, Field)
        Name(Key(File_ID, "DEGLAT")) = "Degrees Latitude"
        Description(Key(File_ID, "DEGLAT")) = "The decimal-formatted degrees latitude of the basin's research or weather " & _
            "station, from {-90} to {90} degrees."
        MaxLength(Key(File_ID, "DEGLAT")) = 10
        Type(Key(File_ID, "DEGLAT")) = "Double"
        Range(Key(File_ID, "DEGLAT")) = "-90:90"
        RangeSet(Key(File_ID, "DEGLAT")) = "Continuous"

        Append(Key(File_ID, "ZRFM"), Name, _
               Description, Units, MaxLength, DefaultValue, Type, Range, RangeSet, Bound, Field)
        Name(Key(File_ID, "ZRFM")) = "Ref. Height for Wind"
        Description(Key(File_ID, "ZRFM")) = "The height of the instrumentation used to measure momentum (wind speed)."
        Units(Key(File_ID, "ZRFM")) = "[m]"
        MaxLength(Key(File_ID, "ZRFM")) = 10
        DefaultValue(Key(File_ID, "ZRFM")) = "2"
        Type(Key(File_ID, "ZRFM")) = "Double"
        Range(Key(File_ID, "ZRFM")) = "0"
        ' A "Greater Than Or Equal To" Range holds a single number, which acts as a floor only.
        ' "0" here sets no upper limit on the height, and the default "2" lies above that floor.
        RangeSet(Key(File_ID, "ZRFM")) = "Greater Than Or Equal To"

        Append(Key(File_ID, "ZRFH"), Name, _
               Description, Units, MaxLength, DefaultValue, Type, Range, RangeSet, Bound, Field)
        Name(Key(File_ID, "ZRFH")) = "Ref. Height for Heat"
        Description(Key(File_ID, "ZRFH")) = "The height of the instrumentation used to measure thermal weather properties " & _
            "(temperature)."
        Units(Key(File_ID, "ZRFH")) = "[m]"
        MaxLength(Key(File_ID, "ZRFH")) = 10
        DefaultValue(Key(File_ID, "ZRFH")) = "2"
        Type(Key(File_ID, "ZRFH")) = "Double"
        Range(Key(File_ID, "ZRFH")) = "0"
        RangeSet(Key(File_ID, "ZRFH")) = "Greater Than Or Equal To"

        Append(Key(File_ID, "ZBLD"), Name, _
               Description, Units, MaxLength, DefaultValue, Type, Range, RangeSet, Bound, Field)
        Name(Key(File_ID, "ZBLD")) = "Blending Height"
        Description(Key(File_ID, "ZBLD")) = "The height above the vegetation canopy where turbulent flow becomes horizontally uniform."
        Units(Key(File_ID, "ZBLD")) = "[m]"
        MaxLength(Key(File_ID, "ZBLD")) = 10
        DefaultValue(Key(File_ID, "ZBLD")) = "3"
        Type(Key(File_ID, "ZBLD")) = "Double"
        Range(Key(File_ID, "ZBLD")) = "0"
        RangeSet(Key(File_ID, "ZBLD")) = "Greater Than Or Equal To"

        Append(Key(File_ID, "GC"), Name, _
               Description, Units, MaxLength, DefaultValue, Type, Range, RangeSet, Bound, Field)
        Name(Key(File_ID, "GC")) = "Ground Cover"
        Description(Key(File_ID, "GC")) = "Determines what kind of ground covers the macroscopic area; {-1} for ground surfaces."
        MaxLength(Key(File_ID, "GC")) = 7
        DefaultValue(Key(File_ID, "GC")) = "-1"
        Type(Key(File_ID, "GC")) = "Double"
        ' A "Discontinuous" Range lists the allowed values separated by colons, so "-1:0:1" means
        ' exactly -1, 0 or 1. The same colon form means endpoints under "Continuous", so RangeSet
        ' must be read before Range can be interpreted. GC is typed "Double" even though its
        ' allowed values are whole numbers, and its default "-1" is one of the listed values.
        Range(Key(File_ID, "GC")) = "-1:0:1"
        RangeSet(Key(File_ID, "GC")) = "Discontinuous"

        Append(Key(File_ID, "ILW"), Name, _
               Description, Units, MaxLength, DefaultValue, Type, Range, RangeSet, Bound, Field)
        Name(Key(File_ID, "ILW")) = "Incoming Radiation"
        Description(Key(File_ID, "ILW")) = "Determines what sort of radiation is provided; {1} for incoming longwave surface " & _
            "radiation, or {2} for net-longwave surface radiation."
        MaxLength(Key(File_ID, "ILW")) = 5
        DefaultValue(Key(File_ID, "ILW")) = "2"
        ' ILW is typed "Integer", and its allowed values "1:2" are the {1} and {2} choices named
        ' in its description. MaxLength is 5 here and for GRID, shorter than the 10 used for the
        ' coordinates and heights above.
        Type(Key(File_ID, "ILW")) = "Integer"
        Range(Key(File_ID, "ILW")) = "1:2"
        RangeSet(Key(File_ID, "ILW")) = "Discontinuous"

        Append(Key(File_ID, "GRID"), Name, _
               Description, Units, MaxLength, DefaultValue, Type, Range, RangeSet, Bound, Field)
        Name(Key(File_ID, "GRID")) = "Grid Cells"
        Description(Key(File_ID, "GRID")) = "The number of grid cells in the research basin."
        MaxLength(Key(File_ID, "GRID")) = 5
        DefaultValue(Key(File_ID, "GRID")) = "1"
        Type(Key(File_ID, "GRID")) = "Integer"
        Range(Key(File_ID, "GRID")) = "1"
        ' GRID uses "1" as a floor, so at least one grid cell is required, and its default "1"
        ' sits exactly on that floor.
        RangeSet(Key(File_ID, "GRID")) = "Greater Than Or Equal To"

        Append(Key(File_ID, "GRU"), Name, _
               Description, Units, MaxLength, DefaultValue, Type, Range, RangeSet, Bound, Field)
        Name(Key(File_ID, "GRU")) = "GRU Description"
        Description(Key(File_ID, "GRU")) = "A description specific to the Grouped Response Unit (GRU)."
        MaxLength(Key(File_ID, "GRU")) = 30
        DefaultValue(Key(File_ID, "GRU")) = "GRU Type"
        ' GRU sets Range to "0" but leaves RangeSet at "No Range Set" and Type at "String". Its
        ' default "GRU Type" is text, not a number. It is the first entry whose Bound becomes
        ' "GRU", and its Field stays at the placeholder "Field".
        Range(Key(File_ID, "GRU")) = "0"
        Bound(Key(File_ID, "GRU")) = "GRU"


        '******************************************** Land Class Surface Scheme Parameters
        Append(Key(File_ID, "FCAN"), Name, _
               Description, Units, MaxLength, DefaultValue, Type, Range, RangeSet, Bound, Field)
        ' From here every land-surface setting has Bound "GRU". The descriptions say these
        ' settings take one value per GRU, with Field "Canopy Type" marking those that also take
        ' one value per canopy type.
        Name(Key(File_ID, "FCAN")) = "Fraction of Cover"
        Description(Key(File_ID, "FCAN")) = "The maximum fraction of the grid cell covered by each of the four canopy types, " & _
            "and by unvegetated (impermeable) areas."
        MaxLength(Key(File_ID, "FCAN")) = 8
        Type(Key(File_ID, "FCAN")) = "Double"
        Range(Key(File_ID, "FCAN")) = "0:1"
        RangeSet(Key(File_ID, "FCAN")) = "Continuous"
        Bound(Key(File_ID, "FCAN")) = "GRU"
        ' FCAN sets no DefaultValue, so its default remains the empty string from Append. The same
        ' holds for THIC later in this method. FCAN, LNZ0, ALVC and ALIC describe four canopy
        ' types plus unvegetated areas, while LAMX through PSGB describe the four canopy types
        ' alone. All of them share the single Field label "Canopy Type", so nothing here records
        ' that difference in count.
        Field(Key(File_ID, "FCAN")) = "Canopy Type"

        Append(Key(File_ID, "LNZ0"), Name, _
               Description, Units, MaxLength, DefaultValue, Type, Range, RangeSet, Bound, Field)
        Name(Key(File_ID, "LNZ0")) = "Natural log of Roughness Length"
        Description(Key(File_ID, "LNZ0")) = "The natural logarithm of the roughness length at the maximum canopy height for " & _
            "each of the four canopy types and unvegetated (impermeable) areas."
        Units(Key(File_ID, "LNZ0")) = "[m]"
        MaxLength(Key(File_ID, "LNZ0")) = 8
        DefaultValue(Key(File_ID, "LNZ0")) = "1"
        Type(Key(File_ID, "LNZ0")) = "Double"
        ' LNZ0 stores a natural logarithm, so its floor is the negative number -10 instead of 0.
        ' The default "1" lies above that floor.
        Range(Key(File_ID, "LNZ0")) = "-10"
        RangeSet(Key(File_ID, "LNZ0")) = "Greater Than Or Equal To"
        Bound(Key(File_ID, "LNZ0")) = "GRU"
        Field(Key(File_ID, "LNZ0")) = "Canopy Type"

        Append(Key(File_ID, "ALVC"), Name, _
               Description, Units, MaxLength, DefaultValue, Type, Range, RangeSet, Bound, Field)
        Name(Key(File_ID, "ALVC")) = "Visible Shortwave Albedo"
        Description(Key(File_ID, "ALVC")) = "The daily-averaged, fully-leafed visible shortwave albedo for each of the four " & _
            "canopy types and unvegetated (impermeable) areas."
        MaxLength(Key(File_ID, "ALVC")) = 8
        DefaultValue(Key(File_ID, "ALVC")) = "0.3"
        Type(Key(File_ID, "ALVC")) = "Double"
        Range(Key(File_ID, "ALVC")) = "0:1"
        RangeSet(Key(File_ID, "ALVC")) = "Continuous"
        Bound(Key(File_ID, "ALVC")) = "GRU"
        Field(Key(File_ID, "ALVC")) = "Canopy Type"

        Append(Key(File_ID, "ALIC"), Name, _
               Description, Units, MaxLength, DefaultValue, Type, Range, RangeSet, Bound, Field)
        Name(Key(File_ID, "ALIC")) = "Near-Infrared Albedo"
        Description(Key(File_ID, "ALIC")) = "The daily-averaged, fully-leafed near-infrared albedo for each of the four canopy " & _
            "types and unvegetated (impermeable) areas."
        MaxLength(Key(File_ID, "ALIC")) = 8
        DefaultValue(Key(File_ID, "ALIC")) = "0.2"
        Type(Key(File_ID, "ALIC")) = "Double"
        Range(Key(File_ID, "ALIC")) = "0:1"
        RangeSet(Key(File_ID, "ALIC")) = "Continuous"
        Bound(Key(File_ID, "ALIC")) = "GRU"
        Field(Key(File_ID, "ALIC")) = "Canopy Type"

        Append(Key(File_ID, "LAMX"), Name, _
               Description, Units, MaxLength, DefaultValue, Type, Range, RangeSet, Bound, Field)
        Name(Key(File_ID, "LAMX")) = "Maximum Leaf-Area Index"
        Description(Key(File_ID, "LAMX")) = "The maximum leaf-area index for each of the four canopy types."
        Units(Key(File_ID, "LAMX")) = "[m2 m-2]"
        MaxLength(Key(File_ID, "LAMX")) = 8
        DefaultValue(Key(File_ID, "LAMX")) = "2"
        Type(Key(File_ID, "LAMX")) = "Double"
        Range(Key(File_ID, "LAMX")) = "0"
        RangeSet(Key(File_ID, "LAMX")) = "Greater Than Or Equal To"
        Bound(Key(File_ID, "LAMX")) = "GRU"
        Field(Key(File_ID, "LAMX")) = "Canopy Type"

        Append(Key(File_ID, "LAMN"), Name, _
               Description, Units, MaxLength, DefaultValue, Type, Range, RangeSet, Bound, Field)
        Name(Key(File_ID, "LAMN")) = "Minimum Leaf-Area Index"
        Description(Key(File_ID, "LAMN")) = "The minimum leaf-area index for each of the four canopy types."
        Units(Key(File_ID, "LAMN")) = "[m2 m-2]"
        MaxLength(Key(File_ID, "LAMN")) = 8
        DefaultValue(Key(File_ID, "LAMN")) = "1.5"
        Type(Key(File_ID, "LAMN")) = "Double"
        Range(Key(File_ID, "LAMN")) = "0"
        RangeSet(Key(File_ID, "LAMN")) = "Greater Than Or Equal To"
        Bound(Key(File_ID, "LAMN")) = "GRU"
        Field(Key(File_ID, "LAMN")) = "Canopy Type"

        Append(Key(File_ID, "CMAS"), Name, _
               Description, Units, MaxLength, DefaultValue, Type, Range, RangeSet, Bound, Field)
        Name(Key(File_ID, "CMAS")) = "Standing Biomass Density"
        Description(Key(File_ID, "CMAS")) = "The density of stored organic matter on the canopy layer for each of the four canopy types."
        Units(Key(File_ID, "CMAS")) = "[kg m-2]"
        MaxLength(Key(File_ID, "CMAS")) = 8
        DefaultValue(Key(File_ID, "CMAS")) = "2.00"
        Type(Key(File_ID, "CMAS")) = "Double"
        Range(Key(File_ID, "CMAS")) = "0"
        RangeSet(Key(File_ID, "CMAS")) = "Greater Than Or Equal To"
        Bound(Key(File_ID, "CMAS")) = "GRU"
        Field(Key(File_ID, "CMAS")) = "Canopy Type"

        Append(Key(File_ID, "ROOT"), Name, _
               Description, Units, MaxLength, DefaultValue, Type, Range, RangeSet, Bound, Field)
        Name(Key(File_ID, "ROOT")) = "Maximum Rooting Depth"
        Description(Key(File_ID, "ROOT")) = "The maximum rooting depth for each of the four canopy types."
        Units(Key(File_ID, "ROOT")) = "[m]"
        MaxLength(Key(File_ID, "ROOT")) = 8
        DefaultValue(Key(File_ID, "ROOT")) = "0.35"
        Type(Key(File_ID, "ROOT")) = "Double"
        ' ROOT's upper limit of 4.1 matches the SDEP soil-column range of "0:4.1" further down.
        ' Changing one of these ranges leaves the other as it was, because each Range is a
        ' separate literal.
        Range(Key(File_ID, "ROOT")) = "0:4.1"
        RangeSet(Key(File_ID, "ROOT")) = "Continuous"
        Bound(Key(File_ID, "ROOT")) = "GRU"
        Field(Key(File_ID, "ROOT")) = "Canopy Type"

        Append(Key(File_ID, "RSMN"), Name, _
               Description, Units, MaxLength, DefaultValue, Type, Range, RangeSet, Bound, Field)
        Name(Key(File_ID, "RSMN")) = "Minimum Stomatal Resistance"
        Description(Key(File_ID, "RSMN")) = "The minimum stomatal resistance for the vegetation of each of the four canopy types."
        MaxLength(Key(File_ID, "RSMN")) = 8
        DefaultValue(Key(File_ID, "RSMN")) = "250"
        Type(Key(File_ID, "RSMN")) = "Double"
        Range(Key(File_ID, "RSMN")) = "0"
        RangeSet(Key(File_ID, "RSMN")) = "Greater Than Or Equal To"
        Bound(Key(File_ID, "RSMN")) = "GRU"
        Field(Key(File_ID, "RSMN")) = "Canopy Type"

        Append(Key(File_ID, "QA50"), Name, _
               Description, Units, MaxLength, DefaultValue, Type, Range, RangeSet, Bound, Field)
        Name(Key(File_ID, "QA50")) = "Coefficient for Stomatal Response to Light"
        Description(Key(File_ID, "QA50")) = "A coefficient representing the response of stoma to light, which is the value of " & _
            "visible radiation when stomatal resistance is twice its minimum limit, for each of the four canopy types."
        Units(Key(File_ID, "QA50")) = "[W m-2]"
        MaxLength(Key(File_ID, "QA50")) = 8
        DefaultValue(Key(File_ID, "QA50")) = "30"
        Type(Key(File_ID, "QA50")) = "Double"
        Range(Key(File_ID, "QA50")) = "0"
        RangeSet(Key(File_ID, "QA50")) = "Greater Than Or Equal To"
        Bound(Key(File_ID, "QA50")) = "GRU"
        Field(Key(File_ID, "QA50")) = "Canopy Type"

        Append(Key(File_ID, "VPDA"), Name, _
               Description, Units, MaxLength, DefaultValue, Type, Range, RangeSet, Bound, Field)
        Name(Key(File_ID, "VPDA")) = "Coefficient 1 for Stomatal Response to Vapour Pressure"
        Description(Key(File_ID, "VPDA")) = "The first coefficient representing the response of stoma to vapour pressure " & _
            "deficit; a value of {0.5} is suggested."
        MaxLength(Key(File_ID, "VPDA")) = 8
        DefaultValue(Key(File_ID, "VPDA")) = "0.5"
        Type(Key(File_ID, "VPDA")) = "Double"
        Range(Key(File_ID, "VPDA")) = "0"
        RangeSet(Key(File_ID, "VPDA")) = "Greater Than Or Equal To"
        Bound(Key(File_ID, "VPDA")) = "GRU"
        Field(Key(File_ID, "VPDA")) = "Canopy Type"

        Append(Key(File_ID, "VPDB"), Name, _
               Description, Units, MaxLength, DefaultValue, Type, Range, RangeSet, Bound, Field)
        Name(Key(File_ID, "VPDB")) = "Coeffecient 2 for Somatal Response to Vapour Pressure"
        Description(Key(File_ID, "VPDB")) = "The second coefficient representing the response of stoma to vapour pressure " & _
            "deficit; a value of {1.0} is suggested."
        MaxLength(Key(File_ID, "VPDB")) = 8
        DefaultValue(Key(File_ID, "VPDB")) = "1"
        Type(Key(File_ID, "VPDB")) = "Double"
        Range(Key(File_ID, "VPDB")) = "0"
        RangeSet(Key(File_ID, "VPDB")) = "Greater Than Or Equal To"
        Bound(Key(File_ID, "VPDB")) = "GRU"
        Field(Key(File_ID, "VPDB")) = "Canopy Type"

        Append(Key(File_ID, "PSGA"), Name, _
               Description, Units, MaxLength, DefaultValue, Type, Range, RangeSet, Bound, Field)
        Name(Key(File_ID, "PSGA")) = "Coefficient 1 for Stomatal Response to Water Suction"
        Description(Key(File_ID, "PSGA")) = "The first coefficient representing the response of stoma to soil water suction; " & _
            "a value of {100.0} is suggested."
        MaxLength(Key(File_ID, "PSGA")) = 8
        DefaultValue(Key(File_ID, "PSGA")) = "100"
        Type(Key(File_ID, "PSGA")) = "Double"
        Range(Key(File_ID, "PSGA")) = "0"
        RangeSet(Key(File_ID, "PSGA")) = "Greater Than Or Equal To"
        Bound(Key(File_ID, "PSGA")) = "GRU"
        Field(Key(File_ID, "PSGA")) = "Canopy Type"

        Append(Key(File_ID, "PSGB"), Name, _
               Description, Units, MaxLength, DefaultValue, Type, Range, RangeSet, Bound, Field)
        Name(Key(File_ID, "PSGB")) = "Coefficient 2 for Stomatal Response to Water Suction"
        Description(Key(File_ID, "PSGB")) = "The first coefficient representing the response of stoma to soil water suction; " & _
            "a value of {5.0} is suggested."
        MaxLength(Key(File_ID, "PSGB")) = 8
        DefaultValue(Key(File_ID, "PSGB")) = "5"
        Type(Key(File_ID, "PSGB")) = "Double"
        Range(Key(File_ID, "PSGB")) = "0"
        RangeSet(Key(File_ID, "PSGB")) = "Greater Than Or Equal To"
        Bound(Key(File_ID, "PSGB")) = "GRU"
        Field(Key(File_ID, "PSGB")) = "Canopy Type"

        Append(Key(File_ID, "DRN"), Name, _
               Description, Units, MaxLength, DefaultValue, Type, Range, RangeSet, Bound, Field)
        Name(Key(File_ID, "DRN")) = "Drainage Index"
        Description(Key(File_ID, "DRN")) = "Determines the index multiplied to the drainage calculated by the model; {0.0} " & _
            "through {1.0} to simulate slowed drainage."
        MaxLength(Key(File_ID, "DRN")) = 8
        DefaultValue(Key(File_ID, "DRN")) = "0.5"
        Type(Key(File_ID, "DRN")) = "Double"
        Range(Key(File_ID, "DRN")) = "0:1"
        RangeSet(Key(File_ID, "DRN")) = "Continuous"
        ' DRN through WFCI have Bound "GRU" but keep the placeholder Field "Field". These settings
        ' carry no per-canopy or per-layer grouping, unlike the "Canopy Type" entries above.
        Bound(Key(File_ID, "DRN")) = "GRU"

        Append(Key(File_ID, "SDEP"), Name, _
               Description, Units, MaxLength, DefaultValue, Type, Range, RangeSet, Bound, Field)
        Name(Key(File_ID, "SDEP")) = "Depth of Soil Column"
        Description(Key(File_ID, "SDEP")) = "The maximum permeable depth of the soil column; less than or equal to {4.1}."
        Units(Key(File_ID, "SDEP")) = "[m]"
        MaxLength(Key(File_ID, "SDEP")) = 8
        DefaultValue(Key(File_ID, "SDEP")) = "4.1"
        Type(Key(File_ID, "SDEP")) = "Double"
        Range(Key(File_ID, "SDEP")) = "0:4.1"
        RangeSet(Key(File_ID, "SDEP")) = "Continuous"
        Bound(Key(File_ID, "SDEP")) = "GRU"

        Append(Key(File_ID, "FARE"), Name, _
               Description, Units, MaxLength, DefaultValue, Type, Range, RangeSet, Bound, Field)
        Name(Key(File_ID, "FARE")) = "GRU Cover"
        Description(Key(File_ID, "FARE")) = "The maximum fraction of the grid cell covered by the GRU."
        MaxLength(Key(File_ID, "FARE")) = 8
        DefaultValue(Key(File_ID, "FARE")) = "1"
        Type(Key(File_ID, "FARE")) = "Double"
        Range(Key(File_ID, "FARE")) = "1"
        ' FARE marks "1" as its only listed value under "Discontinuous". With the default also
        ' "1", the cover fraction is fixed at 1 even though its description speaks of a maximum
        ' fraction.
        RangeSet(Key(File_ID, "FARE")) = "Discontinuous"
        Bound(Key(File_ID, "FARE")) = "GRU"

        Append(Key(File_ID, "DDEN"), Name, _
               Description, Units, MaxLength, DefaultValue, Type, Range, RangeSet, Bound, Field)
        Name(Key(File_ID, "DDEN")) = "Drainage Density"
        Description(Key(File_ID, "DDEN")) = "The initial drainage density of the soil."
        Units(Key(File_ID, "DDEN")) = "[km km-2]"
        MaxLength(Key(File_ID, "DDEN")) = 8
        DefaultValue(Key(File_ID, "DDEN")) = "1"
        Type(Key(File_ID, "DDEN")) = "Double"
        ' DDEN's range starts at 0.05 rather than 0, so zero density is outside it. The default
        ' "1" falls within 0.05:50.
        Range(Key(File_ID, "DDEN")) = "0.05:50"
        RangeSet(Key(File_ID, "DDEN")) = "Continuous"
        Bound(Key(File_ID, "DDEN")) = "GRU"

        Append(Key(File_ID, "XSLP"), Name, _
               Description, Units, MaxLength, DefaultValue, Type, Range, RangeSet, Bound, Field)
        Name(Key(File_ID, "XSLP")) = "Valley Slope"
        Description(Key(File_ID, "XSLP")) = "The internal slope of the valley."
        Units(Key(File_ID, "XSLP")) = "[m m-1]"
        MaxLength(Key(File_ID, "XSLP")) = 8
        DefaultValue(Key(File_ID, "XSLP")) = "0.03"
        Type(Key(File_ID, "XSLP")) = "Double"
        Range(Key(File_ID, "XSLP")) = "0:0.1"
        RangeSet(Key(File_ID, "XSLP")) = "Continuous"
        Bound(Key(File_ID, "XSLP")) = "GRU"

        Append(Key(File_ID, "GRKF"), Name, _
               Description, Units, MaxLength, DefaultValue, Type, Range, RangeSet, Bound, Field)
        Name(Key(File_ID, "GRKF")) = "Lat. KSAT Ratio"
        Description(Key(File_ID, "GRKF")) = "The ratio of the lateral hydraulic conductivity at the top to the bottom of the " & _
            "soil layers."
        ' GRKF is the only setting with Units "[-]". Other settings without a physical unit, such
        ' as FARE or WFSF, leave Units as the empty string from Append.
        Units(Key(File_ID, "GRKF")) = "[-]"
        MaxLength(Key(File_ID, "GRKF")) = 8
        DefaultValue(Key(File_ID, "GRKF")) = "0.2"
        Type(Key(File_ID, "GRKF")) = "Double"
        Range(Key(File_ID, "GRKF")) = "0:1"
        RangeSet(Key(File_ID, "GRKF")) = "Continuous"
        Bound(Key(File_ID, "GRKF")) = "GRU"

        Append(Key(File_ID, "WFSF"), Name, _
               Description, Units, MaxLength, DefaultValue, Type, Range, RangeSet, Bound, Field)
        Name(Key(File_ID, "WFSF")) = "Manning's n"
        Description(Key(File_ID, "WFSF")) = "Manning's n for surface roughness without snow."
        MaxLength(Key(File_ID, "WFSF")) = 8
        DefaultValue(Key(File_ID, "WFSF")) = "1"
        Type(Key(File_ID, "WFSF")) = "Double"
        Range(Key(File_ID, "WFSF")) = "0.001:10"
        RangeSet(Key(File_ID, "WFSF")) = "Continuous"
        Bound(Key(File_ID, "WFSF")) = "GRU"

        Append(Key(File_ID, "WFCI"), Name, _
               Description, Units, MaxLength, DefaultValue, Type, Range, RangeSet, Bound, Field)
        Name(Key(File_ID, "WFCI")) = "Lateral KSAT"
        Description(Key(File_ID, "WFCI")) = "The lateral hydraulic conductivity at the surface of the soil layers."
        Units(Key(File_ID, "WFCI")) = "[m day-1]"
        MaxLength(Key(File_ID, "WFCI")) = 8
        DefaultValue(Key(File_ID, "WFCI")) = "1"
        Type(Key(File_ID, "WFCI")) = "Double"
        Range(Key(File_ID, "WFCI")) = "0.01:10"
        RangeSet(Key(File_ID, "WFCI")) = "Continuous"
        Bound(Key(File_ID, "WFCI")) = "GRU"

        '***************************************************************** CLASS Initialization File
        Append(Key(File_ID, "SAND"), Name, _
               Description, Units, MaxLength, DefaultValue, Type, Range, RangeSet, Bound, Field)
        ' Field "Soil Layer" marks settings that the descriptions give one value per soil layer,
        ' three layers in total. CLAY and ORGM are percentages, hence the range 0:100. SAND's range
        ' also reaches down to the soil-type codes in its description.
        Name(Key(File_ID, "SAND")) = "Percent Sand Content"
        Description(Key(File_ID, "SAND")) = "The percent sand content for each of the three soil layers, or determines the type " & _
            "of soil layer being used; {-4.0} for an ice sheet, {-3.0} for impermeable rock, or {-2.0} for organic soils."
        MaxLength(Key(File_ID, "SAND")) = 10
        DefaultValue(Key(File_ID, "SAND")) = "42.5"
        Type(Key(File_ID, "SAND")) = "Double"
        Range(Key(File_ID, "SAND")) = "-4:100"
        RangeSet(Key(File_ID, "SAND")) = "Continuous"
        Bound(Key(File_ID, "SAND")) = "GRU"
        Field(Key(File_ID, "SAND")) = "Soil Layer"

        Append(Key(File_ID, "CLAY"), Name, _
               Description, Units, MaxLength, DefaultValue, Type, Range, RangeSet, Bound, Field)
        Name(Key(File_ID, "CLAY")) = "Percent Clay Content"
        Description(Key(File_ID, "CLAY")) = "The percent clay content for each of the three soil layers."
        MaxLength(Key(File_ID, "CLAY")) = 10
        DefaultValue(Key(File_ID, "CLAY")) = "42.5"
        Type(Key(File_ID, "CLAY")) = "Double"
        Range(Key(File_ID, "CLAY")) = "0:100"
        RangeSet(Key(File_ID, "CLAY")) = "Continuous"
        Bound(Key(File_ID, "CLAY")) = "GRU"
        Field(Key(File_ID, "CLAY")) = "Soil Layer"

        Append(Key(File_ID, "ORGM"), Name, _
               Description, Units, MaxLength, DefaultValue, Type, Range, RangeSet, Bound, Field)
        Name(Key(File_ID, "ORGM")) = "Precent Organic Content"
        Description(Key(File_ID, "ORGM")) = "The percent organic content for each of the three soil layers, or determines the " & _
            "type of organic soil being used; {1.0} for fibric peat, {2.0} for hemic peat, or {3.0} sapric peat."
        MaxLength(Key(File_ID, "ORGM")) = 10
        DefaultValue(Key(File_ID, "ORGM")) = "15"
        Type(Key(File_ID, "ORGM")) = "Double"
        Range(Key(File_ID, "ORGM")) = "0:100"
        RangeSet(Key(File_ID, "ORGM")) = "Continuous"
        Bound(Key(File_ID, "ORGM")) = "GRU"
        Field(Key(File_ID, "ORGM")) = "Soil Layer"

        Append(Key(File_ID, "TBAR"), Name, _
               Description, Units, MaxLength, DefaultValue, Type, Range, RangeSet, Bound, Field)
        Name(Key(File_ID, "TBAR")) = "Soil Layer Temperature"
        Description(Key(File_ID, "TBAR")) = "The initial temperature of each of the three soil layers in degree Celcius."
        Units(Key(File_ID, "TBAR")) = "[dC]"
        MaxLength(Key(File_ID, "TBAR")) = 10
        DefaultValue(Key(File_ID, "TBAR")) = "0"
        Type(Key(File_ID, "TBAR")) = "Double"
        Range(Key(File_ID, "TBAR")) = "-30:40"
        RangeSet(Key(File_ID, "TBAR")) = "Continuous"
        Bound(Key(File_ID, "TBAR")) = "GRU"
        Field(Key(File_ID, "TBAR")) = "Soil Layer"

        Append(Key(File_ID, "TCAN"), Name, _
               Description, Units, MaxLength, DefaultValue, Type, Range, RangeSet, Bound, Field)
        Name(Key(File_ID, "TCAN")) = "Canopy Temperature"
        Description(Key(File_ID, "TCAN")) = "The initial temperature of the surface layer in degree Celcius."
        Units(Key(File_ID, "TCAN")) = "[dC]"
        MaxLength(Key(File_ID, "TCAN")) = 10
        DefaultValue(Key(File_ID, "TCAN")) = "10"
        Type(Key(File_ID, "TCAN")) = "Double"
        Range(Key(File_ID, "TCAN")) = "-30:40"
        RangeSet(Key(File_ID, "TCAN")) = "Continuous"
        Bound(Key(File_ID, "TCAN")) = "GRU"

        Append(Key(File_ID, "TSNO"), Name, _
               Description, Units, MaxLength, DefaultValue, Type, Range, RangeSet, Bound, Field)
        Name(Key(File_ID, "TSNO")) = "Snowpack Temperature"
        Description(Key(File_ID, "TSNO")) = "The initial temperature of the snowpack on the surface layer in degree Celcius."
        Units(Key(File_ID, "TSNO")) = "[dC]"
        MaxLength(Key(File_ID, "TSNO")) = 10
        DefaultValue(Key(File_ID, "TSNO")) = "0"
        Type(Key(File_ID, "TSNO")) = "Double"
        Range(Key(File_ID, "TSNO")) = "-30:40"
        RangeSet(Key(File_ID, "TSNO")) = "Continuous"
        Bound(Key(File_ID, "TSNO")) = "GRU"

        Append(Key(File_ID, "TPND"), Name, _
               Description, Units, MaxLength, DefaultValue, Type, Range, RangeSet, Bound, Field)
        Name(Key(File_ID, "TPND")) = "Ponding Temperature"
        Description(Key(File_ID, "TPND")) = "The initial temperature of ponded water on the surface layer in degree Celcius."
        Units(Key(File_ID, "TPND")) = "[dC]"
        MaxLength(Key(File_ID, "TPND")) = 10
        DefaultValue(Key(File_ID, "TPND")) = "4"
        Type(Key(File_ID, "TPND")) = "Double"
        Range(Key(File_ID, "TPND")) = "-30:40"
        RangeSet(Key(File_ID, "TPND")) = "Continuous"
        Bound(Key(File_ID, "TPND")) = "GRU"

        Append(Key(File_ID, "THLQ"), Name, _
               Description, Units, MaxLength, DefaultValue, Type, Range, RangeSet, Bound, Field)
        Name(Key(File_ID, "THLQ")) = "Liquid Water Content"
        Description(Key(File_ID, "THLQ")) = "The initial volumetric fraction of liquid water in each of the three soil layers."
        MaxLength(Key(File_ID, "THLQ")) = 10
        DefaultValue(Key(File_ID, "THLQ")) = "0.04"
        Type(Key(File_ID, "THLQ")) = "Double"
        ' THLQ's floor is 0.04, and its default is also "0.04", so a setting left at its default
        ' sits exactly on the lower limit.
        Range(Key(File_ID, "THLQ")) = "0.04"
        RangeSet(Key(File_ID, "THLQ")) = "Greater Than Or Equal To"
        Bound(Key(File_ID, "THLQ")) = "GRU"
        Field(Key(File_ID, "THLQ")) = "Soil Layer"

        Append(Key(File_ID, "THIC"), Name, _
               Description, Units, MaxLength, DefaultValue, Type, Range, RangeSet, Bound, Field)
        Name(Key(File_ID, "THIC")) = "Frozen Water Content"
        Description(Key(File_ID, "THIC")) = "The initial volumetric fraction of frozen water in each of the three soil layers."
        MaxLength(Key(File_ID, "THIC")) = 10
        Type(Key(File_ID, "THIC")) = "Double"
        Range(Key(File_ID, "THIC")) = "0"
        RangeSet(Key(File_ID, "THIC")) = "Greater Than Or Equal To"
        Bound(Key(File_ID, "THIC")) = "GRU"
        Field(Key(File_ID, "THIC")) = "Soil Layer"

        Append(Key(File_ID, "ZPND"), Name, _
               Description, Units, MaxLength, DefaultValue, Type, Range, RangeSet, Bound, Field)
        Name(Key(File_ID, "ZPND")) = "Depth of Ponded Water"
        Description(Key(File_ID, "ZPND")) = "The maximum depth of ponded water on the surface layer."
        Units(Key(File_ID, "ZPND")) = "[m]"
        MaxLength(Key(File_ID, "ZPND")) = 10
        ' ZPND's default of "4.1" matches SDEP's upper limit. Its own range is only a floor of 0,
        ' so nothing here ties the two settings together.
        DefaultValue(Key(File_ID, "ZPND")) = "4.1"
        Type(Key(File_ID, "ZPND")) = "Double"
        Range(Key(File_ID, "ZPND")) = "0"
        RangeSet(Key(File_ID, "ZPND")) = "Greater Than Or Equal To"
        Bound(Key(File_ID, "ZPND")) = "GRU"

        Append(Key(File_ID, "RCAN"), Name, _
               Description, Units, MaxLength, DefaultValue, Type, Range, RangeSet, Bound, Field)
        Name(Key(File_ID, "RCAN")) = "Stored Liquid Water"
        Description(Key(File_ID, "RCAN")) = "The initial amount of liquid water stored on the vegetated canopy layer per unit " & _
            "grid cell."
        Units(Key(File_ID, "RCAN")) = "[kg m-2]"
        MaxLength(Key(File_ID, "RCAN")) = 10
        DefaultValue(Key(File_ID, "RCAN")) = "10"
        Type(Key(File_ID, "RCAN")) = "Double"
        Range(Key(File_ID, "RCAN")) = "0"
        RangeSet(Key(File_ID, "RCAN")) = "Greater Than Or Equal To"
        ' TCAN, TSNO, TPND, ZPND, RCAN, SCAN, SNO, ALBS, RHOS and GRO take one value per GRU but
        ' no layer, so each keeps Field "Field" while Bound is "GRU".
        Bound(Key(File_ID, "RCAN")) = "GRU"

        Append(Key(File_ID, "SCAN"), Name, _
               Description, Units, MaxLength, DefaultValue, Type, Range, RangeSet, Bound, Field)
        Name(Key(File_ID, "SCAN")) = "Stored Frozen Water"
        Description(Key(File_ID, "SCAN")) = "The initial amount of frozen water stored on the vegetated canopy layer per unit " & _
            "grid cell."
        Units(Key(File_ID, "SCAN")) = "[kg m-2]"
        MaxLength(Key(File_ID, "SCAN")) = 10
        DefaultValue(Key(File_ID, "SCAN")) = "10"
        Type(Key(File_ID, "SCAN")) = "Double"
        Range(Key(File_ID, "SCAN")) = "0"
        RangeSet(Key(File_ID, "SCAN")) = "Greater Than Or Equal To"
        Bound(Key(File_ID, "SCAN")) = "GRU"

        Append(Key(File_ID, "SNO"), Name, _
               Description, Units, MaxLength, DefaultValue, Type, Range, RangeSet, Bound, Field)
        Name(Key(File_ID, "SNO")) = "Snow Cover"
        Description(Key(File_ID, "SNO")) = "The mass of snow cover on the surface layer per unit grid cell."
        Units(Key(File_ID, "SNO")) = "[kg m-2]"
        MaxLength(Key(File_ID, "SNO")) = 10
        DefaultValue(Key(File_ID, "SNO")) = "5"
        Type(Key(File_ID, "SNO")) = "Double"
        Range(Key(File_ID, "SNO")) = "0"
        RangeSet(Key(File_ID, "SNO")) = "Greater Than Or Equal To"
        Bound(Key(File_ID, "SNO")) = "GRU"

        Append(Key(File_ID, "ALBS"), Name, _
               Description, Units, MaxLength, DefaultValue, Type, Range, RangeSet, Bound, Field)
        Name(Key(File_ID, "ALBS")) = "Snow Albedo"
        Description(Key(File_ID, "ALBS")) = "The albedo of snow cover on the surface layer."
        MaxLength(Key(File_ID, "ALBS")) = 10
        DefaultValue(Key(File_ID, "ALBS")) = "0.8"
        Type(Key(File_ID, "ALBS")) = "Double"
        Range(Key(File_ID, "ALBS")) = "0:1"
        RangeSet(Key(File_ID, "ALBS")) = "Continuous"
        Bound(Key(File_ID, "ALBS")) = "GRU"

        Append(Key(File_ID, "RHOS"), Name, _
               Description, Units, MaxLength, DefaultValue, Type, Range, RangeSet, Bound, Field)
        Name(Key(File_ID, "RHOS")) = "Snow Density"
        Description(Key(File_ID, "RHOS")) = "The density of snow cover on the surface layer."
        MaxLength(Key(File_ID, "RHOS")) = 10
        DefaultValue(Key(File_ID, "RHOS")) = "100"
        Type(Key(File_ID, "RHOS")) = "Double"
        Range(Key(File_ID, "RHOS")) = "0:500"
        RangeSet(Key(File_ID, "RHOS")) = "Continuous"
        Bound(Key(File_ID, "RHOS")) = "GRU"

        Append(Key(File_ID, "GRO"), Name, _
               Description, Units, MaxLength, DefaultValue, Type, Range, RangeSet, Bound, Field)
        Name(Key(File_ID, "GRO")) = "Vegetation Growth Index"
        Description(Key(File_ID, "GRO")) = "Determines the growth index of the vegetated canopy layer; {0.0} before leaf-out, " & _
            "through {1.0} for fully-leafed vegetated canopy layer."
        MaxLength(Key(File_ID, "GRO")) = 10
        DefaultValue(Key(File_ID, "GRO")) = "0.5"
        Type(Key(File_ID, "GRO")) = "Double"
        Range(Key(File_ID, "GRO")) = "0:1"
        RangeSet(Key(File_ID, "GRO")) = "Continuous"
        Bound(Key(File_ID, "GRO")) = "GRU"

        ' None of the time settings from here on sets DefaultValue, Units or Bound. Each keeps an
        ' empty default and unit and the placeholder Bound "Bound", which separates them from the
        ' per-GRU settings above. Every one of them is typed "Integer" with MaxLength 10.
        Append(Key(File_ID, "HourlyStartDay"), Name, _
               Description, Units, MaxLength, DefaultValue, Type, Range, RangeSet, Bound, Field)
        Name(Key(File_ID, "HourlyStartDay")) = "CLASS Output, Hourly Start Time (Day)"
        Description(Key(File_ID, "HourlyStartDay")) = "The Julian day, from {1} to {366}, of the beginning of the hourly-" & _
            "averaged CLASS output data."
        MaxLength(Key(File_ID, "HourlyStartDay")) = 10
        Type(Key(File_ID, "HourlyStartDay")) = "Integer"
        ' Day-of-year settings use a "Continuous" range of 1:366, so both ends are allowed and day
        ' 366 is always accepted. Nothing here checks it against whether the year has 366 days.
        Range(Key(File_ID, "HourlyStartDay")) = "1:366"
        RangeSet(Key(File_ID, "HourlyStartDay")) = "Continuous"

        Append(Key(File_ID, "HourlyStartYear"), Name, _
               Description, Units, MaxLength, DefaultValue, Type, Range, RangeSet, Bound, Field)
        Name(Key(File_ID, "HourlyStartYear")) = "CLASS Output, Hourly Start Time (Year)"
        Description(Key(File_ID, "HourlyStartYear")) = "The four-digit year of the beginning of the hourly-averaged CLASS output data."
        MaxLength(Key(File_ID, "HourlyStartYear")) = 10
        Type(Key(File_ID, "HourlyStartYear")) = "Integer"
        ' Year settings give only a floor of 1000, in line with the four-digit years their
        ' descriptions ask for. Nothing here sets an upper limit or compares start and stop times.
        Range(Key(File_ID, "HourlyStartYear")) = "1000"
        RangeSet(Key(File_ID, "HourlyStartYear")) = "Greater Than Or Equal To"

        Append(Key(File_ID, "HourlyStopDay"), Name, _
               Description, Units, MaxLength, DefaultValue, Type, Range, RangeSet, Bound, Field)
        Name(Key(File_ID, "HourlyStopDay")) = "CLASS Output, Hourly Stop Time (Day)"
        Description(Key(File_ID, "HourlyStopDay")) = "The Julian day, from {1} to {366}, of the ending of the hourly-averaged " & _
            "CLASS output data."
        MaxLength(Key(File_ID, "HourlyStopDay")) = 10
        Type(Key(File_ID, "HourlyStopDay")) = "Integer"
        Range(Key(File_ID, "HourlyStopDay")) = "1:366"
        RangeSet(Key(File_ID, "HourlyStopDay")) = "Continuous"

        Append(Key(File_ID, "HourlyStopYear"), Name, _
               Description, Units, MaxLength, DefaultValue, Type, Range, RangeSet, Bound, Field)
        Name(Key(File_ID, "HourlyStopYear")) = "CLASS Output, Hourly Stop Time (Year)"
        Description(Key(File_ID, "HourlyStopYear")) = "The four-digit year of the ending of the hourly-averaged CLASS output data."
        MaxLength(Key(File_ID, "HourlyStopYear")) = 10
        Type(Key(File_ID, "HourlyStopYear")) = "Integer"
        Range(Key(File_ID, "HourlyStopYear")) = "1000"
        RangeSet(Key(File_ID, "HourlyStopYear")) = "Greater Than Or Equal To"

        Append(Key(File_ID, "DailyStartDay"), Name, _
               Description, Units, MaxLength, DefaultValue, Type, Range, RangeSet, Bound, Field)
        Name(Key(File_ID, "DailyStartDay")) = "CLASS Output, Daily Start Time (Day)"
        Description(Key(File_ID, "DailyStartDay")) = "The Julian day, from {1} to {366}, of the beginning of the daily-averaged " & _
            "CLASS output data."
        MaxLength(Key(File_ID, "DailyStartDay")) = 10
        Type(Key(File_ID, "DailyStartDay")) = "Integer"
        Range(Key(File_ID, "DailyStartDay")) = "1:366"
        RangeSet(Key(File_ID, "DailyStartDay")) = "Continuous"

        Append(Key(File_ID, "DailyStartYear"), Name, _
               Description, Units, MaxLength, DefaultValue, Type, Range, RangeSet, Bound, Field)
        Name(Key(File_ID, "DailyStartYear")) = "CLASS Output, Daily Start Time (Year)"
        Description(Key(File_ID, "DailyStartYear")) = "The four-digit year of the beginning of the daily-averaged CLASS output data."
        MaxLength(Key(File_ID, "DailyStartYear")) = 10
        Type(Key(File_ID, "DailyStartYear")) = "Integer"
        Range(Key(File_ID, "DailyStartYear")) = "1000"
        RangeSet(Key(File_ID, "DailyStartYear")) = "Greater Than Or Equal To"

        Append(Key(File_ID, "DailyStopDay"), Name, _
               Description, Units, MaxLength, DefaultValue, Type, Range, RangeSet, Bound, Field)
        Name(Key(File_ID, "DailyStopDay")) = "CLASS Output, Daily Stop Time (Day)"
        Description(Key(File_ID, "DailyStopDay")) = "The Julian day, from {1} to {366}, of the ending of the daily-averaged CLASS output data."
        MaxLength(Key(File_ID, "DailyStopDay")) = 10
        Type(Key(File_ID, "DailyStopDay")) = "Integer"
        Range(Key(File_ID, "DailyStopDay")) = "1:366"
        RangeSet(Key(File_ID, "DailyStopDay")) = "Continuous"

        Append(Key(File_ID, "DailyStopYear"), Name, _
               Description, Units, MaxLength, DefaultValue, Type, Range, RangeSet, Bound, Field)
        Name(Key(File_ID, "DailyStopYear")) = "CLASS Output, Daily Stop Time (Year)"
        Description(Key(File_ID, "DailyStopYear")) = "The four-digit year of the ending of the daily-averaged CLASS output data."
        MaxLength(Key(File_ID, "DailyStopYear")) = 10
        Type(Key(File_ID, "DailyStopYear")) = "Integer"
        Range(Key(File_ID, "DailyStopYear")) = "1000"
        RangeSet(Key(File_ID, "DailyStopYear")) = "Greater Than Or Equal To"

        Append(Key(File_ID, "SimStartDay"), Name, _
               Description, Units, MaxLength, DefaultValue, Type, Range, RangeSet, Bound, Field)
        Name(Key(File_ID, "SimStartDay")) = "CLASS Output, Sim. Start Time (Day)"
        Description(Key(File_ID, "SimStartDay")) = "The Julian day, from {1} to {366}, of the beginning of the CLASS simulation."
        MaxLength(Key(File_ID, "SimStartDay")) = 10
        Type(Key(File_ID, "SimStartDay")) = "Integer"
        Range(Key(File_ID, "SimStartDay")) = "1:366"
        RangeSet(Key(File_ID, "SimStartDay")) = "Continuous"

        Append(Key(File_ID, "SimStartYear"), Name, _
               Description, Units, MaxLength, DefaultValue, Type, Range, RangeSet, Bound, Field)
        Name(Key(File_ID, "SimStartYear")) = "CLASS Output, Sim. Start Time (Year)"
        Description(Key(File_ID, "SimStartYear")) = "The four-digit year of the beginning of the CLASS simulation."
        MaxLength(Key(File_ID, "SimStartYear")) = 10
        Type(Key(File_ID, "SimStartYear")) = "Integer"
        Range(Key(File_ID, "SimStartYear")) = "1000"
        RangeSet(Key(File_ID, "SimStartYear")) = "Greater Than Or Equal To"

        Append(Key(File_ID, "SimStopDay"), Name, _
               Description, Units, MaxLength, DefaultValue, Type, Range, RangeSet, Bound, Field)
        Name(Key(File_ID, "SimStopDay")) = "CLASS Output, Sim. Stop Time (Day)"
        Description(Key(File_ID, "SimStopDay")) = "The Julian day, from {1} to {366}, of the ending of the CLASS simulation."
        MaxLength(Key(File_ID, "SimStopDay")) = 10
        Type(Key(File_ID, "SimStopDay")) = "Integer"
        Range(Key(File_ID, "SimStopDay")) = "1:366"
        RangeSet(Key(File_ID, "SimStopDay")) = "Continuous"

        Append(Key(File_ID, "SimStopYear"), Name, _
               Description, Units, MaxLength, DefaultValue, Type, Range, RangeSet, Bound, Field)
        Name(Key(File_ID, "SimStopYear")) = "CLASS Output, Sim. Stop Time (Year)"
        Description(Key(File_ID, "SimStopYear")) = "The four-digit year of the ending of the CLASS simulation."
        MaxLength(Key(File_ID, "SimStopYear")) = 10
        Type(Key(File_ID, "SimStopYear")) = "Integer"
        Range(Key(File_ID, "SimStopYear")) = "1000"
        RangeSet(Key(File_ID, "SimStopYear")) = "Greater Than Or Equal To"

        Append(Key(File_ID, "MetStartDay"), Name, _
               Description, Units, MaxLength, DefaultValue, Type, Range, RangeSet, Bound, Field)
        Name(Key(File_ID, "MetStartDay")) = "Met. Start Time (Day)"
        Description(Key(File_ID, "MetStartDay")) = "The Julian day, from {1} to {366}, of the beginning of the meteorological " & _
            "forcing data."
        MaxLength(Key(File_ID, "MetStartDay")) = 10
        Type(Key(File_ID, "MetStartDay")) = "Integer"
        Range(Key(File_ID, "MetStartDay")) = "1:366"
        RangeSet(Key(File_ID, "MetStartDay")) = "Continuous"

        Append(Key(File_ID, "MetStartHour"), Name, _
               Description, Units, MaxLength, DefaultValue, Type, Range, RangeSet, Bound, Field)
        Name(Key(File_ID, "MetStartHour")) = "Met. Start Time (Hour)"
        Description(Key(File_ID, "MetStartHour")) = "The hour, from {0} to {23}, of the beginning of the meteorological " & _
            "forcing data."
        MaxLength(Key(File_ID, "MetStartHour")) = 10
        Type(Key(File_ID, "MetStartHour")) = "Integer"
        Range(Key(File_ID, "MetStartHour")) = "0:23"
        RangeSet(Key(File_ID, "MetStartHour")) = "Continuous"

        Append(Key(File_ID, "MetStartMin"), Name, _
               Description, Units, MaxLength, DefaultValue, Type, Range, RangeSet, Bound, Field)
        Name(Key(File_ID, "MetStartMin")) = "Met. Start Time (Min.)"
        Description(Key(File_ID, "MetStartMin")) = "The minute, {0} or {30}, of the beginning of the meteorological forcing data."
        MaxLength(Key(File_ID, "MetStartMin")) = 10
        Type(Key(File_ID, "MetStartMin")) = "Integer"
        ' MetStartMin uses the same text "0:30" that a Continuous range would, but "Discontinuous"
        ' makes it mean exactly 0 or 30. MetStartHour just above reads "0:23" as the whole span 0
        ' to 23.
        Range(Key(File_ID, "MetStartMin")) = "0:30"
        RangeSet(Key(File_ID, "MetStartMin")) = "Discontinuous"

        ' MetStartYear is the last setting written. All the dictionaries now hold every key this
        ' method adds, and each one uses the same File_ID prefix.
        Append(Key(File_ID, "MetStartYear"), Name, _
               Description, Units, MaxLength, DefaultValue, Type, Range, RangeSet, Bound, Field)
        Name(Key(File_ID, "MetStartYear")) = "Met. Start Time (Year)"
        Description(Key(File_ID, "MetStartYear")) = "The four-digit year of the beginning of the meteorological forcing data."
        MaxLength(Key(File_ID, "MetStartYear")) = 10
        Type(Key(File_ID, "MetStartYear")) = "Integer"
        Range(Key(File_ID, "MetStartYear")) = "1000"
        RangeSet(Key(File_ID, "MetStartYear")) = "Greater Than Or Equal To"

        Parameters = Obj_List
    End Function
End Class
