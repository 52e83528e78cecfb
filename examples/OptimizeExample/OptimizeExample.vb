Imports ParaMESH

''' <summary>
''' The program has no caller of the Optimize plug-in (its menu item is switched off). This example
''' does the host's part: it fills the program's stores as the start does, reads the sample into a
''' working folder, and calls ParaMESH.Optimize.Value for one field and RunMESH, which write
''' optimize.xml in that folder. Run it from the runnable folder:
'''     mono examples/OptimizeExample.exe WORKING_FOLDER [FIELD_ID]
''' </summary>
Public Module OptimizeExample
    Function Main(ByVal Args As String()) As Integer
        If Args.Length = 0 Then
            Console.WriteLine("Usage: mono examples/OptimizeExample.exe WORKING_FOLDER [FIELD_ID]")
            Return 1
        End If
        Dim Written As String = Run(Args(0), If(Args.Length > 1, Args(1), "mesh_2[4;DRN[1]]"))
        Console.WriteLine(Written)
        Return If(Written = "", 1, 0)
    End Function

    ''' <summary>
    ''' Returns the path of the optimize.xml written in Folder, or "" when the terms of use are
    ''' declined.
    ''' </summary>
    Public Function Run(ByVal Folder As String, ByVal Field_ID As String) As String
        ParaMESH_IO.Configuration.Start()
        ParaMESH_IO.Configuration.LoadEnvironments()
        Setting.EnvironmentID = "mesh_2"
        ' As at the program's start, nothing runs before the terms of use are accepted.
        ParaMESH_Terms.CheckConsent()
        If Not Setting.Start Then Return ""
        ParaMESH_IO.Configuration.StartDefinitions()
        IO.Directory.CreateDirectory(Folder)
        For Each Name As String In IO.Directory.GetFiles(Environment.Sample(Setting.EnvironmentID))
            IO.File.Copy(Name, IO.Path.Combine(Folder, IO.Path.GetFileName(Name)), True)
        Next
        Setting.Directory = IO.Path.GetFullPath(Folder)
        For Each Name As String In File.Keys
            ParaMESH_IO.Configuration.LoadDefault(Name)
            ParaMESH_IO.Files.DLL.Read(Name)
        Next

        ' The plug-in is loaded from the environment's OPTIMIZE path, as the program loads Verify.
        Dim Plugin As Type = Reflection.Assembly.LoadFrom(Environment.Optimize(Setting.EnvironmentID)).GetType("ParaMESH.Optimize")
        Dim Instance As Object = Activator.CreateInstance(Plugin)
        Dim Stores As Object() = {Store.Message_List, Store.Message_Preference, Store.Environment_Source, Store.Environment_Executable, Store.Environment_Help,
            Store.File_EnvironmentID, Store.File_Source, Store.File_Name, Store.File_Subroutine, Store.File_Format, Store.File_Write,
            Store.Parameter_Name, Store.Parameter_MaxLength, Store.Parameter_DefaultValue, Store.Parameter_Type,
            Store.Field_FileID, Store.Field_ParameterID, Store.Field_Value, Store.Field_Optimize, Store.Field_Verify}
        Plugin.GetMethod("Value").Invoke(Instance, New Object() {Field_ID, Setting.EnvironmentID, Setting.Directory}.Concat(Stores).ToArray())
        Plugin.GetMethod("RunMESH").Invoke(Instance, New Object() {Setting.EnvironmentID, Setting.Directory}.Concat(Stores).ToArray())
        Return IO.Path.Combine(Setting.Directory, "optimize.xml")
    End Function
End Module
