''' <summary>
''' After begin empties the folder, showing the main form for the first time raises only "License
''' key invalid." It still writes norvenix.xml and a new GUID into o_uuid. The account, device
''' information, command and status panels are left disabled.
''' </summary>
Public Class StartTests
    <Fact>
    Public Sub First_start_in_an_empty_folder_is_refused_with_its_panels_disabled()
        on_ui(Sub()
                  begin()
                  Dim main As New NorveNix.frm_Main()
                  Dim message As String = dialogs_of(Sub() main.Show())
                  Assert.Equal("License key invalid.", message)
                  Assert.True(IO.File.Exists(IO.Path.Combine(Application.StartupPath, "norvenix.xml")))
                  Assert.True(Guid.TryParse(control_of(main, "o_uuid").Text, Nothing))
                  For Each panel As String In {"p_account", "p_device_information", "p_device_command", "p_device_status"}
                      Assert.False(control_of(main, panel).Enabled, panel)
                  Next
                  main.Dispose()
              End Sub)
    End Sub
End Class
