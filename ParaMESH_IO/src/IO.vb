''' <summary>
''' The reference library of ParaMESH. The program loads it from the working directory at start
''' and calls Messages, which fills the message texts that every dialog shows by ID.
''' </summary>
Public Class IO

    ''' <summary>
    ''' Adds every message ID with its text and an empty preference. Callers pass their details
    ''' separately, so a text names no file, path or value.
    ''' </summary>
    Public Sub Messages(ByVal List As Dictionary(Of String, String), ByVal Preference As Dictionary(Of String, String))
        ' Texts is filled in full before the caller's dictionaries are touched. Indexed assignment
        ' lets a repeated ID keep its later text, where Add would throw.
        Dim Texts As New Dictionary(Of String, String)

        'Warnings
        Texts("00A01") = "The view could not be recognized.  The Developer view will be used."
        Texts("00A02") = "No environment is defined.  ParaMESH cannot continue."
        Texts("00A03") = "An entry with this ID already exists.  The existing entry is kept."
        Texts("00A04") = "No entry with this ID exists.  The value was not stored."
        Texts("00A05") = "The configuration file names an environment that is not defined.  The rest of the file was not read."
        Texts("00A06") = "The configuration file does not exist."
        Texts("00A07") = "The configuration file is not of the expected type."
        Texts("00A08") = "A line of the configuration file could not be read.  A backup copy of the file was made."
        Texts("00A09") = "The input file does not exist."
        Texts("00A10") = "The value could not be converted to a number.  Zero was used instead."
        Texts("00A11") = "No working directory is set.  The files could not be read."
        Texts("00A12") = "No working directory is set.  The files could not be written."
        Texts("00A13") = "The directory could not be created."
        Texts("00A14") = "The files were saved."
        Texts("00A15") = "The file could not be opened.  No program is set to open this type of file."
        Texts("00A16") = "The task was stopped before it finished.  Some values may not have been processed."
        Texts("00A17") = "The input file is empty."
        Texts("00A18") = "The file could not be read or written."
        Texts("00A19") = "A section of the input file is missing.  Default values were used."
        Texts("00A22") = "A plug-in failed while it was running."
        Texts("00A23") = "This file has nothing to show."
        Texts("00A24") = "A part of the package could not be extracted."
        Texts("00A25") = "The following problems were found:"
        ' Developer.View raises 00A26 with the detail "ID: " and the short key when the text
        ' between the first "[" and the first "]" of a GRID_ key is not a whole number, as with
        ' "GRID_2[4:1]". That key then does not raise the column count.
        Texts("00A26") = "An entry has an index that is not a number.  It was skipped."
        Texts("00A27") = "This entry is not supported here.  It was skipped and nothing was changed."
        Texts("00A28") = "No more entries can be added."
        Texts("00A29") = "An entry has no definition.  It was added without a name."
        Texts("00A30") = "The last entry cannot be removed."
        Texts("00A31") = "A linked plug-in could not be called.  The linked file was not updated."
        Texts("00A33") = "The window for this file could not be built."
        Texts("00A34") = "The model could not be started."
        Texts("00A38") = "Every file is already open."
        Texts("00A39") = "Select at least one file."
        Texts("00A44") = "Select the directory that holds the parameter files, or load the sample files."
        Texts("00A45") = "The directory was invalid.  ParaMESH cannot continue."
        ' CheckVersion shows 00A46 when the recorded version differs from the program's and is not
        ' newer, including when it cannot be parsed. It then records the program's version, so
        ' once that is written on exit, the next start finds the two equal and shows nothing.
        Texts("00A46") = "ParaMESH has changed version since this configuration was recorded.  Please contact your ParaMESH system administrator with any question."
        ' 00A47 comes with Setting.Start and Setting.Save both set to False, so the newer recorded
        ' version stays in ParaMESH_IO.txt and the warning returns on every start of this program.
        Texts("00A47") = "This configuration was recorded by a newer version of ParaMESH.  The application cannot start.  Please contact your ParaMESH system administrator."

        'Questions
        Texts("00B01") = "The file does not start with the expected header.  Read it anyway?"
        Texts("00B02") = "A saved session exists in this directory.  Load it?"
        Texts("00B05") = "ParaMESH closed unexpectedly last time.  Recover the lost session?"
        Texts("00B06") = "Save the lost session to another directory before it is removed?"
        Texts("00B08") = "Close ParaMESH?"
        Texts("00B09") = "The directory does not exist.  Create it?"
        Texts("00B10") = "Remove this directory from the list of recent directories?"
        Texts("00B11") = "The sample files will be loaded.  Save them to the directory entered?"
        Texts("00B13") = "ParaMESH is still working.  Stop the task?"
        Texts("00B14") = "Save the session of the current directory?"
        Texts("00B15") = "Remove an entry?  You will be asked which one."
        Texts("00B16") = "The model has finished.  Open the working directory?"
        Texts("00B17") = "No file was opened.  Restart ParaMESH?"
        ' CheckConsent asks 00B18 with Setting.Admin in the detail. A yes stores "True" as its
        ' preference, which puts it in the list of ParaMESH_Preference, where Cmd_Clear can empty
        ' it again.
        Texts("00B18") = "ParaMESH is provided as it is, without warranty of any kind.  You are responsible for checking the values it writes before you use them.  Do you accept these terms of use?"

        'Progress
        Texts("00C03") = "Please wait while the files are read..."
        Texts("00C04") = "Please wait while the files are saved..."
        Texts("00C05") = "Please wait while ParaMESH closes..."
        Texts("00C06") = "Please wait while the sample files are read..."
        Texts("00C07") = "Please wait while the values are verified..."
        Texts("00C08") = "Please wait while the definitions are loaded..."
        Texts("00C09") = "Please wait while the session is loaded..."
        Texts("00C10") = "Please wait while the session is saved..."
        Texts("00C11") = "Please wait while the file is loaded..."
        Texts("00C12") = "Please wait while the model runs..."

        'Choices
        Texts("00D01") = "Select the environment to use."
        Texts("00D02") = "Select the view to use."
        Texts("00D04") = "Select the value to restore."
        Texts("00D05") = "Select the grid point to edit."
        Texts("00D06") = "Select the Grouped Response Unit (GRU) to edit."
        Texts("00E01") = "Select the files to open."
        Texts("00F01") = "Browse to the directory where the parameter files will be saved."

        'Model
        Texts("00M01") = "Select a Grouped Response Unit (GRU) in the table first."
        Texts("00M05") = "The number of Grouped Response Units (GRUs) could not be read.  No GRU was read."
        Texts("00M06") = "The number of option flags could not be read.  Default values were used."
        Texts("00M07") = "The number of GRU-independent parameters could not be read.  Default values were used."
        Texts("00M08") = "The number of GRU-dependent parameters could not be read.  Default values were used."
        Texts("00M10") = "The number of control flags could not be read.  Default values were used."
        Texts("00M11") = "The number of output grid points could not be read.  Default values were used."
        Texts("00M12") = "No output grid point exists.  Add one?"

        'Preferences
        Texts("00P02") = "Set this value as the default of the parameter?"
        Texts("00P03") = "Ignore every error in the list?"
        Texts("00P04") = "Ignore this error and keep the value?"
        Texts("00P07") = "Load the sample files?"
        Texts("00P12") = "Open the saved files?"

        ' The entries are copied into the caller's dictionaries rather than replacing them, so any
        ' reference the caller has already handed out sees the texts. The loop runs over the local
        ' Texts, so writing to List inside it is allowed.
        For Each ID As String In Texts.Keys
            List(ID) = Texts(ID)
            ' Every preference is set to empty, even for an ID that already held a saved answer.
            ' Messages must therefore run before saved answers are put into Preference, or those
            ' answers are lost.
            Preference(ID) = ""
        Next
    End Sub

End Class
