''' <summary>
''' The device commands of common_work_file.xml: for each make and model, its operand, its
''' commands (name and the request data sent to the device) and its statuses (name and value).
''' </summary>
Public Module mod_Commands
    Private commands_xml As New Xml.XmlDocument()

    ''' <summary>
    ''' Loads common_work_file.xml from the account file's folder. A missing or broken file leaves
    ''' no commands.
    ''' </summary>
    Public Sub read_node_commands_xml()
        commands_xml = New Xml.XmlDocument()
        Try
            commands_xml.Load(APPLICATION_XML_FILE_PATH & "\common_work_file.xml")
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Gives the model's operand, its "~"-separated "name|command line" entries and its
    ''' "~"-separated "name|status value" entries. All three are default_value when the file has
    ''' no such make and model.
    ''' </summary>
    Public Sub get_operand_and_commands(ByVal make As String, ByVal model As String, ByVal default_value As String, ByRef operand As String, ByRef commands As String, ByRef statuses As String)
        operand = default_value
        commands = default_value
        statuses = default_value
        For Each device As Xml.XmlElement In commands_xml.GetElementsByTagName("device")
            If device.GetAttribute("make") = make And device.GetAttribute("model") = model Then
                operand = device.Item("operand").InnerText
                commands = join_entries(device, "command")
                statuses = join_entries(device, "status")
                Exit For
            End If
        Next
    End Sub

    Private Function join_entries(ByVal device As Xml.XmlElement, ByVal tag As String) As String
        Dim entries As New Collections.Generic.List(Of String)
        For Each entry As Xml.XmlElement In device.GetElementsByTagName(tag)
            entries.Add(entry.GetAttribute("name") & "|" & entry.InnerText)
        Next
        Return String.Join("~", entries)
    End Function
End Module
