''' <summary>
''' Holds one shared XML document for optimize.xml in a settings directory, plus references to its
''' paramesh root, its system and optimize elements, and a working var element. Callers run
''' Reset_XML, then Load_XML, edit the tree through these fields, and finally run Save_XML to write
''' the same file back.
''' </summary>
Module OP_Module
    Public OP_XML As New Xml.XmlDocument, OP_Root As Xml.XmlElement,
        OP_System As Xml.XmlElement, OP_Parent As Xml.XmlElement, OP_Child As Xml.XmlElement

    Public Sub Reset_XML()
        OP_XML.RemoveAll()
        OP_Root = Nothing
        OP_Parent = Nothing
        OP_Child = Nothing
    End Sub

    Public Sub Load_XML(ByVal Setting_Directory As String)
        Dim xmldeclare As Xml.XmlDeclaration

        With OP_XML
            If IO.File.Exists(Setting_Directory & "\optimize.xml") Then
                .Load(Setting_Directory & "\optimize.xml")
            Else
                xmldeclare = .CreateXmlDeclaration("1.0", "utf-8", Nothing)
                .AppendChild(xmldeclare)
            End If

            ' Missing elements are created rather than treated as errors, so a new or partial file
            ' has paramesh, system and optimize before any caller uses the fields.
            If .GetElementsByTagName("paramesh").Count = 0 Then
                OP_Root = .CreateElement("paramesh")
                .AppendChild(OP_Root)
            Else
                OP_Root = .Item("paramesh")
            End If
        End With

        With OP_Root
            If .GetElementsByTagName("system").Count = 0 Then
                OP_System = OP_XML.CreateElement("system")
                .AppendChild(OP_System)
            Else
                OP_System = .Item("system")
            End If

            If .GetElementsByTagName("optimize").Count = 0 Then
                OP_Parent = OP_XML.CreateElement("optimize")
                .AppendChild(OP_Parent)
            Else
                OP_Parent = .Item("optimize")
            End If
        End With
    End Sub

    Public Sub Save_XML(ByVal Setting_Directory As String)
        OP_XML.Save(Setting_Directory & "\optimize.xml")

    End Sub

End Module
