' Holds global settings as single values on Store, exposed through Shared properties that
' substitute a fixed default whenever the stored value is Nothing. Clear writes those same
' defaults into Store, so reading a setting gives the same result whether Store was never filled
' or was reset. Unlike the Environment and Message stores, setters here write directly, with no
' existence check, warning or logging. LogScript is the switch that every Environment and Message
' setter consults before logging a write.
Option Explicit On
Option Strict On

Friend Class Setting
    ''' <summary>
    ''' Most string settings fall back to an empty string when unset, so callers can test for ""
    ''' without a Nothing check.
    ''' </summary>
    Public Shared Property Version() As String
        Get
            If IsNothing(Store.Setting_Version) Then Return ""
            Return Store.Setting_Version
        End Get
        Set(ByVal SetValue As String)
            Store.Setting_Version = SetValue
        End Set
    End Property
    ''' <summary>
    ''' Admin's fallback is a fixed address rather than an empty string, and Clear restores that
    ''' same value.
    ''' </summary>
    Public Shared Property Admin() As String
        Get
            If IsNothing(Store.Setting_Admin) Then Return "admin@site.example"
            Return Store.Setting_Admin
        End Get
        Set(ByVal SetValue As String)
            Store.Setting_Admin = SetValue
        End Set
    End Property
    Public Shared Property Lock() As String
        Get
            If IsNothing(Store.Setting_Lock) Then Return ""
            Return Store.Setting_Lock
        End Get
        Set(ByVal SetValue As String)
            Store.Setting_Lock = SetValue
        End Set
    End Property
    Public Shared Property Order() As String
        Get
            If IsNothing(Store.Setting_Order) Then Return ""
            Return Store.Setting_Order
        End Get
        Set(ByVal SetValue As String)
            Store.Setting_Order = SetValue
        End Set
    End Property
    Public Shared Property EnvironmentID() As String
        Get
            If IsNothing(Store.Setting_EnvironmentID) Then Return ""
            Return Store.Setting_EnvironmentID
        End Get
        Set(ByVal SetValue As String)
            Store.Setting_EnvironmentID = SetValue
        End Set
    End Property
    Public Shared Property Directory() As String
        Get
            If IsNothing(Store.Setting_Directory) Then Return ""
            Return Store.Setting_Directory
        End Get
        Set(ByVal SetValue As String)
            Store.Setting_Directory = SetValue
        End Set
    End Property
    Public Shared Property History() As String
        Get
            If IsNothing(Store.Setting_History) Then Return ""
            Return Store.Setting_History
        End Get
        Set(ByVal SetValue As String)
            Store.Setting_History = SetValue
        End Set
    End Property
    ''' <summary>
    ''' Defaults to False, so script logging stays off until it is set. It is read on every
    ''' Environment and Message write.
    ''' </summary>
    Public Shared Property LogScript() As Boolean
        Get
            If IsNothing(Store.Setting_LogScript) Then Return False
            Return Store.Setting_LogScript
        End Get
        Set(ByVal SetValue As Boolean)
            Store.Setting_LogScript = SetValue
        End Set
    End Property
    ''' <summary>
    ''' Verify, Optimize, Start, Details, Save and ShowHelp all default to True when unset, the
    ''' opposite of LogScript.
    ''' </summary>
    Public Shared Property Verify() As Boolean
        Get
            If IsNothing(Store.Setting_Verify) Then Return True
            Return Store.Setting_Verify
        End Get
        Set(ByVal SetValue As Boolean)
            Store.Setting_Verify = SetValue
        End Set
    End Property
    Public Shared Property Optimize() As Boolean
        Get
            If IsNothing(Store.Setting_Optimize) Then Return True
            Return Store.Setting_Optimize
        End Get
        Set(ByVal SetValue As Boolean)
            Store.Setting_Optimize = SetValue
        End Set
    End Property
    Public Shared Property Start() As Boolean
        Get
            If IsNothing(Store.Setting_Start) Then Return True
            Return Store.Setting_Start
        End Get
        Set(ByVal SetValue As Boolean)
            Store.Setting_Start = SetValue
        End Set
    End Property
    Public Shared Property Details() As Boolean
        Get
            If IsNothing(Store.Setting_Details) Then Return True
            Return Store.Setting_Details
        End Get
        Set(ByVal SetValue As Boolean)
            Store.Setting_Details = SetValue
        End Set
    End Property
    Public Shared Property Save() As Boolean
        Get
            If IsNothing(Store.Setting_Save) Then Return True
            Return Store.Setting_Save
        End Get
        Set(ByVal SetValue As Boolean)
            Store.Setting_Save = SetValue
        End Set
    End Property
    Public Shared Property ShowHelp() As Boolean
        Get
            If IsNothing(Store.Setting_ShowHelp) Then Return True
            Return Store.Setting_ShowHelp
        End Get
        Set(ByVal SetValue As Boolean)
            Store.Setting_ShowHelp = SetValue
        End Set
    End Property
    Public Shared Property View() As String
        Get
            If IsNothing(Store.Setting_View) Then Return ""
            Return Store.Setting_View
        End Get
        Set(ByVal SetValue As String)
            Store.Setting_View = SetValue
        End Set
    End Property
    ''' <summary>
    ''' Resets every setting to the value its getter uses as a fallback, for example LogScript to
    ''' False and Verify to True. Changing one default means changing it both here and in the
    ''' matching getter, so that a reset Store and an unset one keep reading the same.
    ''' </summary>
    Public Shared Sub Clear()
        Store.Setting_Version = ""
        Store.Setting_Admin = "admin@site.example"
        Store.Setting_Lock = ""
        Store.Setting_Order = ""
        Store.Setting_EnvironmentID = ""
        Store.Setting_Directory = ""
        Store.Setting_History = ""
        Store.Setting_LogScript = False
        Store.Setting_Verify = True
        Store.Setting_Optimize = True
        Store.Setting_Start = True
        Store.Setting_Details = True
        Store.Setting_Save = True
        Store.Setting_ShowHelp = True
        Store.Setting_View = ""
    End Sub
End Class
