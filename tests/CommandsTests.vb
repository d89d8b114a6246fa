''' <summary>
''' Tests the device commands file: saving it again from the main form, filling the command list for
''' a chosen model, falling back to a default for a model the file lacks, and building a command
''' line for the clipboard. Every form test runs on an STA thread through on_ui. It starts through
''' licensed_start, which clears the folder and stores an account with a licence date ahead, and
''' disposes the form at the end. The third test needs no form and calls begin directly.
''' </summary>
Public Class CommandsTests
    <Fact>
    Public Sub Get_commands_downloads_the_commands_file_again()
        on_ui(Sub()
                  Dim main As NorveNix.frm_Main = licensed_start()
                  Dim commands_file As String = IO.Path.Combine(Application.StartupPath, "common_work_file.xml")
                  ' Deleting the file first means the later comparison can only pass if the click
                  ' writes it anew.
                  IO.File.Delete(commands_file)
                  Assert.Equal("Device commands have been updated.", dialogs_of(Sub() control_of(main, "b_save_device_commands").PerformClick()))
                  ' The rewritten file must match, text for text, the copy in the runner's base
                  ' directory.
                  Assert.Equal(IO.File.ReadAllText(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "common_work_file.xml")), IO.File.ReadAllText(commands_file))
                  main.Dispose()
              End Sub)
    End Sub

    <Fact>
    Public Sub Choosing_a_device_lists_its_models_commands_but_not_the_reserved_names()
        on_ui(Sub()
                  Dim main As NorveNix.frm_Main = licensed_start()
                  ' A single HS100 device with five commands, three of which (Brightness, WATTS,
                  ' Blank) must stay out of the list.
                  IO.File.WriteAllText(IO.Path.Combine(Application.StartupPath, "common_work_file.xml"),
                      "<common_work_file><device make=""TPLink"" model=""HS100""><operand>passthrough</operand>" &
                      "<command name=""On"">{}</command><command name=""Off"">{}</command><command name=""Brightness"">{}</command>" &
                      "<command name=""WATTS"">{}</command><command name=""Blank"">{}</command><status name=""On"">1</status></device></common_work_file>")
                  ' Reloads the commands so the program uses the file just written.
                  NorveNix.read_node_commands_xml()
                  control_of(main, "o_mfg_model").Text = "HS100"
                  control_of(main, "o_device_name").Text = "Desk Lamp"
                  ' Only Off and On remain, with Off first even though the file lists On first.
                  Assert.Equal("Off,On", items_of(main, "o_command"))
                  control_of(main, "o_mfg_model").Text = "HS103"
                  control_of(main, "o_device_name").Text = "Living Room #2"
                  ' HS103 is not in the file, so the list comes out empty.
                  Assert.Equal("", items_of(main, "o_command"))
                  main.Dispose()
              End Sub)
    End Sub

    <Fact>
    Public Sub A_model_that_the_file_lacks_gets_the_default()
        begin()
        ' Overrides the path begin set, so the commands are read from the file in the runner's
        ' base directory.
        NorveNix.APPLICATION_XML_FILE_PATH = AppDomain.CurrentDomain.BaseDirectory
        NorveNix.read_node_commands_xml()
        Dim operand As String = "", commands As String = "", statuses As String = ""
        ' KL130 is missing there, so operand, commands and statuses all receive the "Error"
        ' default passed in.
        NorveNix.get_operand_and_commands("TPLink", "KL130", "Error", operand, commands, statuses)
        Assert.Equal({"Error", "Error", "Error"}, {operand, commands, statuses})
        NorveNix.get_operand_and_commands("TPLink", "EP10", "Error", operand, commands, statuses)
        ' Statuses come back as name|value pairs joined by "~".
        Assert.Equal("On|1~Off|0", statuses)
    End Sub

    <Fact>
    Public Sub Choosing_a_command_and_brightness_builds_the_command_line_that_copy_puts_on_the_clipboard()
        on_ui(Sub()
                  Dim main As NorveNix.frm_Main = licensed_start()
                  control_of(main, "o_mfg_model").Text = "EP10"
                  control_of(main, "o_device_name").Text = "Porch Light"
                  ' Copying before a command is chosen only gives this message.
                  Assert.Equal("No command has been selected.", dialogs_of(Sub() control_of(main, "b_copy_command").PerformClick()))

                  control_of(main, "o_brightness").Text = "50"
                  control_of(main, "o_command").Text = "On"
                  ' Expected: the quoted, lower-cased program path, then quoted -m, -d, -c and -b
                  ' arguments from the controls, then "-v".
                  Dim expected As String = """" & Process.GetCurrentProcess().MainModule.FileName.ToLower() & """ ""-m=EP10"" ""-d=Porch Light"" ""-c=On"" ""-b=50"" ""-v"""
                  Assert.Equal(expected, control_of(main, "o_command_line").Text)
                  Assert.Equal("Command line has been copied to the clipboard.", dialogs_of(Sub() control_of(main, "b_copy_command").PerformClick()))
                  ' Reading the clipboard needs the STA thread that on_ui provides.
                  Assert.Equal(expected, Clipboard.GetText())
                  main.Dispose()
              End Sub)
    End Sub
End Class
