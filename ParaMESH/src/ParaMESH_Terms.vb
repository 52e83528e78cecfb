''' <summary>
''' The two checks of the start: the terms of use and the version. Each stops the start through
''' Setting.Start = False, and clears Setting.Save so that the stop is not written to
''' ParaMESH_IO.txt on exit.
''' </summary>
Module ParaMESH_Terms
    ''' <summary>
    ''' Asks for the terms of use until they are accepted once. The acceptance is kept as the
    ''' message's preference, which Configuration.Close writes to ParaMESH_IO.txt.
    ''' </summary>
    Public Sub CheckConsent()
        If CallYesNo("00B18", False, "Contact: " & Setting.Admin) Then
            Message.Preference("00B18") = True.ToString
        Else
            Setting.Start = False
            Setting.Save = False
        End If
    End Sub

    ''' <summary>
    ''' Compares the version recorded in ParaMESH_IO.txt with this program's. A newer record stops
    ''' the start; any other difference is told once and the program's version is recorded.
    ''' </summary>
    Public Sub CheckVersion()
        Dim Version As String = My.Application.Info.Version.ToString
        If Setting.Version = Version Then Exit Sub
        Dim Details As String = "Recorded: " & Setting.Version & ", ParaMESH: " & Version & ", Contact: " & Setting.Admin
        Dim Recorded As System.Version = Nothing
        If System.Version.TryParse(Setting.Version, Recorded) AndAlso Recorded > My.Application.Info.Version Then
            CallWarning("00A47", Details)
            Setting.Start = False
            Setting.Save = False
        Else
            CallWarning("00A46", Details)
            Setting.Version = Version
        End If
    End Sub
End Module
