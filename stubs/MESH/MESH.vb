''' <summary>
''' A stand-in for the MESH model, which is not part of this project. ParaMESH's Run MESH starts it
''' in the working folder; it reads the four input files there and writes MESH_output.txt, naming
''' the simulation's start and stop from MESH_input_run_options.ini and the number of GRUs from
''' MESH_parameters_CLASS.ini. It computes nothing else.
''' </summary>
Module MESH
    Function Main() As Integer
        Dim Files As String() = {"MESH_parameters_CLASS.ini", "MESH_parameters_hydrology.ini", "MESH_input_run_options.ini", "MESH_input_soil_levels.txt"}
        Dim Output As New List(Of String)
        Output.Add("MESH stand-in run in " & IO.Directory.GetCurrentDirectory())
        Output.Add("Started: " & DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss"))
        For Each Name As String In Files
            If Not IO.File.Exists(Name) Then
                Output.Add("Missing input file: " & Name)
                IO.File.WriteAllLines("MESH_output.txt", Output.ToArray())
                Return 1
            End If
            Output.Add("Read: " & Name)
        Next
        ' The simulation times are the lines that end with "Sim. Start Time" and "Sim. Stop Time":
        ' year, Julian day, hour and minute in columns of four.
        For Each Line As String In IO.File.ReadAllLines("MESH_input_run_options.ini")
            If Line.Contains("# Sim. Start Time") Or Line.Contains("# Sim. Stop Time") Then
                Dim Time As String() = Line.Substring(0, Line.IndexOf("#")).Split(" ".ToCharArray, StringSplitOptions.RemoveEmptyEntries)
                Output.Add(If(Line.Contains("Start"), "Simulation start", "Simulation stop") & ": year " & Time(0) & ", day " & Time(1) & ", " & Time(2) & ":" & Time(3).PadLeft(2, "0"c))
            End If
        Next
        ' The fourth line of the CLASS file holds the number of GRUs in columns 68 to 72.
        Dim Lines As String() = IO.File.ReadAllLines("MESH_parameters_CLASS.ini")
        Output.Add("GRUs: " & Lines(3).Substring(67, 5).Trim)
        Output.Add("Stopped: " & DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss"))
        IO.File.WriteAllLines("MESH_output.txt", Output.ToArray())
        Return 0
    End Function
End Module
