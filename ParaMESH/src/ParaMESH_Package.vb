' Unpacks every part of a package archive into a folder beside it, named as the archive without
' its extension (for example "C:\a\mesh.zip" gives "C:\a\mesh"), and recreates each part's folder
' path. Each part is read whole into memory and overwrites any existing file; a failing part is
' reported and the loop moves on.
Imports System.IO.Packaging

Module ParaMESH_Package
    Public Sub Extract(ByVal Path As String)
        Using Pckg As Package = Package.Open(Path, IO.FileMode.Open, IO.FileAccess.Read)
        Dim NewPath As String = IO.Path.ChangeExtension(Path, Nothing)
        If Not IO.Directory.Exists(NewPath) Then IO.Directory.CreateDirectory(NewPath)
        Dim Internal_Path As String
        For Each Part As PackagePart In Pckg.GetParts
            ' Part URIs begin with "/", so cutting through the first slash and flipping separators
            ' turns "/data/x.bin" into "data\x.bin".
            Internal_Path = Part.Uri.OriginalString.Substring(Part.Uri.OriginalString.IndexOf("/") + 1).Replace("/", "\")
            Dim DirPath As String = NewPath
            For Each Dir As String In IO.Path.GetDirectoryName(Internal_Path).Split("\".ToCharArray)
                DirPath = DirPath & "\" & Dir
                ' Only the folder segments are walked, so no folder is made for the file name.
                If Not IO.Directory.Exists(DirPath) Then
                    IO.Directory.CreateDirectory(DirPath)
                End If
            Next
            If IO.File.Exists(NewPath & "\" & Internal_Path) Then IO.File.Delete(NewPath & "\" & Internal_Path)
            Try
                Dim ReaderStr As IO.Stream = Part.GetStream(IO.FileMode.Open, IO.FileAccess.Read)
                Dim DataByte(CInt(ReaderStr.Length) - 1) As Byte
                With ReaderStr
                    Dim Offset As Integer = 0
                    Dim Count As Integer
                    Do
                        ' Read may return fewer bytes than asked, so this repeats until the buffer
                        ' fills or the stream ends.
                        Count = .Read(DataByte, Offset, DataByte.Length - Offset)
                        Offset += Count
                    Loop While Count > 0 AndAlso Offset < DataByte.Length
                    .Close()
                End With
                IO.File.WriteAllBytes(NewPath & "\" & Internal_Path, DataByte)
            Catch ex As Exception
                ' The warning names the part and archive, and later parts still extract.
                CallWarning("00A24", "File: " & Internal_Path & " in " & IO.Path.GetFileName(Path))
            End Try
        Next
        End Using
    End Sub

End Module
