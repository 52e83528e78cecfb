' Keeps per-message text and a preference value in two stores on Store, keyed by a shared message
' ID. Append registers an ID by seeding its text with "Please Wait..." and its preference with an
' empty string. The indexed properties read with defaults and write only to registered IDs,
' warning otherwise, and Clear empties both stores. The List store is the registry of IDs used by
' ContainsKey, Count and Keys.
Option Explicit On
Option Strict On

Friend Class Message
    ''' <summary>
    ''' A missing ID or a Nothing value reads as "Please Wait...", the same placeholder Append
    ''' seeds, so an unregistered ID and one whose text was never set read the same.
    ''' </summary>
    Public Shared Property List(ByVal Message_ID As String) As String
        Get
            If Store.Message_List.ContainsKey(Message_ID) = False Then Return "Please Wait..."
            If IsNothing(Store.Message_List.Item(Message_ID)) Then Return "Please Wait..."
            Return Store.Message_List.Item(Message_ID)
        End Get
        Set(ByVal Set_Value As String)
            ' Only registered IDs are written; with script logging on, the stored value is logged
            ' afterwards, and an unknown ID raises a warning instead.
            If Store.Message_List.ContainsKey(Message_ID) = True Then
                Store.Message_List.Item(Message_ID) = Set_Value
                If Setting.LogScript() = True Then LogScript("Store.Message_List", Message_ID, Store.Message_List.Item(Message_ID))
            Else
                CallWarning("00A04", "Message[List:ContainsKey]: " & Message_ID)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Preference reads as an empty string when missing or Nothing; its setter follows the same
    ''' rules as List.
    ''' </summary>
    Public Shared Property Preference(ByVal Message_ID As String) As String
        Get
            If Store.Message_Preference.ContainsKey(Message_ID) = False Then Return ""
            If IsNothing(Store.Message_Preference.Item(Message_ID)) Then Return ""
            Return Store.Message_Preference.Item(Message_ID)
        End Get
        Set(ByVal Set_Value As String)
            If Store.Message_Preference.ContainsKey(Message_ID) = True Then
                Store.Message_Preference.Item(Message_ID) = Set_Value
                If Setting.LogScript() = True Then LogScript("Store.Message_Preference", Message_ID, Store.Message_Preference.Item(Message_ID))
            Else
                CallWarning("00A04", "Message[Preference:ContainsKey]: " & Message_ID)
            End If
        End Set
    End Property

    Public Shared Sub Clear()
        Store.Message_List.Clear()
        Store.Message_Preference.Clear()
    End Sub

    ''' <summary>
    ''' Refuses a duplicate ID with a warning and leaves its current values. Only the List store is
    ''' checked, and only when that store is not Nothing.
    ''' </summary>
    Public Shared Sub Append(ByVal Message_ID As String)
        If IsNothing(Store.Message_List) = False Then
            If Store.Message_List.ContainsKey(Message_ID) = True Then
                CallWarning("00A03", "Message[Append:ContainsKey]: " & Message_ID)
                Exit Sub
            End If
        End If
        Store.Message_List.Item(Message_ID) = "Please Wait..."
        Store.Message_Preference.Item(Message_ID) = ""
    End Sub

    Public Shared Function ContainsKey(ByVal Message_ID As String) As Boolean
        Return Store.Message_List.ContainsKey(Message_ID)
    End Function

    Public Shared Function Count() As Integer
        Return Store.Message_List.Count()
    End Function

    Public Shared Function Keys() As System.Collections.ICollection
        Return Store.Message_List.Keys
    End Function
End Class
