' Keeps a set of environments, each identified by a string ID, as ten parallel per-field stores
' held on Store, all keyed by that same ID. Append registers an ID by seeding every store with an
' empty string, or False for the selection flag. The indexed properties then read and write one
' field per ID, and Clear empties every store at once. Writes to an ID that was never appended are
' refused with a warning, so Append must run before any setter for that ID. The Source store
' doubles as the registry of IDs: Count, Keys and ContainsKey all consult it, while IndexOfKey
' searches the Name store in reverse.
Option Explicit On
Option Strict On

Friend Class Environment
    ''' <summary>
    ''' The getter returns an empty string when the ID is absent or its stored value is Nothing, so
    ''' callers never receive Nothing. The setter updates only IDs that are already present.
    ''' </summary>
    Public Shared Property Source(ByVal Environment_ID As String) As String
        Get
            If Store.Environment_Source.ContainsKey(Environment_ID) = False Then Return ""
            If IsNothing(Store.Environment_Source.Item(Environment_ID)) Then Return ""
            Return Store.Environment_Source.Item(Environment_ID)
        End Get
        Set(ByVal Set_Value As String)
            ' Refusing unknown IDs keeps this store on the same key set that Append gave all ten
            ' stores. Adding a key here alone would leave the other fields with no entry for it.
            If Store.Environment_Source.ContainsKey(Environment_ID) = True Then
                Store.Environment_Source.Item(Environment_ID) = Set_Value
                ' When script logging is on, the value is read back from the store after the write
                ' and passed to LogScript along with the store's name and the ID.
                If Setting.LogScript() = True Then LogScript("Store.Environment_Source", Environment_ID, Store.Environment_Source.Item(Environment_ID))
            Else
                ' An unknown ID is not written; a warning naming the property and the ID is raised
                ' instead, so a missed Append surfaces here.
                CallWarning("00A04", "Environment[Source:ContainsKey]: " & Environment_ID)
            End If
        End Set
    End Property
    ''' <summary>
    ''' Name, Version, Executable, Sample, Restore, Help, Verify and Optimize follow the same
    ''' get-with-default, set-if-present pattern as Source, each over its own store. Name is also
    ''' the field that IndexOfKey matches against.
    ''' </summary>
    Public Shared Property Name(ByVal Environment_ID As String) As String
        Get
            If Store.Environment_Name.ContainsKey(Environment_ID) = False Then Return ""
            If IsNothing(Store.Environment_Name.Item(Environment_ID)) Then Return ""
            Return Store.Environment_Name.Item(Environment_ID)
        End Get
        Set(ByVal Set_Value As String)
            If Store.Environment_Name.ContainsKey(Environment_ID) = True Then
                Store.Environment_Name.Item(Environment_ID) = Set_Value
                If Setting.LogScript() = True Then LogScript("Store.Environment_Name", Environment_ID, Store.Environment_Name.Item(Environment_ID))
            Else
                CallWarning("00A04", "Environment[Name:ContainsKey]: " & Environment_ID)
            End If
        End Set
    End Property
    Public Shared Property Version(ByVal Environment_ID As String) As String
        Get
            If Store.Environment_Version.ContainsKey(Environment_ID) = False Then Return ""
            If IsNothing(Store.Environment_Version.Item(Environment_ID)) Then Return ""
            Return Store.Environment_Version.Item(Environment_ID)
        End Get
        Set(ByVal Set_Value As String)
            If Store.Environment_Version.ContainsKey(Environment_ID) = True Then
                Store.Environment_Version.Item(Environment_ID) = Set_Value
                If Setting.LogScript() = True Then LogScript("Store.Environment_Version", Environment_ID, Store.Environment_Version.Item(Environment_ID))
            Else
                CallWarning("00A04", "Environment[Version:ContainsKey]: " & Environment_ID)
            End If
        End Set
    End Property
    Public Shared Property Executable(ByVal Environment_ID As String) As String
        Get
            If Store.Environment_Executable.ContainsKey(Environment_ID) = False Then Return ""
            If IsNothing(Store.Environment_Executable.Item(Environment_ID)) Then Return ""
            Return Store.Environment_Executable.Item(Environment_ID)
        End Get
        Set(ByVal Set_Value As String)
            If Store.Environment_Executable.ContainsKey(Environment_ID) = True Then
                Store.Environment_Executable.Item(Environment_ID) = Set_Value
                If Setting.LogScript() = True Then LogScript("Store.Environment_Executable", Environment_ID, Store.Environment_Executable.Item(Environment_ID))
            Else
                CallWarning("00A04", "Environment[Executable:ContainsKey]: " & Environment_ID)
            End If
        End Set
    End Property

    Public Shared Property Sample(ByVal Environment_ID As String) As String
        Get
            If Store.Environment_Sample.ContainsKey(Environment_ID) = False Then Return ""
            If IsNothing(Store.Environment_Sample.Item(Environment_ID)) Then Return ""
            Return Store.Environment_Sample.Item(Environment_ID)
        End Get
        Set(ByVal Set_Value As String)
            If Store.Environment_Sample.ContainsKey(Environment_ID) = True Then
                Store.Environment_Sample.Item(Environment_ID) = Set_Value
                If Setting.LogScript() = True Then LogScript("Store.Environment_Sample", Environment_ID, Store.Environment_Sample.Item(Environment_ID))
            Else
                CallWarning("00A04", "Environment[Sample:ContainsKey]: " & Environment_ID)
            End If
        End Set
    End Property

    Public Shared Property Restore(ByVal Environment_ID As String) As String
        Get
            If Store.Environment_Restore.ContainsKey(Environment_ID) = False Then Return ""
            If IsNothing(Store.Environment_Restore.Item(Environment_ID)) Then Return ""
            Return Store.Environment_Restore.Item(Environment_ID)
        End Get
        Set(ByVal Set_Value As String)
            If Store.Environment_Restore.ContainsKey(Environment_ID) = True Then
                Store.Environment_Restore.Item(Environment_ID) = Set_Value
                If Setting.LogScript() = True Then LogScript("Store.Environment_Restore", Environment_ID, Store.Environment_Restore.Item(Environment_ID))
            Else
                CallWarning("00A04", "Environment[Restore:ContainsKey]: " & Environment_ID)
            End If
        End Set
    End Property

    Public Shared Property Help(ByVal Environment_ID As String) As String
        Get
            If Store.Environment_Help.ContainsKey(Environment_ID) = False Then Return ""
            If IsNothing(Store.Environment_Help.Item(Environment_ID)) Then Return ""
            Return Store.Environment_Help.Item(Environment_ID)
        End Get
        Set(ByVal Set_Value As String)
            If Store.Environment_Help.ContainsKey(Environment_ID) = True Then
                Store.Environment_Help.Item(Environment_ID) = Set_Value
                If Setting.LogScript() = True Then LogScript("Store.Environment_Help", Environment_ID, Store.Environment_Help.Item(Environment_ID))
            Else
                CallWarning("00A04", "Environment[Help:ContainsKey]: " & Environment_ID)
            End If
        End Set
    End Property

    Public Shared Property Verify(ByVal Environment_ID As String) As String
        Get
            If Store.Environment_Verify.ContainsKey(Environment_ID) = False Then Return ""
            If IsNothing(Store.Environment_Verify.Item(Environment_ID)) Then Return ""
            Return Store.Environment_Verify.Item(Environment_ID)
        End Get
        Set(ByVal Set_Value As String)
            If Store.Environment_Verify.ContainsKey(Environment_ID) = True Then
                Store.Environment_Verify.Item(Environment_ID) = Set_Value
                If Setting.LogScript() = True Then LogScript("Store.Environment_Verify", Environment_ID, Store.Environment_Verify.Item(Environment_ID))
            Else
                CallWarning("00A04", "Environment[Verify:ContainsKey]: " & Environment_ID)
            End If
        End Set
    End Property
    Public Shared Property Optimize(ByVal Environment_ID As String) As String
        Get
            If Store.Environment_Optimize.ContainsKey(Environment_ID) = False Then Return ""
            If IsNothing(Store.Environment_Optimize.Item(Environment_ID)) Then Return ""
            Return Store.Environment_Optimize.Item(Environment_ID)
        End Get
        Set(ByVal Set_Value As String)
            If Store.Environment_Optimize.ContainsKey(Environment_ID) = True Then
                Store.Environment_Optimize.Item(Environment_ID) = Set_Value
                If Setting.LogScript() = True Then LogScript("Store.Environment_Optimize", Environment_ID, Store.Environment_Optimize.Item(Environment_ID))
            Else
                CallWarning("00A04", "Environment[Optimize:ContainsKey]: " & Environment_ID)
            End If
        End Set
    End Property
    ''' <summary>
    ''' Same pattern with a Boolean: an unknown ID or a Nothing value reads as False, matching the
    ''' False that Append seeds, so an unselected environment and an unregistered one read alike.
    ''' </summary>
    Public Shared Property Selected(ByVal Environment_ID As String) As Boolean
        Get
            If Store.Environment_Selected.ContainsKey(Environment_ID) = False Then Return False
            If IsNothing(Store.Environment_Selected.Item(Environment_ID)) Then Return False
            Return Store.Environment_Selected.Item(Environment_ID)
        End Get
        Set(ByVal Set_Value As Boolean)
            If Store.Environment_Selected.ContainsKey(Environment_ID) = True Then
                Store.Environment_Selected.Item(Environment_ID) = Set_Value
                If Setting.LogScript() = True Then LogScript("Store.Environment_Selected", Environment_ID, Store.Environment_Selected.Item(Environment_ID))
            Else
                CallWarning("00A04", "Environment[Selected:ContainsKey]: " & Environment_ID)
            End If
        End Set
    End Property
    ''' <summary>
    ''' Empties all ten stores together. Afterwards every getter returns its default and every
    ''' setter warns until IDs are appended again.
    ''' </summary>
    Public Shared Sub Clear()
        Store.Environment_Source.Clear()
        Store.Environment_Name.Clear()
        Store.Environment_Version.Clear()
        Store.Environment_Executable.Clear()
        Store.Environment_Sample.Clear()
        Store.Environment_Restore.Clear()
        Store.Environment_Help.Clear()
        Store.Environment_Verify.Clear()
        Store.Environment_Optimize.Clear()
        Store.Environment_Selected.Clear()
    End Sub

    ''' <summary>
    ''' Registers a new ID by giving it an entry in every store; this must happen before any setter
    ''' is used for that ID.
    ''' </summary>
    Public Shared Sub Append(ByVal Environment_ID As String)
        ' The duplicate check is skipped when the Source store is Nothing. Only Source is checked,
        ' since Append keeps all stores on the same key set.
        If IsNothing(Store.Environment_Source) = False Then
            If Store.Environment_Source.ContainsKey(Environment_ID) = True Then
                ' An ID that is already registered is left untouched: the warning is raised and
                ' none of its existing field values are reset.
                CallWarning("00A03", "Environment[Append:ContainsKey]: " & Environment_ID)
                Exit Sub
            End If
        End If
        ' Each field starts empty and the selection flag starts False, the same values the getters
        ' return for an unknown ID.
        Store.Environment_Source.Item(Environment_ID) = ""
        Store.Environment_Name.Item(Environment_ID) = ""
        Store.Environment_Version.Item(Environment_ID) = ""
        Store.Environment_Executable.Item(Environment_ID) = ""
        Store.Environment_Sample.Item(Environment_ID) = ""
        Store.Environment_Restore.Item(Environment_ID) = ""
        Store.Environment_Help.Item(Environment_ID) = ""
        Store.Environment_Verify.Item(Environment_ID) = ""
        Store.Environment_Optimize.Item(Environment_ID) = ""
        Store.Environment_Selected.Item(Environment_ID) = False
    End Sub

    ''' <summary>
    ''' Counts registered IDs through the Source store, which Append and Clear keep in step with the
    ''' other stores.
    ''' </summary>
    Public Shared Function Count() As Integer
        Return Store.Environment_Source.Count()
    End Function

    ''' <summary>
    ''' The keys of the Source store are the registered environment IDs.
    ''' </summary>
    Public Shared Function Keys() As System.Collections.ICollection
        Return Store.Environment_Source.Keys
    End Function

    ''' <summary>
    ''' Reverse lookup: walks the IDs in the Name store and returns the first, in the store's key
    ''' order, whose name equals the given text. It returns an empty string when nothing matches or
    ''' the store is empty. Because Append seeds names as empty strings, searching for "" finds an
    ''' ID whose name was never set; for example, after Append("a") with no Name assigned,
    ''' IndexOfKey("") gives "a".
    ''' </summary>
    Public Shared Function IndexOfKey(ByVal Name As String) As String
        Dim Key As String
        Dim Index As Integer
        Dim Match As String
        Index = Store.Environment_Name.Count()
        ' An empty store returns at once; the loop below would give the same result.
        If Index = 0 Then Return ""
        For Each Key In Store.Environment_Name.Keys
            ' Reading through the Name property makes a Nothing value compare as an empty string.
            Match = Environment.Name(Key)
            If Match = Name Then
                Return Key
            End If
        Next
        ' No name matched; the empty string doubles as the not-found result.
        Return ""
    End Function
    ''' <summary>
    ''' Checks registration against Source alone, the same registry that Count and Keys use.
    ''' </summary>
    Public Shared Function ContainsKey(ByVal Environment_ID As String) As Boolean
        Return Store.Environment_Source.ContainsKey(Environment_ID)
    End Function
End Class
