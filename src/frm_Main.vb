''' <summary>
''' Controls licensed devices from a desktop form, and can also run without showing it by reading
''' command-line arguments. On load it reads the encrypted account file and checks the license and
''' support dates. It then either runs the command given by the -m, -d and -c arguments and exits,
''' or shows the form. In the form, picking a model gets a token and the device list; picking a
''' device fills hidden fields and the command list; picking a command builds a command line the
''' user can copy for scheduled runs. Each action handler repeats the license-expiry check first,
''' and state passes between steps through the form's controls, the hidden device_list and
''' o_command_list lists, and shared globals such as LICENSE_STATUS.
''' </summary>
Public Class frm_Main
    ''' <summary>
    ''' Red marks a button whose action has pending work, such as unsaved account edits; the normal
    ''' color is restored once the action completes.
    ''' </summary>
    Public button_background_updated As Color = Color.Red
    Public button_background_normal As Color = ColorTranslator.FromHtml("#ECECEC")
    ''' <summary>
    ''' File name only; every read and write joins it to APPLICATION_XML_FILE_PATH, which Load sets
    ''' to the startup folder before any file is touched.
    ''' </summary>
    Public account_xml_file As String = "norvenix.xml"

    ''' <summary>
    ''' Both flags use -1 for on and 0 for off. process_args sets them: CLI_SW is -1 only when
    ''' model, device and command all came from arguments, and STATUS_SW is -1 when the last
    ''' argument contains -V.
    ''' </summary>
    Public STATUS_SW As Integer, CLI_SW As Integer
    Public PREVIOUS_MODEL As String
    ''' <summary>
    ''' Built by process_args from the -d value; get_status_and_command writes or deletes this file
    ''' in the startup folder.
    ''' </summary>
    Public STATUS_FILE_NAME As String
    Public PRODUCT_NAME As String = "PrinoFen TPLink"
    ''' <summary>
    ''' Sent with every license validation call and used as the key of the version-control query in
    ''' check_license.
    ''' </summary>
    Public PRODUCT_ID As String = "YOUR_PRODUCT_ID"

    Private Sub frm_Main_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim response As MsgBoxResult
        Dim args_list(99) As String

        ' The form stays hidden until the license and argument checks decide whether a window is
        ' shown at all, so a run driven by arguments never shows it.
        Me.Visible = False


        ' The title carries the full four-part assembly version, for example v1.2.0.0.
        Me.Text = PRODUCT_NAME + " v" + My.Application.Info.Version.ToString

        '--- Set the XML entry directory application startup
        APPLICATION_XML_FILE_PATH = Application.StartupPath

        ' The MAC address must be in place before check_license, which sends it with each
        ' validation call.
        my_mac_address.Text = get_my_mac_address()

        create_initial_xml()                                        'If not present, create the initial account XML file
        create_menu_bar()
        ' Order matters: read_xml needs the file that create_initial_xml guarantees, and
        ' check_license uses the account fields, dates and CURRENT_VERSION that read_xml loads.
        read_xml()
        check_license()

        ' VERSION_STATUS differs from CURRENT_VERSION only when check_license finds support ended
        ' and a stored version unlike the running one; the program then ends after the message,
        ' before any device work.
        If VERSION_STATUS <> "CURRENT_VERSION" Then
            response = MsgBox("This version is not covered by your support plan. Licensed version: " & LICENSED_VERSION, MsgBoxStyle.OkOnly)
            End
        End If

        ' -1 means licensed. Device commands are loaded and arguments read only in this branch, so
        ' an unlicensed start never acts on command-line arguments.
        If LICENSE_STATUS = -1 Then

            ' Here the shared command file is downloaded only when it is absent;
            ' b_save_device_commands always fetches a fresh copy.
            If IO.File.Exists(APPLICATION_XML_FILE_PATH & "\common_work_file.xml") Then
            Else
                download_file(LICENSING_SITE_URL & "/common_work_file.xml", APPLICATION_XML_FILE_PATH & "\common_work_file.xml", "", "")
            End If
            read_node_commands_xml()

            PREVIOUS_MODEL = ""

            ' Element 0 of GetCommandLineArgs is the executable path, which process_args puts in
            ' o_exe; the 100-slot array from the declaration is simply replaced.
            args_list = Environment.GetCommandLineArgs()
            process_args(args_list)
            ' Run from arguments: with model, device and command all given, the command is carried
            ' out and the process ends without showing the form.
            If CLI_SW = -1 Then
                If LICENSE_STATUS = -1 Then
                    get_status_and_command()
                Else
                    save_generic_file("current_status.txt", STATUS_FILE_NAME, APPLICATION_XML_FILE_PATH, "")

                End If
                End
            Else
                ' Partial argument values are cleared so the window starts with empty selectors.
                If CLI_SW = 0 Then
                    o_mfg_model.Text = ""
                    o_device_name.Text = ""
                    o_command.Text = ""
                End If
                ' Colors and Enabled are reset here because read_xml has already written the kasa
                ' fields, whose TextChanged handlers turned the save button red and enabled it.
                b_test_command.BackColor = button_background_normal
                b_get_device_list.BackColor = button_background_normal
                b_save_account_information.BackColor = button_background_normal
                b_save_device_commands.BackColor = button_background_normal
                b_copy_command.BackColor = button_background_normal
                b_get_device_list.BackColor = button_background_normal
                b_get_status.BackColor = button_background_normal

                ' These stay disabled until a model and a device are picked, which enable them in
                ' their own handlers.
                b_save_account_information.Enabled = False
                b_copy_command.Enabled = False
                b_test_command.Enabled = False
                b_get_device_list.Enabled = False
                b_get_status.Enabled = False
            End If

            Me.Visible = True
            Me.WindowState = FormWindowState.Normal


            ' Centers with integer division: a 1040-pixel-high working area and a 400-pixel form
            ' give Top = 520 - 200 = 320.
            Me.Top = (My.Computer.Screen.WorkingArea.Height \ 2) - (Me.Height \ 2)
            Me.Left = (My.Computer.Screen.WorkingArea.Width \ 2) - (Me.Width \ 2)
        Else
            Me.Visible = True
            Me.WindowState = FormWindowState.Normal

            Me.Top = (My.Computer.Screen.WorkingArea.Height \ 2) - (Me.Height \ 2)
            Me.Left = (My.Computer.Screen.WorkingArea.Width \ 2) - (Me.Width \ 2)

            ' A status outside these three cases shows no message; the panels were already
            ' disabled by check_license either way.
            Select Case LICENSE_STATUS
                Case -99
                    MsgBox("License key has not been assigned for this computer name.", MsgBoxStyle.Information, "Status")
                Case -98
                    response = MsgBox("License key expired." & vbNewLine & vbNewLine & "Contact Support.", MsgBoxStyle.Information, "Status")
                Case 0
                    response = MsgBox("License key invalid.", MsgBoxStyle.Information, "Status")
            End Select

        End If

    End Sub

    ''' <summary>
    ''' Sets LICENSE_STATUS and VERSION_STATUS for Load. A stored expiration date that is today or
    ''' later (DateDiff of 0 or more days) is accepted without going online. An expired or empty
    ''' date asks validate_license_key_website, whose -1 means valid. A valid result enables the
    ''' panels and rewrites the account file.
    ''' </summary>
    Sub check_license()

        If LICENSE_EXPIRATION_DATE <> "" Then                                       ' Check for a valid license expiration date
            ' FormatDateTime returns a string that is converted back to Date implicitly, so the
            ' stored text must parse under the current culture. Example: a date three days ahead
            ' gives 3 and passes; yesterday gives -1 and goes to the online check.
            Dim exp_date As Date = FormatDateTime(LICENSE_EXPIRATION_DATE, DateFormat.ShortDate)
            Dim days_left As Integer = DateDiff(DateInterval.Day, Date.Now, exp_date)              ' Given the current date is there more than 0 days left on the license
            If (DateDiff(DateInterval.Day, Date.Now, exp_date) >= 0) Then       ' Potential license extension if the license validates
                LICENSE_STATUS = -1
            Else
                LICENSE_STATUS = validate_license_key_website(o_account_id.Text, o_license_key.Text, Environment.MachineName.ToUpper(), my_mac_address.Text, PRODUCT_ID, My.Application.Info.Version.ToString())     'Or does the current UUID expiration date need to be extended?
            End If
        Else
            LICENSE_STATUS = validate_license_key_website(o_account_id.Text, o_license_key.Text, Environment.MachineName.ToUpper(), my_mac_address.Text, PRODUCT_ID, My.Application.Info.Version.ToString())     'Or is the current UUID expiration date invalid (i.e. possible license has not been purchased)?
        End If

        If LICENSE_STATUS = -1 Then
            p_account.Enabled = True
            p_device_information.Enabled = True
            p_device_command.Enabled = True
            p_device_status.Enabled = True

            ' A blank account gets a hint in the key box; save_xml recognises this exact text and
            ' stores an empty key instead.
            If o_account_id.Text = "" And o_license_key.Text = "" Then
                o_license_key.Text = "Enter your assigned License Key."
            End If
            ' Writes the running version as current_version, so on the next start the
            ' version-control query below does not run. The CURRENT_VERSION global is not changed,
            ' so the check below still sees the value read at startup.
            save_xml()
        Else
            p_account.Enabled = False
            p_device_information.Enabled = False
            p_device_command.Enabled = False
            p_device_status.Enabled = False
        End If

        Dim SqlConnection1 As SqlClient.SqlConnection
        Dim readData As SqlClient.SqlDataReader
        Dim cmd As SqlClient.SqlCommand
        Dim support_exp_date As Date
        Dim strSql As String

        ' Runs only after the running version changed from the one stored, and not when no version
        ' was stored yet.
        If CURRENT_VERSION <> My.Application.Info.Version.ToString And CURRENT_VERSION <> "" Then
            get_connectionstrings()
            SqlConnection1 = New SqlClient.SqlConnection(OSL_CONNECTIONSTRING)
            SqlConnection1.Open()
            strSql = "Select * from table_ixnovo_licensing_version_control where product_id = @product_id"
            cmd = New SqlClient.SqlCommand(strSql, SqlConnection1)
            cmd.Parameters.AddWithValue("@product_id", PRODUCT_ID)
            readData = cmd.ExecuteReader
            VERSION_STATUS = "CURRENT_VERSION"
            ' LICENSED_VERSION comes from the first row whose expiration_date is earlier than the
            ' support expiration date (DateDiff from support to row below 0); with no such row it
            ' keeps its prior value and is only used in Load's message.
            While readData.Read
                support_exp_date = FormatDateTime(SUPPORT_EXPIRATION_DATE, DateFormat.ShortDate)
                If CInt(DateDiff(DateInterval.Day, support_exp_date, CDate(readData("expiration_date")))) < 0 Then
                    LICENSED_VERSION = readData("licensed_version")
                    Exit While
                End If
            End While
            readData.Close()
            SqlConnection1.Close()
        End If
        ' This block sets the final VERSION_STATUS: LOWER_VERSION only when support ended before
        ' today and the stored version differs from the running one. Example: support ended 10
        ' days ago gives -10, and with a differing stored version Load then ends the program.
        support_exp_date = FormatDateTime(SUPPORT_EXPIRATION_DATE, DateFormat.ShortDate)
        If CInt(DateDiff(DateInterval.Day, Date.Now, support_exp_date)) < 0 Then
            If CURRENT_VERSION <> My.Application.Info.Version.ToString Then
                VERSION_STATUS = "LOWER_VERSION"
            Else
                VERSION_STATUS = "CURRENT_VERSION"
            End If
        Else
            VERSION_STATUS = "CURRENT_VERSION"
        End If


    End Sub

    ''' <summary>
    ''' Copies -m=, -d=, -c=, -b= and -v arguments into form fields, matching each option ignoring
    ''' case anywhere inside the argument, then decides CLI_SW from the three required values.
    ''' </summary>
    Private Sub process_args(ByRef CMD_LINE() As String)
        Dim i As Integer
        Dim data_array() As String

        data_array = {"", "", ""}
        For i = 0 To CMD_LINE.Length - 1
            If i = 0 Then
                o_exe.Text = CMD_LINE(0)
            Else
                If o_mfg_model.Text = "" Then
                    ' While no model is known, each pass rescans all arguments for -m=, so the
                    ' model is found wherever it appears.
                    For ii = 1 To CMD_LINE.Length - 1
                        If CMD_LINE(ii) <> "" Then
                            If CMD_LINE(ii).ToUpper.IndexOf("-M=") > -1 Then
                                ' Split on = keeps only the text between the first and second
                                ' equals sign: -d=a=b gives a.
                                data_array = CMD_LINE(ii).Split("=")
                                o_mfg_model.Text = data_array(1)
                                Exit For
                            End If
                        End If
                    Next ii
                End If

                If CMD_LINE(i).ToUpper.IndexOf("-D=") > -1 Then
                    data_array = CMD_LINE(i).Split("=")
                    o_device_name.Text = data_array(1)
                    ' Characters such as slashes, quotes, spaces and hyphens are removed from the
                    ' name: device Living Room-1 gives c_status_LivingRoom1.txt.
                    STATUS_FILE_NAME = "c_status_" & o_device_name.Text.Replace("\", "").Replace("/", "").Replace("|", "").Replace("#", "").Replace("-", "").Replace(Chr(34), "").Replace(" ", "").Replace("'", "").Replace("`", "") & ".txt"

                End If
                If CMD_LINE(i).ToUpper.IndexOf("-C=") > -1 Then
                    data_array = CMD_LINE(i).Split("=")
                    o_command.Text = data_array(1)
                End If
                If CMD_LINE(i).ToUpper.IndexOf("-B=") > -1 Then
                    data_array = CMD_LINE(i).Split("=")
                    o_brightness.Text = data_array(1)
                End If
                ' Each argument overwrites STATUS_SW, so only the last argument decides it;
                ' get_command_line places -v last, which turns it on.
                If CMD_LINE(i).ToUpper.IndexOf("-V") > -1 Then
                    STATUS_SW = -1
                Else
                    STATUS_SW = 0
                End If

            End If
        Next i

        ' Example: -m=EP10 -d=Lamp -c=On gives -1; leaving out -c gives 0 and the form opens
        ' instead.
        CLI_SW = -1
        If o_mfg_model.Text = "" Then
            CLI_SW = 0
        End If
        If o_device_name.Text = "" Then
            CLI_SW = 0
        End If
        If o_command.Text = "" Then
            CLI_SW = 0
        End If

    End Sub

    ''' <summary>
    ''' Runs the command named by -c, then with -v writes the matching status name to
    ''' STATUS_FILE_NAME, and without -v removes any earlier status file. When CLI_SW is -1 the
    ''' process always ends here.
    ''' </summary>
    Private Sub get_status_and_command()

        Dim command_line As String, value_operand As String, value_commands As String, value_statuses As String
        Dim status_code As Integer, status_message As Integer, temp_macaddress As Integer, device_off_time As Integer
        Dim statuses(10) As String, data_array(9) As String

        command_line = command_generator()
        If CLI_SW = -1 Then

            tplink_device_command(o_mfg_model.Text, o_access_token.Text, o_device_identification.Text, command_line, o_brightness.Text)

            If STATUS_SW = -1 Then
                o_device_status.Text = tplink_get_device_status(o_mfg_model.Text, o_kasa_id.Text, o_kasa_password.Text, o_device_identification.Text, o_uuid.Text, o_access_token.Text, status_code, device_off_time, temp_macaddress, status_message)
                get_operand_and_commands(o_mfg_make.Text, o_mfg_model.Text, "Error", value_operand, value_commands, value_statuses)
                ' value_statuses holds "~"-separated name|status entries. The first entry whose
                ' status equals the device's reply exactly gives the name passed to
                ' save_generic_file. An entry without "|" makes data_array(1) throw.
                statuses = value_statuses.Split("~")
                For i = 0 To statuses.Length - 1
                    data_array = statuses(i).Split("|")
                    If data_array(1) = o_device_status.Text Then
                        save_generic_file(data_array(0), STATUS_FILE_NAME, APPLICATION_XML_FILE_PATH, "")

                        Exit For
                    End If
                Next i
            Else
                ' Without -v no status is reported, so a file from an earlier run does not remain
                ' beside the new result.
                If IO.File.Exists(APPLICATION_XML_FILE_PATH & "\" & STATUS_FILE_NAME) Then
                    Kill(APPLICATION_XML_FILE_PATH & "\" & STATUS_FILE_NAME)
                End If
            End If
            End
        End If
    End Sub
    ''' <summary>
    ''' Finds the device_list record whose second ~ field equals the name ignoring case, copies
    ''' fields 1 to 4 (name, identification, MAC address, type) into the hidden fields and returns
    ''' the name as stored. An empty name or no match returns Nothing and leaves the fields
    ''' unchanged.
    ''' </summary>
    Private Function get_selected_device(ByVal selected_name As String)
        Dim data_array(9) As String
        Dim device_name As String

        If selected_name <> "" Then
            For i = 0 To device_list.Items.Count - 1
                data_array = device_list.Items(i).Split("~")
                If data_array(1).ToUpper = selected_name.ToUpper Then
                    device_name = data_array(1)
                    o_device_name_hold.Text = data_array(1)
                    o_device_identification.Text = data_array(2)
                    o_device_mac_address.Text = data_array(3)
                    o_device_type.Text = data_array(4)
                    Exit For
                End If
            Next
        End If
        Return device_name
    End Function

    ''' <summary>
    ''' Same expiry check as check_license, repeated so an expiry reached while the form is open
    ''' still blocks the action. A valid license refreshes the device list; the License found
    ''' messages appear only when the form was not started from arguments.
    ''' </summary>
    Private Sub b_get_device_list_Click(sender As Object, e As EventArgs) Handles b_get_device_list.Click
        Dim response As MsgBoxResult

        If LICENSE_EXPIRATION_DATE <> "" Then                                       ' Check for a valid license expiration date
            Dim exp_date As Date = FormatDateTime(LICENSE_EXPIRATION_DATE, DateFormat.ShortDate)
            Dim days_left As Integer = DateDiff(DateInterval.Day, Date.Now, exp_date)             ' Given the current date is there more than 0 days left on the license
            If (DateDiff(DateInterval.Day, Date.Now, exp_date) >= 0) Then       ' Potential license extension if the license validates
                LICENSE_STATUS = -1
            Else
                LICENSE_STATUS = validate_license_key_website(o_account_id.Text, o_license_key.Text, Environment.MachineName.ToUpper(), my_mac_address.Text, PRODUCT_ID, My.Application.Info.Version.ToString())     'Or does the current UUID expiration date need to be extended?
            End If
        Else
            LICENSE_STATUS = validate_license_key_website(o_account_id.Text, o_license_key.Text, Environment.MachineName.ToUpper(), my_mac_address.Text, PRODUCT_ID, My.Application.Info.Version.ToString())     'Or is the current UUID expiration date invalid (i.e. possible license has not been purchased)?
        End If

        If LICENSE_STATUS = -1 Then
            get_list()
            If o_device_name.Items.Count > 0 Then
                If CLI_SW = 0 Then
                    response = MsgBox("License found.", MsgBoxStyle.Information, "Status")
                End If
            Else
                If CLI_SW = 0 Then
                    response = MsgBox("License found." & vbNewLine & vbNewLine & "Device list not found.", MsgBoxStyle.Information, "Status")
                End If
            End If
            b_get_device_list.BackColor = button_background_normal
        Else
            response = MsgBox("License key invalid.", MsgBoxStyle.Information, "Status")
        End If

    End Sub

    ''' <summary>
    ''' Gets a token, keeps it in o_access_token for later commands, and refills o_device_name with
    ''' names and device_list with the full ~ records, adding to both in the same order. An empty
    ''' token leaves both lists untouched.
    ''' </summary>
    Private Sub get_list()

        Dim token As String
        Dim cfg_data(99) As String
        Dim data_array(9) As String

        token = tplink_get_token(o_kasa_id.Text, o_kasa_password.Text, o_uuid.Text)
        If token <> "" Then
            o_access_token.Text = token
            tplink_get_device_list(token, cfg_data, o_mfg_model.Text)

            o_device_name.Items.Clear()
            device_list.Items.Clear()

            ' cfg_data holds up to 100 records, and the first empty one ends the list.
            For i = 0 To cfg_data.Length - 1
                If cfg_data(i) = "" Then
                    Exit For
                End If

                data_array = cfg_data(i).Split("~")

                ' A record is kept when its seventh field occurs inside the selected model text:
                ' field HS105 matches model HS105, and an empty field matches any model.
                If o_mfg_model.Text.IndexOf(data_array(6)) > -1 Then
                    o_device_name.Items.Add(data_array(1))
                    device_list.Items.Add(cfg_data(i))
                End If
            Next i

        End If

    End Sub

    ''' <summary>
    ''' Returns the command line paired with the selected command name in o_command_list, matched
    ''' ignoring case, or an empty string when no command is selected or none matches;
    ''' b_test_command treats the empty string as an error.
    ''' </summary>
    Private Function command_generator()
        Dim command_line As String
        Dim data_array(9) As String

        command_line = ""

        For i = 0 To o_command_list.Items.Count - 1
            data_array = o_command_list.Items(i).Split("~")

            If data_array(0) <> "" And o_command.Text <> "" Then
                If data_array(0).ToUpper = o_command.Text.ToUpper Then
                    command_line = data_array(1)
                    Exit For
                End If
            End If
        Next i

        Return command_line
    End Function
    ''' <summary>
    ''' A new device invalidates brightness, command, command line and status, so they are cleared
    ''' before the hidden fields and the command lists are rebuilt for it.
    ''' </summary>
    Private Sub o_device_name_SelectedIndexChanged(sender As Object, e As EventArgs) Handles o_device_name.SelectedIndexChanged
        o_brightness.Text = ""

        o_command.Text = ""
        o_command.Items.Clear()
        o_command_line.Text = ""
        o_device_status.Text = ""
        get_selected_device(o_device_name.Text)

        get_device_commands()
        b_copy_command.Enabled = True
        b_test_command.Enabled = True
        b_get_status.Enabled = True

    End Sub
    ''' <summary>
    ''' Refills o_command with command names and o_command_list with name~command pairs taken from
    ''' value_commands for the current make and model. Any exception is swallowed, leaving whatever
    ''' had been added before it.
    ''' </summary>
    Private Sub get_device_commands()

        Dim data_array(9) As String, commands(9) As String
        Dim value_operand As String, value_commands As String, value_statuses As String
        Dim list_sw As Integer

        Try
            For i = 0 To device_list.Items.Count - 1
                data_array = device_list.Items(i).Split("~")
                ' There is no Exit For, so if device_list holds a name more than once, the last
                ' match sets the hidden fields. get_selected_device takes the first.
                If data_array(1) = o_device_name.Text Then
                    o_device_name_hold.Text = data_array(1)
                    o_device_identification.Text = data_array(2)
                    o_device_mac_address.Text = data_array(3)
                    o_device_type.Text = data_array(4)
                End If
            Next

            o_command.Items.Clear()
            o_command_list.Items.Clear()

            get_operand_and_commands(o_mfg_make.Text, o_mfg_model.Text, "Error", value_operand, value_commands, value_statuses)
            ' value_commands holds "~"-separated name|command line entries.
            commands = value_commands.Split("~")
            For i = 0 To commands.Length - 1
                data_array = commands(i).Split("|")
                ' Entries that do not split into exactly two parts are skipped, such as an empty
                ' trailing entry or one holding a second |.
                If data_array.Length <> 2 Then
                Else
                    If data_array(0) <> "" Then
                        list_sw = -1
                        If data_array(0).ToUpper = "ERROR" Then
                            list_sw = 0
                        End If
                        If data_array(0).ToUpper = "BLANK" Then
                            list_sw = 0
                        End If
                        If data_array(0).ToUpper = "Error" Then
                            list_sw = 0
                        End If
                        If list_sw = -1 Then
                            ' Every name but ERROR, BLANK, BRIGHTNESS and WATTS, in any case,
                            ' reaches the command lists. Those four end with list_sw 0 and are
                            ' skipped.
                            If data_array(0).ToUpper = "BRIGHTNESS" Then
                                list_sw = 0
                            End If
                            If data_array(0).ToUpper = "WATTS" Then
                                list_sw = 0
                            End If

                            If list_sw = -1 Then
                                o_command.Items.Add(data_array(0))          ' List the command name
                                o_command_list.Items.Add(data_array(0) & "~" & data_array(1))          ' List the command name and command line (paired)
                            End If
                        End If
                    End If

                End If
            Next

        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Builds the File and Help menus in code and wires each item to its handler; an exception
    ''' before the last step leaves the form without a menu.
    ''' </summary>
    Sub create_menu_bar()

        Dim main_menu As MainMenu = New MainMenu()
        Dim miFile As MenuItem = New MenuItem("File")
        Dim menu_file_exit As MenuItem = New MenuItem()
        Dim miHelp As MenuItem = New MenuItem("Help")
        Dim menu_help_about As MenuItem = New MenuItem()
        Dim menu_help_support As MenuItem = New MenuItem()
        Dim menu_help_update As MenuItem = New MenuItem()
        Dim menu_help_check_for_updates As MenuItem = New MenuItem()
        Dim menu_help_documentation As MenuItem = New MenuItem()

        Try
            'Set the Text property of each MenuItem.
            menu_file_exit.Text = "Exit"

            menu_help_about.Text = "About"
            menu_help_support.Text = "Email Support"
            menu_help_update.Text = "Check For Updates"
            menu_help_check_for_updates.Text = "Set Check For Updates"
            menu_help_documentation.Text = "Documentation"
            'Add Child MenuItems to each parent MenuItem.
            miFile.MenuItems.Add(menu_file_exit)
            miHelp.MenuItems.Add(menu_help_about)

            miHelp.MenuItems.Add(menu_help_support)
            miHelp.MenuItems.Add(menu_help_update)
            miHelp.MenuItems.Add(menu_help_check_for_updates)
            miHelp.MenuItems.Add(menu_help_documentation)
            'Add the MenuItems to the MainMenu.
            main_menu.MenuItems.Add(miFile)
            main_menu.MenuItems.Add(miHelp)


            ' The items are created at run time, so their Click events are attached with
            ' AddHandler, not Handles.
            AddHandler menu_file_exit.Click, AddressOf menu_file_exit_Click
            AddHandler menu_help_about.Click, AddressOf menu_help_about_Click
            AddHandler menu_help_support.Click, AddressOf menu_help_support_Click
            AddHandler menu_help_update.Click, AddressOf menu_help_update_Click
            AddHandler menu_help_check_for_updates.Click, AddressOf menu_help_check_for_updates_Click
            AddHandler menu_help_documentation.Click, AddressOf menu_help_documentation_Click
            'Set the MainMenu by assigning it to the Menu property of the form.
            Me.Menu = main_menu

        Catch ex As Exception
        End Try

    End Sub

    Private Sub menu_file_exit_Click(ByVal sender As Object, ByVal e As EventArgs)
        Try
            ' sender is read late-bound for its Text; End stops the process at once, without the
            ' form's closing events.
            Dim result As String = sender.Text
            If result = "Exit" Then
                End
            End If
        Catch ex As Exception
        End Try
    End Sub
    Private Sub menu_help_about_Click(ByVal sender As Object, ByVal e As EventArgs)
        ' about.txt must sit beside the executable; a missing file or failure to open it is
        ' swallowed by the empty Catch.
        Dim about_file As String = Application.StartupPath & "\about.txt"
        Try
            Dim about_process As New Process()
            about_process.StartInfo.FileName = about_file
            about_process.StartInfo.WindowStyle = ProcessWindowStyle.Normal
            about_process.Start()
        Catch ex As Exception
        End Try
    End Sub
    Private Sub menu_help_support_Click(ByVal sender As Object, ByVal e As EventArgs)
        Try
            ' Display the Modal Dialog Box.
            frm_get_agreement1.ShowDialog()
        Catch ex As Exception
        End Try
    End Sub
    Private Sub menu_help_update_Click(ByVal sender As Object, ByVal e As EventArgs)
        Try
            ' Opens the page in the default browser; failures are ignored.
            Process.Start("https://www.vendor.example/downloads.php")
        Catch ex As Exception
        End Try
    End Sub
    Private Sub menu_help_check_for_updates_Click(ByVal sender As Object, ByVal e As EventArgs)
        Try
            Process.Start("https://www.vendor.example/update_settings.php")
        Catch ex As Exception
        End Try
    End Sub
    Private Sub menu_help_documentation_Click(ByVal sender As Object, ByVal e As EventArgs)
        Try
            ' Display the Modal Dialog Box.
            frm_get_product_information.ShowDialog()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' After the same expiry check, always downloads a fresh common_work_file.xml over the copy
    ''' Load kept, then reloads the commands from it.
    ''' </summary>
    Private Sub b_save_device_commands_Click(sender As Object, e As EventArgs) Handles b_save_device_commands.Click
        Dim response As MsgBoxResult

        If LICENSE_EXPIRATION_DATE <> "" Then                                       ' Check for a valid license expiration date
            Dim exp_date As Date = FormatDateTime(LICENSE_EXPIRATION_DATE, DateFormat.ShortDate)
            Dim days_left As Integer = DateDiff(DateInterval.Day, Date.Now, exp_date)             ' Given the current date is there more than 0 days left on the license
            If (DateDiff(DateInterval.Day, Date.Now, exp_date) >= 0) Then       ' Potential license extension if the license validates
                LICENSE_STATUS = -1
            Else
                LICENSE_STATUS = validate_license_key_website(o_account_id.Text, o_license_key.Text, Environment.MachineName.ToUpper(), my_mac_address.Text, PRODUCT_ID, My.Application.Info.Version.ToString())     'Or does the current UUID expiration date need to be extended?
            End If
        Else
            LICENSE_STATUS = validate_license_key_website(o_account_id.Text, o_license_key.Text, Environment.MachineName.ToUpper(), my_mac_address.Text, PRODUCT_ID, My.Application.Info.Version.ToString())     'Or is the current UUID expiration date invalid (i.e. possible license has not been purchased)?
        End If

        If LICENSE_STATUS = -1 Then
            download_file(LICENSING_SITE_URL & "/common_work_file.xml", APPLICATION_XML_FILE_PATH & "\common_work_file.xml", "", "")
            read_node_commands_xml()
            response = MsgBox("Device commands have been updated.", MsgBoxStyle.Information, "Status")
        Else
            response = MsgBox("License key invalid.", MsgBoxStyle.Information, "Status")
        End If

    End Sub

    ''' <summary>
    ''' Saves only with a valid license; a successful save disables the button and restores its
    ''' color until a kasa field changes again.
    ''' </summary>
    Private Sub b_save_account_information_Click(sender As Object, e As EventArgs) Handles b_save_account_information.Click
        Dim response As MsgBoxResult

        If LICENSE_EXPIRATION_DATE <> "" Then                                       ' Check for a valid license expiration date
            Dim exp_date As Date = FormatDateTime(LICENSE_EXPIRATION_DATE, DateFormat.ShortDate)
            Dim days_left As Integer = DateDiff(DateInterval.Day, Date.Now, exp_date)             ' Given the current date is there more than 0 days left on the license
            If (DateDiff(DateInterval.Day, Date.Now, exp_date) >= 0) Then       ' Potential license extension if the license validates
                LICENSE_STATUS = -1
            Else
                LICENSE_STATUS = validate_license_key_website(o_account_id.Text, o_license_key.Text, Environment.MachineName.ToUpper(), my_mac_address.Text, PRODUCT_ID, My.Application.Info.Version.ToString())     'Or does the current UUID expiration date need to be extended?
            End If
        Else
            LICENSE_STATUS = validate_license_key_website(o_account_id.Text, o_license_key.Text, Environment.MachineName.ToUpper(), my_mac_address.Text, PRODUCT_ID, My.Application.Info.Version.ToString())     'Or is the current UUID expiration date invalid (i.e. possible license has not been purchased)?
        End If

        If LICENSE_STATUS = -1 Then
            If save_xml() Then
                MsgBox("Device information has been saved.", MsgBoxStyle.Information, "Status")
                b_save_account_information.Enabled = False
                b_save_account_information.BackColor = button_background_normal
            Else
                response = MsgBox("Device information could not be saved.", MsgBoxStyle.Critical, "Status")
            End If
        Else
            response = MsgBox("License key invalid.", MsgBoxStyle.Information, "Status")
        End If


    End Sub
    ''' <summary>
    ''' Loads every account_information element, decrypting each known child into a text box or
    ''' global; unknown children are ignored. Any exception, such as a missing file or a value that
    ''' fails to decrypt, ends the method silently, leaving later fields as they were and skipping
    ''' the uuid step.
    ''' </summary>
    Public Sub read_xml()
        Dim data_array(99) As String
        Try
            Dim xmlDoc As New Xml.XmlDocument()
            xmlDoc.Load(APPLICATION_XML_FILE_PATH & "\" & account_xml_file)

            Dim xNodeList As Xml.XmlNodeList = xmlDoc.GetElementsByTagName("account_information")
            For Each xNode As Xml.XmlNode In xNodeList
                If xNode.NodeType <> Xml.XmlNodeType.XmlDeclaration Then
                    For ii = 0 To xNode.ChildNodes.Count - 1
                        If xNode.ChildNodes.Item(ii).Name.ToString = "account_id" Then
                            o_account_id.Text = RijndaelSimple.Decrypt(xNode.ChildNodes.Item(ii).InnerText, passPhrase, saltValue, hashAlgorithm, passwordIterations, initVector, keySize)
                        End If
                        If xNode.ChildNodes.Item(ii).Name.ToString = "license_key" Then
                            o_license_key.Text = RijndaelSimple.Decrypt(xNode.ChildNodes.Item(ii).InnerText, passPhrase, saltValue, hashAlgorithm, passwordIterations, initVector, keySize)
                        End If
                        If xNode.ChildNodes.Item(ii).Name.ToString = "uuid" Then
                            o_uuid.Text = RijndaelSimple.Decrypt(xNode.ChildNodes.Item(ii).InnerText, passPhrase, saltValue, hashAlgorithm, passwordIterations, initVector, keySize)
                        End If
                        If xNode.ChildNodes.Item(ii).Name.ToString = "kasa_id" Then
                            o_kasa_id.Text = RijndaelSimple.Decrypt(xNode.ChildNodes.Item(ii).InnerText, passPhrase, saltValue, hashAlgorithm, passwordIterations, initVector, keySize)
                        End If
                        If xNode.ChildNodes.Item(ii).Name.ToString = "kasa_password" Then
                            o_kasa_password.Text = RijndaelSimple.Decrypt(xNode.ChildNodes.Item(ii).InnerText, passPhrase, saltValue, hashAlgorithm, passwordIterations, initVector, keySize)
                        End If
                        If xNode.ChildNodes.Item(ii).Name.ToString = "license_expiration_date" Then
                            LICENSE_EXPIRATION_DATE = RijndaelSimple.Decrypt(xNode.ChildNodes.Item(ii).InnerText, passPhrase, saltValue, hashAlgorithm, passwordIterations, initVector, keySize)
                        End If
                        If xNode.ChildNodes.Item(ii).Name.ToString = "support_expiration_date" Then
                            SUPPORT_EXPIRATION_DATE = RijndaelSimple.Decrypt(xNode.ChildNodes.Item(ii).InnerText, passPhrase, saltValue, hashAlgorithm, passwordIterations, initVector, keySize)
                        End If
                        If xNode.ChildNodes.Item(ii).Name.ToString = "current_version" Then
                            CURRENT_VERSION = RijndaelSimple.Decrypt(xNode.ChildNodes.Item(ii).InnerText, passPhrase, saltValue, hashAlgorithm, passwordIterations, initVector, keySize)
                        End If
                    Next ii
                End If
            Next
            ' A blank uuid is fetched from the licensing site; it is kept only in the text box
            ' until save_xml writes it, which check_license does on a valid license.
            If o_uuid.Text = "" Then
                o_uuid.Text = get_page_value(LICENSING_SITE_URL & "/get_uuid.php", "", "", 0, "GET")
            End If

        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Rewrites the whole account file from the form and the globals. current_version always gets
    ''' the running version. Returns False when the file could not be written.
    ''' </summary>
    Public Function save_xml() As Boolean
        Try
            Dim wFilename As String = account_xml_file
            ' With Nothing as encoding XmlTextWriter writes UTF-8 and omits the encoding
            ' attribute; the file is replaced whole.
            Dim writer As New Xml.XmlTextWriter(APPLICATION_XML_FILE_PATH & "\" & wFilename, Nothing)
            writer.Indentation = 2
            writer.Formatting = Xml.Formatting.Indented
            'Write the root element.
            writer.WriteStartDocument()
            writer.WriteStartElement("data_collection")
            writer.WriteStartElement("account_information")

            writer.WriteElementString("account_id", RijndaelSimple.Encrypt(o_account_id.Text, passPhrase, saltValue, hashAlgorithm, passwordIterations, initVector, keySize))
            ' The hint text set by check_license is never stored as a key.
            If o_license_key.Text <> "Enter your assigned License Key." Then
                writer.WriteElementString("license_key", RijndaelSimple.Encrypt(o_license_key.Text, passPhrase, saltValue, hashAlgorithm, passwordIterations, initVector, keySize))
            Else
                writer.WriteElementString("license_key", RijndaelSimple.Encrypt("", passPhrase, saltValue, hashAlgorithm, passwordIterations, initVector, keySize))
            End If

            writer.WriteElementString("uuid", RijndaelSimple.Encrypt(o_uuid.Text, passPhrase, saltValue, hashAlgorithm, passwordIterations, initVector, keySize))
            writer.WriteElementString("kasa_id", RijndaelSimple.Encrypt(o_kasa_id.Text, passPhrase, saltValue, hashAlgorithm, passwordIterations, initVector, keySize))
            writer.WriteElementString("kasa_password", RijndaelSimple.Encrypt(o_kasa_password.Text, passPhrase, saltValue, hashAlgorithm, passwordIterations, initVector, keySize))
            writer.WriteElementString("license_expiration_date", RijndaelSimple.Encrypt(LICENSE_EXPIRATION_DATE, passPhrase, saltValue, hashAlgorithm, passwordIterations, initVector, keySize))
            writer.WriteElementString("support_expiration_date", RijndaelSimple.Encrypt(SUPPORT_EXPIRATION_DATE, passPhrase, saltValue, hashAlgorithm, passwordIterations, initVector, keySize))
            writer.WriteElementString("current_version", RijndaelSimple.Encrypt(My.Application.Info.Version.ToString(), passPhrase, saltValue, hashAlgorithm, passwordIterations, initVector, keySize))

            writer.WriteEndElement()
            writer.WriteEndElement()
            writer.WriteEndDocument()
            'Close the XmlTextWriter.
            writer.Close()
            Return True

        Catch ex As Exception
            ' The caller sees False and shows its own message; the half-second pause delays that
            ' return.
            log("", "Unable to save the top level XML file.")
            Threading.Thread.Sleep(500)         'Sleep for 1/2 a second
            Return False
        End Try

    End Function
    ''' <summary>
    ''' Any change, including the one read_xml makes at startup, marks the account as unsaved.
    ''' </summary>
    Private Sub o_kasa_id_TextChanged(sender As Object, e As EventArgs) Handles o_kasa_id.TextChanged
        b_save_account_information.Enabled = True
        b_save_account_information.BackColor = button_background_updated

    End Sub
    Private Sub o_kasa_password_TextChanged(sender As Object, e As EventArgs) Handles o_kasa_password.TextChanged
        b_save_account_information.Enabled = True
        b_save_account_information.BackColor = button_background_updated

    End Sub

    ''' <summary>
    ''' Writes a data_collection root holding an empty account_information element only when Dir
    ''' finds no such file, so an existing account file is never overwritten; read_xml then finds
    ''' the element with no children. Failures are swallowed.
    ''' </summary>
    Public Sub create_initial_xml()
        Dim wFilename As String
        wFilename = account_xml_file
        Try
            If FileSystem.Dir(APPLICATION_XML_FILE_PATH & "\" & wFilename, FileAttribute.Normal) = "" Then
                Dim writer As New Xml.XmlTextWriter(APPLICATION_XML_FILE_PATH & "\" & wFilename, Nothing)
                writer.Indentation = 2
                writer.Formatting = Xml.Formatting.Indented
                'Write the root element.
                writer.WriteStartDocument()
                writer.WriteStartElement("data_collection")

                writer.WriteStartElement("account_information")
                writer.WriteEndElement()

                writer.WriteEndDocument()
                'Close the XmlTextWriter.
                writer.Close()
            End If

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Picking a command clears the old line and status before rebuilding; typing in the box calls
    ''' get_command_line without clearing, so a partial entry keeps the last valid line.
    ''' </summary>
    Private Sub o_command_SelectedIndexChanged(sender As Object, e As EventArgs) Handles o_command.SelectedIndexChanged
        o_command_line.Text = ""
        o_device_status.Text = ""
        get_command_line()
    End Sub

    Private Sub o_command_TextChanged(sender As Object, e As EventArgs) Handles o_command.TextChanged
        get_command_line()

    End Sub
    ''' <summary>
    ''' Builds the line for scheduled use. Example: model EP10, device Lamp, command On and
    ''' brightness 50 give "c:\tools\app.exe" "-m=EP10" "-d=Lamp" "-c=On" "-b=50" "-v", with the path in
    ''' lower case. The line is rebuilt only when the command text matches an item; otherwise the
    ''' previous text stays.
    ''' </summary>
    Private Sub get_command_line()
        Dim exe_path As String
        Dim brightness_argument As String

        exe_path = ""
        If o_command.Text <> "" Then
            For i = 0 To o_command.Items.Count - 1
                If o_command.Items(i) <> "" Then
                    If o_command.Items(i).ToString.ToUpper = o_command.Text.ToUpper Then
                        exe_path = Chr(34) & Process.GetCurrentProcess().MainModule.FileName.ToLower & Chr(34)
                        If o_brightness.Text <> "" Then
                            brightness_argument = " " & Chr(34) & "-b=" + o_brightness.Text + Chr(34)
                        Else
                            brightness_argument = ""
                        End If
                        ' -v is placed last, and process_args lets the last argument set
                        ' STATUS_SW, so a run of this line writes the status file.
                        o_command_line.Text = exe_path & " " & Chr(34) & "-m=" + o_mfg_model.Text + Chr(34) & " " & Chr(34) & "-d=" + o_device_name.Text + Chr(34) & " " & Chr(34) & "-c=" + o_command.Text + Chr(34) & brightness_argument & " " & Chr(34) & "-v" + Chr(34)
                    End If
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Needs a built command line first, then the same expiry check; only a valid license puts the
    ''' line on the clipboard.
    ''' </summary>
    Private Sub b_copy_command_Click(sender As Object, e As EventArgs) Handles b_copy_command.Click
        Dim response As MsgBoxResult

        If o_command_line.Text <> "" Then
            If LICENSE_EXPIRATION_DATE <> "" Then                                       ' Check for a valid license expiration date
                Dim exp_date As Date = FormatDateTime(LICENSE_EXPIRATION_DATE, DateFormat.ShortDate)
                Dim days_left As Integer = DateDiff(DateInterval.Day, Date.Now, exp_date)             ' Given the current date is there more than 0 days left on the license
                If (DateDiff(DateInterval.Day, Date.Now, exp_date) >= 0) Then       ' Potential license extension if the license validates
                    LICENSE_STATUS = -1
                Else
                    LICENSE_STATUS = validate_license_key_website(o_account_id.Text, o_license_key.Text, Environment.MachineName.ToUpper(), my_mac_address.Text, PRODUCT_ID, My.Application.Info.Version.ToString())     'Or does the current UUID expiration date need to be extended?
                End If
            Else
                LICENSE_STATUS = validate_license_key_website(o_account_id.Text, o_license_key.Text, Environment.MachineName.ToUpper(), my_mac_address.Text, PRODUCT_ID, My.Application.Info.Version.ToString())     'Or is the current UUID expiration date invalid (i.e. possible license has not been purchased)?
            End If

            If LICENSE_STATUS = -1 Then
                Clipboard.SetText(o_command_line.Text)
                MsgBox("Command line has been copied to the clipboard.", MsgBoxStyle.Information, "Status")
                Exit Sub
            Else
                MsgBox("License key invalid.", MsgBoxStyle.Information, "Status")
            End If
        Else
            response = MsgBox("No command has been selected.", MsgBoxStyle.Information, "Status")
        End If


    End Sub

    ''' <summary>
    ''' A new model invalidates every device-level field, so they are cleared, the brightness
    ''' control is set for the model, and the device list is fetched at once under a wait cursor.
    ''' </summary>
    Private Sub o_mfg_model_SelectedIndexChanged(sender As Object, e As EventArgs) Handles o_mfg_model.SelectedIndexChanged
        Cursor = Cursors.WaitCursor
        b_get_device_list.BackColor = button_background_updated
        o_device_name.Text = ""
        o_device_name.Items.Clear()
        o_brightness.Text = ""
        o_command.Text = ""
        o_command.Items.Clear()
        o_command_line.Text = ""
        o_device_status.Text = ""

        Select Case o_mfg_model.Text
            Case "EP10"
                l_brightness.Enabled = True
                o_brightness.Enabled = True
                o_brightness.Text = ""
                ' The levels 1 to 100 are added once; later EP10 selections reuse them.
                If o_brightness.Items.Count = 0 Then
                    For level = 1 To 100
                        o_brightness.Items.Add(level)
                    Next level
                End If
            ' These models take no brightness; any other model leaves the brightness control as an
            ' earlier case left it.
            Case "HS103", "HS100", "HS105"
                l_brightness.Enabled = False
                o_brightness.Enabled = False
                o_brightness.Text = ""
        End Select

        get_list()
        b_get_device_list.Enabled = True
        b_get_device_list.BackColor = button_background_normal
        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Reads the device status with the same expiry check first, mapping the raw reply to a status
    ''' name from value_statuses.
    ''' </summary>
    Private Sub b_get_status_Click(sender As Object, e As EventArgs) Handles b_get_status.Click
        Dim statuses(9) As String, data_array(9) As String
        Dim value_operand As String, value_commands As String, value_statuses As String
        Dim status_code As Integer, status_message As Integer, temp_macaddress As Integer, device_off_time As Integer
        Dim current_token As String

        If LICENSE_EXPIRATION_DATE <> "" Then                                       ' Check for a valid license expiration date
            Dim exp_date As Date = FormatDateTime(LICENSE_EXPIRATION_DATE, DateFormat.ShortDate)
            Dim days_left As Integer = DateDiff(DateInterval.Day, Date.Now, exp_date)             ' Given the current date is there more than 0 days left on the license
            If (DateDiff(DateInterval.Day, Date.Now, exp_date) >= 0) Then       ' Potential license extension if the license validates
                LICENSE_STATUS = -1
            Else
                LICENSE_STATUS = validate_license_key_website(o_account_id.Text, o_license_key.Text, Environment.MachineName.ToUpper(), my_mac_address.Text, PRODUCT_ID, My.Application.Info.Version.ToString())     'Or does the current UUID expiration date need to be extended?
            End If
        Else
            LICENSE_STATUS = validate_license_key_website(o_account_id.Text, o_license_key.Text, Environment.MachineName.ToUpper(), my_mac_address.Text, PRODUCT_ID, My.Application.Info.Version.ToString())     'Or is the current UUID expiration date invalid (i.e. possible license has not been purchased)?
        End If

        If LICENSE_STATUS = -1 Then
            Try
                ' A fresh token is requested for this call only; unlike get_list it is not kept in
                ' o_access_token.
                current_token = tplink_get_token(o_kasa_id.Text, o_kasa_password.Text, o_uuid.Text)
                o_device_status.Text = tplink_get_device_status(o_mfg_model.Text, o_kasa_id.Text, o_kasa_password.Text, o_device_identification.Text, o_uuid.Text, current_token, status_code, device_off_time, temp_macaddress, status_message)
                get_operand_and_commands(o_mfg_make.Text, o_mfg_model.Text, "Error", value_operand, value_commands, value_statuses)
                statuses = value_statuses.Split("~")
                ' There is no Exit For, and each entry is tested against the current text, which
                ' changes after a match: with entries On|1~Off|0 a reply of 1 becomes On, and
                ' Off's 0 no longer matches it.
                For i = 0 To statuses.Length - 1
                    data_array = statuses(i).Split("|")
                    If data_array(1) = o_device_status.Text Then
                        o_device_status.Text = data_array(0)
                    End If
                Next i
            Catch ex As Exception
                ' Any failure, including a status entry without |, shows Unknown.
                o_device_status.Text = "Unknown"
            End Try
        Else
            MsgBox("License key invalid.", MsgBoxStyle.Critical, "Status")
        End If

    End Sub

    ''' <summary>
    ''' Sends the selected command with the token kept by get_list, then reads the status and maps
    ''' it to a name ignoring case. Exceptions from these calls are not caught here.
    ''' </summary>
    Private Sub b_test_command_Click(sender As Object, e As EventArgs) Handles b_test_command.Click
        Dim command_line As String
        Dim statuses(9) As String, data_array(2) As String
        Dim value_operand As String, value_commands As String, value_statuses As String
        Dim status_code As Integer, status_message As Integer, temp_macaddress As Integer, device_off_time As Integer
        Dim response As MsgBoxResult

        If LICENSE_EXPIRATION_DATE <> "" Then                                       ' Check for a valid license expiration date
            Dim exp_date As Date = FormatDateTime(LICENSE_EXPIRATION_DATE, DateFormat.ShortDate)
            Dim days_left As Integer = DateDiff(DateInterval.Day, Date.Now, exp_date)             ' Given the current date is there more than 0 days left on the license
            If (DateDiff(DateInterval.Day, Date.Now, exp_date) >= 0) Then       ' Potential license extension if the license validates
                LICENSE_STATUS = -1
            Else
                LICENSE_STATUS = validate_license_key_website(o_account_id.Text, o_license_key.Text, Environment.MachineName.ToUpper(), my_mac_address.Text, PRODUCT_ID, My.Application.Info.Version.ToString())     'Or does the current UUID expiration date need to be extended?
            End If
        Else
            LICENSE_STATUS = validate_license_key_website(o_account_id.Text, o_license_key.Text, Environment.MachineName.ToUpper(), my_mac_address.Text, PRODUCT_ID, My.Application.Info.Version.ToString())     'Or is the current UUID expiration date invalid (i.e. possible license has not been purchased)?
        End If

        If LICENSE_STATUS = -1 Then
            command_line = command_generator()
            o_device_status.Text = ""
            ' An empty line means the command name had no pair in o_command_list, so nothing is
            ' sent.
            If command_line <> "" Then
                tplink_device_command(o_mfg_model.Text, o_access_token.Text, o_device_identification.Text, command_line, o_brightness.Text)

                o_device_status.Text = tplink_get_device_status(o_mfg_model.Text, o_kasa_id.Text, o_kasa_password.Text, o_device_identification.Text, o_uuid.Text, o_access_token.Text, status_code, device_off_time, temp_macaddress, status_message)
                get_operand_and_commands(o_mfg_make.Text, o_mfg_model.Text, "Error", value_operand, value_commands, value_statuses)
                statuses = value_statuses.Split("~")
                For i = 0 To statuses.Length - 1
                    data_array = statuses(i).Split("|")
                    If data_array(1) <> "" And o_device_status.Text <> "" Then
                        If data_array(1).ToUpper = o_device_status.Text.ToUpper Then
                            o_device_status.Text = data_array(0)
                        End If
                    End If
                Next i

                response = MsgBox("Command has been executed.", MsgBoxStyle.Information, "Status")
                Exit Sub
            Else
                response = MsgBox("Device command execute error.", MsgBoxStyle.Information, "Status")
            End If
        Else
            response = MsgBox("License key invalid.", MsgBoxStyle.Critical, "Status")
        End If

    End Sub

    ''' <summary>
    ''' A new brightness rebuilds the line so its -b argument carries the new level.
    ''' </summary>
    Private Sub o_brightness_SelectedIndexChanged(sender As Object, e As EventArgs) Handles o_brightness.SelectedIndexChanged
        o_command_line.Text = ""
        o_device_status.Text = ""
        get_command_line()
    End Sub
End Class
