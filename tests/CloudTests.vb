Public Class CloudTests
    <Fact>
    Public Sub Save_account_info_marks_an_edit_and_saves_it_for_the_next_start()
        on_ui(Sub()
                  Dim main As NorveNix.frm_Main = licensed_start()
                  Dim button As Button = control_of(main, "b_save_account_information")
                  control_of(main, "o_kasa_id").Text = "other.user@example.com"
                  ' The save button turns red as soon as o_kasa_id changes, before any click.
                  Assert.Equal(Drawing.Color.Red, button.BackColor)
                  Assert.Equal("Device information has been saved.", dialogs_of(Sub() button.PerformClick()))
                  main.Dispose()

                  ' The new form can only show the edited id by reading what the click saved, so
                  ' this shows that the save outlived the disposed form.
                  Dim again As New NorveNix.frm_Main()
                  again.Show()
                  Assert.Equal("other.user@example.com", control_of(again, "o_kasa_id").Text)
                  again.Dispose()
              End Sub)
    End Sub

    <Fact>
    Public Sub Choosing_a_model_lists_its_devices_and_EP10_takes_a_brightness()
        on_ui(Sub()
                  Dim main As NorveNix.frm_Main = licensed_start()
                  ' Setting the model's text alone, with no button, fills o_device_name. items_of
                  ' joins a list's items with commas, so one device reads "Living Room #2" and the
                  ' brightness list reads "1,2,...,100".
                  control_of(main, "o_mfg_model").Text = "HS103"
                  Assert.Equal("Living Room #2", items_of(main, "o_device_name"))
                  Assert.False(control_of(main, "o_brightness").Enabled)
                  control_of(main, "o_mfg_model").Text = "EP10"
                  Assert.Equal("Porch Light", items_of(main, "o_device_name"))
                  Assert.True(control_of(main, "o_brightness").Enabled)
                  Assert.Equal(String.Join(",", Enumerable.Range(1, 100)), items_of(main, "o_brightness"))
                  main.Dispose()
              End Sub)
    End Sub

    <Fact>
    Public Sub Get_device_list_lists_the_devices_and_a_wrong_password_leaves_the_list()
        on_ui(Sub()
                  Dim main As NorveNix.frm_Main = licensed_start()
                  control_of(main, "o_mfg_model").Text = "HS100"
                  ' Cleared first, so "Desk Lamp" afterwards can only come from the Get Device
                  ' List click.
                  CType(control_of(main, "o_device_name"), ComboBox).Items.Clear()
                  Assert.Equal("License found.", dialogs_of(Sub() control_of(main, "b_get_device_list").PerformClick()))
                  Assert.Equal("Desk Lamp", items_of(main, "o_device_name"))

                  Dim listed As String = items_of(main, "device_list")
                  control_of(main, "o_kasa_password").Text = "wrong-pass"
                  ' The dialog says "License found." even when the login is refused. What shows
                  ' the refusal is device_list staying as it was.
                  Assert.Equal("License found.", dialogs_of(Sub() control_of(main, "b_get_device_list").PerformClick()))
                  Assert.Equal(listed, items_of(main, "device_list"))
                  Assert.Equal("Desk Lamp", items_of(main, "o_device_name"))
                  main.Dispose()
              End Sub)
    End Sub

    <Fact>
    Public Sub Execute_command_switches_the_plug_and_shows_its_status()
        on_ui(Sub()
                  Dim main As NorveNix.frm_Main = licensed_start()
                  control_of(main, "o_mfg_model").Text = "HS103"
                  control_of(main, "o_device_name").Text = "Living Room #2"
                  For Each command As String In {"On", "Off"}
                      control_of(main, "o_command").Text = command
                      Assert.Equal("Command has been executed.", dialogs_of(Sub() control_of(main, "b_test_command").PerformClick()))
                      ' After each command, the status box holds the command's name: "On", then
                      ' "Off".
                      Assert.Equal(command, control_of(main, "o_device_status").Text)
                  Next
                  control_of(main, "o_command").Text = "Toggle"
                  ' Toggle is expected to fail and give the error message.
                  Assert.Equal("Device command execute error.", dialogs_of(Sub() control_of(main, "b_test_command").PerformClick()))
                  main.Dispose()
              End Sub)
    End Sub

    <Fact>
    Public Sub Get_device_status_shows_the_mapped_status_or_Unknown_when_the_call_fails()
        on_ui(Sub()
                  Dim main As NorveNix.frm_Main = licensed_start()
                  control_of(main, "o_mfg_model").Text = "HS105"
                  control_of(main, "o_device_name").Text = "Kettle"
                  control_of(main, "o_command").Text = "On"
                  dialogs_of(Sub() control_of(main, "b_test_command").PerformClick())
                  ' Cleared, so the "On" asserted next must come from Get Device Status and not be
                  ' left over from Execute Command.
                  control_of(main, "o_device_status").Text = ""
                  control_of(main, "b_get_status").PerformClick()
                  Assert.Equal("On", control_of(main, "o_device_status").Text)

                  control_of(main, "o_kasa_password").Text = "wrong-pass"
                  control_of(main, "b_get_status").PerformClick()
                  ' A refused status call replaces the earlier "On" with "Unknown" instead of
                  ' keeping it.
                  Assert.Equal("Unknown", control_of(main, "o_device_status").Text)
                  main.Dispose()
              End Sub)
    End Sub

    ''' <summary>
    ''' Returns True when the program ends within the time. False means it was still running and has
    ''' been killed, which the last check uses to detect a window left open.
    ''' </summary>
    Private Shared Function run_program(ByVal folder As String, ByVal arguments As String, Optional ByVal seconds As Integer = 60) As Boolean
        Dim program As New ProcessStartInfo("mono", "NorveNix.exe " & arguments) With {.WorkingDirectory = folder, .UseShellExecute = False}
        Using started As Process = Process.Start(program)
            If started.WaitForExit(seconds * 1000) Then
                Return True
            End If
            started.Kill()
            Return False
        End Using
    End Function

    <Fact>
    Public Sub Command_line_switches_the_plug_and_writes_or_deletes_its_status_file()
        begin()
        Dim folder As String = IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString())).FullName
        For Each shipped As String In IO.Directory.GetFiles(AppDomain.CurrentDomain.BaseDirectory)
            ' The StartsWith test also takes NorveNix.exe.config. The folder ends up holding only
            ' the program, its config, the libraries, settings.config and the account saved next.
            If IO.Path.GetFileName(shipped).StartsWith("NorveNix.exe") Or shipped.EndsWith(".dll") Or shipped.EndsWith("settings.config") Then
                IO.File.Copy(shipped, IO.Path.Combine(folder, IO.Path.GetFileName(shipped)))
            End If
        Next
        on_ui(Sub() save_account(folder, KASA_PASSWORD))
        ' The file name drops the spaces and "#": device "Living Room #2" gives
        ' c_status_LivingRoom2.txt.
        Dim status_file As String = IO.Path.Combine(folder, "c_status_LivingRoom2.txt")

        For Each command As String In {"Off", "On"}
            ' -d is quoted so the name with its spaces arrives as one argument. Sending Off then
            ' On means the second check cannot pass on the first run's file.
            Assert.True(run_program(folder, "-m=HS103 ""-d=Living Room #2"" -c=" & command & " -v"), "the command line did not end")
            Assert.Equal(command, IO.File.ReadAllText(status_file))
        Next
        ' The line that Copy Command Line builds, less the program's path, runs the same way.
        Dim built As String = ""
        on_ui(Sub()
                  Dim main As NorveNix.frm_Main = licensed_start()
                  control_of(main, "o_mfg_model").Text = "HS103"
                  control_of(main, "o_device_name").Text = "Living Room #2"
                  control_of(main, "o_command").Text = "Off"
                  built = control_of(main, "o_command_line").Text
                  main.Dispose()
              End Sub)
        ' The built line begins with the quoted program path. IndexOf finds the closing quote and
        ' the space after it, and +2 skips both, so '"<path>" -m=HS103 ...' leaves '-m=HS103 ...'.
        Assert.True(run_program(folder, built.Substring(built.IndexOf(""" ") + 2)), "the built command line did not end")
        Assert.Equal("Off", IO.File.ReadAllText(status_file))
        Assert.True(run_program(folder, "-m=HS103 ""-d=Living Room #2"" -c=On"), "the command line did not end")
        ' Without -v, the run deletes the file that the previous run left.
        Assert.False(IO.File.Exists(status_file))
        ' A partial set of arguments opens the window, which stays open and sends nothing.
        Assert.False(run_program(folder, "-m=HS103 -c=Off -v", 8), "a partial command line ended")
        Assert.False(IO.File.Exists(status_file))
    End Sub
End Class
