<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_Main
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing Then
                If components IsNot Nothing Then
                    components.Dispose()
                End If
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_Main))
        Me.l_device_name = New System.Windows.Forms.Label()
        Me.b_get_device_list = New System.Windows.Forms.Button()
        Me.b_test_command = New System.Windows.Forms.Button()
        Me.o_kasa_password = New System.Windows.Forms.TextBox()
        Me.l_ip_password = New System.Windows.Forms.Label()
        Me.o_device_name = New System.Windows.Forms.ComboBox()
        Me.o_kasa_id = New System.Windows.Forms.TextBox()
        Me.l_ip_userid = New System.Windows.Forms.Label()
        Me.o_mfg_model = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.device_list = New System.Windows.Forms.ListBox()
        Me.o_access_token = New System.Windows.Forms.TextBox()
        Me.o_device_name_hold = New System.Windows.Forms.TextBox()
        Me.o_device_identification = New System.Windows.Forms.TextBox()
        Me.o_device_mac_address = New System.Windows.Forms.TextBox()
        Me.o_device_type = New System.Windows.Forms.TextBox()
        Me.l_device_manufacturer = New System.Windows.Forms.Label()
        Me.o_mfg_make = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.o_command = New System.Windows.Forms.ComboBox()
        Me.o_command_list = New System.Windows.Forms.ListBox()
        Me.b_save_account_information = New System.Windows.Forms.Button()
        Me.b_save_device_commands = New System.Windows.Forms.Button()
        Me.o_uuid = New System.Windows.Forms.TextBox()
        Me.o_license_key = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.o_device_status = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.o_command_line = New System.Windows.Forms.TextBox()
        Me.b_copy_command = New System.Windows.Forms.Button()
        Me.p_account = New System.Windows.Forms.Panel()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.p_device_information = New System.Windows.Forms.Panel()
        Me.o_brightness = New System.Windows.Forms.ComboBox()
        Me.l_brightness = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.p_device_command = New System.Windows.Forms.Panel()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.p_device_status = New System.Windows.Forms.Panel()
        Me.b_get_status = New System.Windows.Forms.Button()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.l_key_invalid = New System.Windows.Forms.Label()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.l_invalid_computer = New System.Windows.Forms.Label()
        Me.l_key_expired = New System.Windows.Forms.Label()
        Me.l_key_valid = New System.Windows.Forms.Label()
        Me.o_account_id = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.o_exe = New System.Windows.Forms.TextBox()
        Me.my_mac_address = New System.Windows.Forms.TextBox()
        Me.p_account.SuspendLayout()
        Me.p_device_information.SuspendLayout()
        Me.p_device_command.SuspendLayout()
        Me.p_device_status.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.SuspendLayout()
        '
        'l_device_name
        '
        Me.l_device_name.Font = New System.Drawing.Font("Consolas", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.l_device_name.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.l_device_name.Location = New System.Drawing.Point(16, 91)
        Me.l_device_name.Name = "l_device_name"
        Me.l_device_name.Size = New System.Drawing.Size(169, 18)
        Me.l_device_name.TabIndex = 2147
        Me.l_device_name.Text = "Device Name:"
        Me.l_device_name.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'b_get_device_list
        '
        Me.b_get_device_list.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.b_get_device_list.Font = New System.Drawing.Font("Consolas", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.b_get_device_list.ForeColor = System.Drawing.Color.White
        Me.b_get_device_list.Location = New System.Drawing.Point(674, 91)
        Me.b_get_device_list.Name = "b_get_device_list"
        Me.b_get_device_list.Size = New System.Drawing.Size(148, 61)
        Me.b_get_device_list.TabIndex = 2157
        Me.b_get_device_list.Text = "Get Device List"
        Me.b_get_device_list.UseVisualStyleBackColor = False
        '
        'b_test_command
        '
        Me.b_test_command.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.b_test_command.Font = New System.Drawing.Font("Consolas", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.b_test_command.ForeColor = System.Drawing.Color.White
        Me.b_test_command.Location = New System.Drawing.Point(674, 75)
        Me.b_test_command.Name = "b_test_command"
        Me.b_test_command.Size = New System.Drawing.Size(148, 61)
        Me.b_test_command.TabIndex = 2167
        Me.b_test_command.Text = "Execute Command"
        Me.b_test_command.UseVisualStyleBackColor = False
        '
        'o_kasa_password
        '
        Me.o_kasa_password.Font = New System.Drawing.Font("Consolas", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.o_kasa_password.Location = New System.Drawing.Point(189, 62)
        Me.o_kasa_password.MaxLength = 100
        Me.o_kasa_password.Name = "o_kasa_password"
        Me.o_kasa_password.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.o_kasa_password.Size = New System.Drawing.Size(211, 26)
        Me.o_kasa_password.TabIndex = 2156
        '
        'l_ip_password
        '
        Me.l_ip_password.Font = New System.Drawing.Font("Consolas", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.l_ip_password.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.l_ip_password.Location = New System.Drawing.Point(16, 62)
        Me.l_ip_password.Name = "l_ip_password"
        Me.l_ip_password.Size = New System.Drawing.Size(169, 18)
        Me.l_ip_password.TabIndex = 2153
        Me.l_ip_password.Text = "Kasa Password:"
        Me.l_ip_password.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'o_device_name
        '
        Me.o_device_name.Font = New System.Drawing.Font("Consolas", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.o_device_name.FormattingEnabled = True
        Me.o_device_name.ItemHeight = 20
        Me.o_device_name.Location = New System.Drawing.Point(189, 91)
        Me.o_device_name.MaxLength = 25
        Me.o_device_name.Name = "o_device_name"
        Me.o_device_name.Size = New System.Drawing.Size(324, 28)
        Me.o_device_name.Sorted = True
        Me.o_device_name.TabIndex = 2159
        '
        'o_kasa_id
        '
        Me.o_kasa_id.Font = New System.Drawing.Font("Consolas", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.o_kasa_id.Location = New System.Drawing.Point(189, 28)
        Me.o_kasa_id.MaxLength = 100
        Me.o_kasa_id.Name = "o_kasa_id"
        Me.o_kasa_id.Size = New System.Drawing.Size(335, 26)
        Me.o_kasa_id.TabIndex = 2155
        '
        'l_ip_userid
        '
        Me.l_ip_userid.Font = New System.Drawing.Font("Consolas", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.l_ip_userid.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.l_ip_userid.Location = New System.Drawing.Point(16, 28)
        Me.l_ip_userid.Name = "l_ip_userid"
        Me.l_ip_userid.Size = New System.Drawing.Size(169, 18)
        Me.l_ip_userid.TabIndex = 2152
        Me.l_ip_userid.Text = "Kasa User ID:"
        Me.l_ip_userid.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'o_mfg_model
        '
        Me.o_mfg_model.Font = New System.Drawing.Font("Consolas", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.o_mfg_model.FormattingEnabled = True
        Me.o_mfg_model.ItemHeight = 20
        Me.o_mfg_model.Items.AddRange(New Object() {"HS100", "HS103", "HS105", "EP10"})
        Me.o_mfg_model.Location = New System.Drawing.Point(189, 57)
        Me.o_mfg_model.Name = "o_mfg_model"
        Me.o_mfg_model.Size = New System.Drawing.Size(325, 28)
        Me.o_mfg_model.Sorted = True
        Me.o_mfg_model.TabIndex = 2174
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Consolas", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label1.Location = New System.Drawing.Point(16, 57)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(169, 18)
        Me.Label1.TabIndex = 2173
        Me.Label1.Text = "Model:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'device_list
        '
        Me.device_list.FormattingEnabled = True
        Me.device_list.Location = New System.Drawing.Point(1022, 166)
        Me.device_list.Name = "device_list"
        Me.device_list.Size = New System.Drawing.Size(120, 95)
        Me.device_list.TabIndex = 2175
        '
        'o_access_token
        '
        Me.o_access_token.Font = New System.Drawing.Font("Consolas", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.o_access_token.Location = New System.Drawing.Point(1148, 122)
        Me.o_access_token.MaxLength = 100
        Me.o_access_token.Name = "o_access_token"
        Me.o_access_token.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.o_access_token.Size = New System.Drawing.Size(167, 26)
        Me.o_access_token.TabIndex = 2176
        '
        'o_device_name_hold
        '
        Me.o_device_name_hold.Font = New System.Drawing.Font("Consolas", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.o_device_name_hold.Location = New System.Drawing.Point(1148, 90)
        Me.o_device_name_hold.MaxLength = 100
        Me.o_device_name_hold.Name = "o_device_name_hold"
        Me.o_device_name_hold.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.o_device_name_hold.Size = New System.Drawing.Size(167, 26)
        Me.o_device_name_hold.TabIndex = 2177
        '
        'o_device_identification
        '
        Me.o_device_identification.Font = New System.Drawing.Font("Consolas", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.o_device_identification.Location = New System.Drawing.Point(1148, 58)
        Me.o_device_identification.MaxLength = 100
        Me.o_device_identification.Name = "o_device_identification"
        Me.o_device_identification.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.o_device_identification.Size = New System.Drawing.Size(167, 26)
        Me.o_device_identification.TabIndex = 2178
        '
        'o_device_mac_address
        '
        Me.o_device_mac_address.Font = New System.Drawing.Font("Consolas", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.o_device_mac_address.Location = New System.Drawing.Point(1148, 26)
        Me.o_device_mac_address.MaxLength = 100
        Me.o_device_mac_address.Name = "o_device_mac_address"
        Me.o_device_mac_address.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.o_device_mac_address.Size = New System.Drawing.Size(167, 26)
        Me.o_device_mac_address.TabIndex = 2179
        '
        'o_device_type
        '
        Me.o_device_type.Font = New System.Drawing.Font("Consolas", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.o_device_type.Location = New System.Drawing.Point(969, 120)
        Me.o_device_type.MaxLength = 100
        Me.o_device_type.Name = "o_device_type"
        Me.o_device_type.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.o_device_type.Size = New System.Drawing.Size(167, 26)
        Me.o_device_type.TabIndex = 2180
        '
        'l_device_manufacturer
        '
        Me.l_device_manufacturer.Font = New System.Drawing.Font("Consolas", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.l_device_manufacturer.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.l_device_manufacturer.Location = New System.Drawing.Point(16, 24)
        Me.l_device_manufacturer.Name = "l_device_manufacturer"
        Me.l_device_manufacturer.Size = New System.Drawing.Size(169, 18)
        Me.l_device_manufacturer.TabIndex = 2181
        Me.l_device_manufacturer.Text = "Manufacturer:"
        Me.l_device_manufacturer.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'o_mfg_make
        '
        Me.o_mfg_make.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.o_mfg_make.Font = New System.Drawing.Font("Consolas", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.o_mfg_make.Location = New System.Drawing.Point(189, 24)
        Me.o_mfg_make.MaxLength = 100
        Me.o_mfg_make.Multiline = True
        Me.o_mfg_make.Name = "o_mfg_make"
        Me.o_mfg_make.ReadOnly = True
        Me.o_mfg_make.Size = New System.Drawing.Size(325, 28)
        Me.o_mfg_make.TabIndex = 2182
        Me.o_mfg_make.Text = "TPLink"
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Consolas", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label2.Location = New System.Drawing.Point(16, 125)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(169, 18)
        Me.Label2.TabIndex = 2183
        Me.Label2.Text = "Device Command:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'o_command
        '
        Me.o_command.Font = New System.Drawing.Font("Consolas", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.o_command.FormattingEnabled = True
        Me.o_command.ItemHeight = 20
        Me.o_command.Location = New System.Drawing.Point(189, 125)
        Me.o_command.MaxLength = 25
        Me.o_command.Name = "o_command"
        Me.o_command.Size = New System.Drawing.Size(266, 28)
        Me.o_command.Sorted = True
        Me.o_command.TabIndex = 2184
        '
        'o_command_list
        '
        Me.o_command_list.FormattingEnabled = True
        Me.o_command_list.Location = New System.Drawing.Point(1148, 166)
        Me.o_command_list.Name = "o_command_list"
        Me.o_command_list.Size = New System.Drawing.Size(120, 95)
        Me.o_command_list.TabIndex = 2185
        '
        'b_save_account_information
        '
        Me.b_save_account_information.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.b_save_account_information.Font = New System.Drawing.Font("Consolas", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.b_save_account_information.ForeColor = System.Drawing.Color.White
        Me.b_save_account_information.Location = New System.Drawing.Point(674, 17)
        Me.b_save_account_information.Name = "b_save_account_information"
        Me.b_save_account_information.Size = New System.Drawing.Size(148, 58)
        Me.b_save_account_information.TabIndex = 2186
        Me.b_save_account_information.Text = "Save Account Info"
        Me.b_save_account_information.UseVisualStyleBackColor = False
        '
        'b_save_device_commands
        '
        Me.b_save_device_commands.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.b_save_device_commands.Font = New System.Drawing.Font("Consolas", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.b_save_device_commands.ForeColor = System.Drawing.Color.White
        Me.b_save_device_commands.Location = New System.Drawing.Point(674, 24)
        Me.b_save_device_commands.Name = "b_save_device_commands"
        Me.b_save_device_commands.Size = New System.Drawing.Size(148, 58)
        Me.b_save_device_commands.TabIndex = 2187
        Me.b_save_device_commands.Text = "Get Commands"
        Me.b_save_device_commands.UseVisualStyleBackColor = False
        '
        'o_uuid
        '
        Me.o_uuid.Font = New System.Drawing.Font("Consolas", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.o_uuid.Location = New System.Drawing.Point(969, 88)
        Me.o_uuid.MaxLength = 100
        Me.o_uuid.Name = "o_uuid"
        Me.o_uuid.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.o_uuid.Size = New System.Drawing.Size(167, 26)
        Me.o_uuid.TabIndex = 2188
        '
        'o_license_key
        '
        Me.o_license_key.Font = New System.Drawing.Font("Consolas", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.o_license_key.Location = New System.Drawing.Point(178, 60)
        Me.o_license_key.MaxLength = 15
        Me.o_license_key.Name = "o_license_key"
        Me.o_license_key.Size = New System.Drawing.Size(154, 26)
        Me.o_license_key.TabIndex = 2189
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Consolas", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label3.Location = New System.Drawing.Point(5, 56)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(169, 30)
        Me.Label3.TabIndex = 2190
        Me.Label3.Text = "Enter License Key:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Consolas", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label4.Location = New System.Drawing.Point(16, 29)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(169, 18)
        Me.Label4.TabIndex = 2192
        Me.Label4.Text = "Apply Status:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'o_device_status
        '
        Me.o_device_status.Font = New System.Drawing.Font("Consolas", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.o_device_status.Location = New System.Drawing.Point(189, 25)
        Me.o_device_status.MaxLength = 15
        Me.o_device_status.Name = "o_device_status"
        Me.o_device_status.ReadOnly = True
        Me.o_device_status.Size = New System.Drawing.Size(354, 26)
        Me.o_device_status.TabIndex = 2191
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Consolas", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label5.Location = New System.Drawing.Point(16, 59)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(169, 31)
        Me.Label5.TabIndex = 2194
        Me.Label5.Text = "Command Line:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'o_command_line
        '
        Me.o_command_line.Font = New System.Drawing.Font("Consolas", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.o_command_line.Location = New System.Drawing.Point(189, 64)
        Me.o_command_line.MaxLength = 15
        Me.o_command_line.Name = "o_command_line"
        Me.o_command_line.ReadOnly = True
        Me.o_command_line.Size = New System.Drawing.Size(466, 26)
        Me.o_command_line.TabIndex = 2193
        '
        'b_copy_command
        '
        Me.b_copy_command.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.b_copy_command.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.b_copy_command.Font = New System.Drawing.Font("Consolas", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.b_copy_command.ForeColor = System.Drawing.Color.White
        Me.b_copy_command.Location = New System.Drawing.Point(674, 8)
        Me.b_copy_command.Name = "b_copy_command"
        Me.b_copy_command.Size = New System.Drawing.Size(148, 61)
        Me.b_copy_command.TabIndex = 2195
        Me.b_copy_command.Text = "Copy Command Line"
        Me.b_copy_command.UseVisualStyleBackColor = False
        '
        'p_account
        '
        Me.p_account.BackColor = System.Drawing.Color.LightGreen
        Me.p_account.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.p_account.Controls.Add(Me.Label6)
        Me.p_account.Controls.Add(Me.o_kasa_id)
        Me.p_account.Controls.Add(Me.l_ip_userid)
        Me.p_account.Controls.Add(Me.l_ip_password)
        Me.p_account.Controls.Add(Me.o_kasa_password)
        Me.p_account.Controls.Add(Me.b_save_account_information)
        Me.p_account.Location = New System.Drawing.Point(12, 12)
        Me.p_account.Name = "p_account"
        Me.p_account.Size = New System.Drawing.Size(832, 99)
        Me.p_account.TabIndex = 2196
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Consolas", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label6.Location = New System.Drawing.Point(0, 1)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(175, 18)
        Me.Label6.TabIndex = 2191
        Me.Label6.Text = "Account"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'p_device_information
        '
        Me.p_device_information.BackColor = System.Drawing.Color.LightGreen
        Me.p_device_information.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.p_device_information.Controls.Add(Me.o_brightness)
        Me.p_device_information.Controls.Add(Me.l_brightness)
        Me.p_device_information.Controls.Add(Me.Label7)
        Me.p_device_information.Controls.Add(Me.o_mfg_model)
        Me.p_device_information.Controls.Add(Me.b_get_device_list)
        Me.p_device_information.Controls.Add(Me.Label1)
        Me.p_device_information.Controls.Add(Me.o_mfg_make)
        Me.p_device_information.Controls.Add(Me.l_device_manufacturer)
        Me.p_device_information.Controls.Add(Me.b_save_device_commands)
        Me.p_device_information.Controls.Add(Me.o_device_name)
        Me.p_device_information.Controls.Add(Me.l_device_name)
        Me.p_device_information.Controls.Add(Me.o_command)
        Me.p_device_information.Controls.Add(Me.Label2)
        Me.p_device_information.Location = New System.Drawing.Point(12, 118)
        Me.p_device_information.Name = "p_device_information"
        Me.p_device_information.Size = New System.Drawing.Size(832, 201)
        Me.p_device_information.TabIndex = 2197
        '
        'o_brightness
        '
        Me.o_brightness.Font = New System.Drawing.Font("Consolas", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.o_brightness.FormattingEnabled = True
        Me.o_brightness.ItemHeight = 20
        Me.o_brightness.Location = New System.Drawing.Point(189, 159)
        Me.o_brightness.MaxLength = 25
        Me.o_brightness.Name = "o_brightness"
        Me.o_brightness.Size = New System.Drawing.Size(61, 28)
        Me.o_brightness.TabIndex = 2194
        '
        'l_brightness
        '
        Me.l_brightness.Font = New System.Drawing.Font("Consolas", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.l_brightness.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.l_brightness.Location = New System.Drawing.Point(16, 159)
        Me.l_brightness.Name = "l_brightness"
        Me.l_brightness.Size = New System.Drawing.Size(169, 18)
        Me.l_brightness.TabIndex = 2193
        Me.l_brightness.Text = "Brightness Level:"
        Me.l_brightness.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Consolas", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label7.Location = New System.Drawing.Point(0, 1)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(169, 18)
        Me.Label7.TabIndex = 2192
        Me.Label7.Text = "Device Information"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'p_device_command
        '
        Me.p_device_command.BackColor = System.Drawing.Color.LightGreen
        Me.p_device_command.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.p_device_command.Controls.Add(Me.Label8)
        Me.p_device_command.Controls.Add(Me.o_command_line)
        Me.p_device_command.Controls.Add(Me.b_test_command)
        Me.p_device_command.Controls.Add(Me.Label5)
        Me.p_device_command.Controls.Add(Me.b_copy_command)
        Me.p_device_command.Location = New System.Drawing.Point(12, 326)
        Me.p_device_command.Name = "p_device_command"
        Me.p_device_command.Size = New System.Drawing.Size(832, 149)
        Me.p_device_command.TabIndex = 2198
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Consolas", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label8.Location = New System.Drawing.Point(0, 1)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(169, 18)
        Me.Label8.TabIndex = 2193
        Me.Label8.Text = "Device Command"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'p_device_status
        '
        Me.p_device_status.BackColor = System.Drawing.Color.LightGreen
        Me.p_device_status.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.p_device_status.Controls.Add(Me.b_get_status)
        Me.p_device_status.Controls.Add(Me.Label9)
        Me.p_device_status.Controls.Add(Me.o_device_status)
        Me.p_device_status.Controls.Add(Me.Label4)
        Me.p_device_status.Location = New System.Drawing.Point(12, 482)
        Me.p_device_status.Name = "p_device_status"
        Me.p_device_status.Size = New System.Drawing.Size(832, 77)
        Me.p_device_status.TabIndex = 2199
        '
        'b_get_status
        '
        Me.b_get_status.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.b_get_status.Font = New System.Drawing.Font("Consolas", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.b_get_status.ForeColor = System.Drawing.Color.White
        Me.b_get_status.Location = New System.Drawing.Point(674, 16)
        Me.b_get_status.Name = "b_get_status"
        Me.b_get_status.Size = New System.Drawing.Size(148, 44)
        Me.b_get_status.TabIndex = 2197
        Me.b_get_status.Text = "Get Device Status"
        Me.b_get_status.UseVisualStyleBackColor = False
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Consolas", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label9.Location = New System.Drawing.Point(0, 1)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(169, 18)
        Me.Label9.TabIndex = 2196
        Me.Label9.Text = "Apply Status:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'l_key_invalid
        '
        Me.l_key_invalid.Font = New System.Drawing.Font("Consolas", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.l_key_invalid.ForeColor = System.Drawing.Color.Red
        Me.l_key_invalid.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.l_key_invalid.Location = New System.Drawing.Point(30, 103)
        Me.l_key_invalid.Name = "l_key_invalid"
        Me.l_key_invalid.Size = New System.Drawing.Size(225, 30)
        Me.l_key_invalid.TabIndex = 2192
        Me.l_key_invalid.Text = "Invalid License Key"
        Me.l_key_invalid.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.l_key_invalid.Visible = False
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Panel5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel5.Controls.Add(Me.l_invalid_computer)
        Me.Panel5.Controls.Add(Me.l_key_expired)
        Me.Panel5.Controls.Add(Me.l_key_valid)
        Me.Panel5.Controls.Add(Me.o_account_id)
        Me.Panel5.Controls.Add(Me.Label11)
        Me.Panel5.Controls.Add(Me.Label10)
        Me.Panel5.Controls.Add(Me.l_key_invalid)
        Me.Panel5.Controls.Add(Me.o_license_key)
        Me.Panel5.Controls.Add(Me.Label3)
        Me.Panel5.Location = New System.Drawing.Point(959, 299)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(342, 156)
        Me.Panel5.TabIndex = 2197
        '
        'l_invalid_computer
        '
        Me.l_invalid_computer.Font = New System.Drawing.Font("Consolas", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.l_invalid_computer.ForeColor = System.Drawing.Color.Red
        Me.l_invalid_computer.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.l_invalid_computer.Location = New System.Drawing.Point(30, 103)
        Me.l_invalid_computer.Name = "l_invalid_computer"
        Me.l_invalid_computer.Size = New System.Drawing.Size(302, 30)
        Me.l_invalid_computer.TabIndex = 2198
        Me.l_invalid_computer.Text = "Invalid Computer Name"
        Me.l_invalid_computer.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'l_key_expired
        '
        Me.l_key_expired.Font = New System.Drawing.Font("Consolas", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.l_key_expired.ForeColor = System.Drawing.Color.Red
        Me.l_key_expired.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.l_key_expired.Location = New System.Drawing.Point(30, 103)
        Me.l_key_expired.Name = "l_key_expired"
        Me.l_key_expired.Size = New System.Drawing.Size(253, 30)
        Me.l_key_expired.TabIndex = 2196
        Me.l_key_expired.Text = "Expired License Key"
        Me.l_key_expired.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.l_key_expired.Visible = False
        '
        'l_key_valid
        '
        Me.l_key_valid.Font = New System.Drawing.Font("Consolas", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.l_key_valid.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.l_key_valid.Location = New System.Drawing.Point(30, 103)
        Me.l_key_valid.Name = "l_key_valid"
        Me.l_key_valid.Size = New System.Drawing.Size(198, 30)
        Me.l_key_valid.TabIndex = 2195
        Me.l_key_valid.Text = "Valid License Key"
        Me.l_key_valid.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.l_key_valid.Visible = False
        '
        'o_account_id
        '
        Me.o_account_id.Font = New System.Drawing.Font("Consolas", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.o_account_id.Location = New System.Drawing.Point(178, 26)
        Me.o_account_id.MaxLength = 15
        Me.o_account_id.Name = "o_account_id"
        Me.o_account_id.Size = New System.Drawing.Size(154, 26)
        Me.o_account_id.TabIndex = 2193
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("Consolas", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label11.Location = New System.Drawing.Point(5, 22)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(169, 30)
        Me.Label11.TabIndex = 2194
        Me.Label11.Text = "License ID:"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Consolas", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label10.Location = New System.Drawing.Point(-1, 1)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(169, 18)
        Me.Label10.TabIndex = 2191
        Me.Label10.Text = "License"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'o_exe
        '
        Me.o_exe.Font = New System.Drawing.Font("Consolas", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.o_exe.Location = New System.Drawing.Point(969, 58)
        Me.o_exe.MaxLength = 100
        Me.o_exe.Name = "o_exe"
        Me.o_exe.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.o_exe.Size = New System.Drawing.Size(167, 26)
        Me.o_exe.TabIndex = 2200
        '
        'my_mac_address
        '
        Me.my_mac_address.Font = New System.Drawing.Font("Consolas", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.my_mac_address.Location = New System.Drawing.Point(969, 26)
        Me.my_mac_address.MaxLength = 100
        Me.my_mac_address.Name = "my_mac_address"
        Me.my_mac_address.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.my_mac_address.Size = New System.Drawing.Size(167, 26)
        Me.my_mac_address.TabIndex = 2201
        '
        'frm_Main
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(857, 590)
        Me.Controls.Add(Me.my_mac_address)
        Me.Controls.Add(Me.o_exe)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.p_device_status)
        Me.Controls.Add(Me.p_device_command)
        Me.Controls.Add(Me.p_device_information)
        Me.Controls.Add(Me.p_account)
        Me.Controls.Add(Me.o_uuid)
        Me.Controls.Add(Me.o_command_list)
        Me.Controls.Add(Me.o_device_type)
        Me.Controls.Add(Me.o_device_mac_address)
        Me.Controls.Add(Me.o_device_identification)
        Me.Controls.Add(Me.o_device_name_hold)
        Me.Controls.Add(Me.o_access_token)
        Me.Controls.Add(Me.device_list)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximumSize = New System.Drawing.Size(873, 629)
        Me.MinimumSize = New System.Drawing.Size(873, 629)
        Me.Name = "frm_Main"
        Me.Text = "PrinoFen TPlink"
        Me.WindowState = System.Windows.Forms.FormWindowState.Minimized
        Me.p_account.ResumeLayout(False)
        Me.p_account.PerformLayout()
        Me.p_device_information.ResumeLayout(False)
        Me.p_device_information.PerformLayout()
        Me.p_device_command.ResumeLayout(False)
        Me.p_device_command.PerformLayout()
        Me.p_device_status.ResumeLayout(False)
        Me.p_device_status.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents l_device_name As System.Windows.Forms.Label
    Friend WithEvents b_get_device_list As System.Windows.Forms.Button
    Friend WithEvents b_test_command As System.Windows.Forms.Button
    Friend WithEvents o_kasa_password As System.Windows.Forms.TextBox
    Friend WithEvents l_ip_password As System.Windows.Forms.Label
    Friend WithEvents o_device_name As System.Windows.Forms.ComboBox
    Friend WithEvents o_kasa_id As System.Windows.Forms.TextBox
    Friend WithEvents l_ip_userid As System.Windows.Forms.Label
    Friend WithEvents o_mfg_model As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents device_list As System.Windows.Forms.ListBox
    Friend WithEvents o_access_token As System.Windows.Forms.TextBox
    Friend WithEvents o_device_name_hold As System.Windows.Forms.TextBox
    Friend WithEvents o_device_identification As System.Windows.Forms.TextBox
    Friend WithEvents o_device_mac_address As System.Windows.Forms.TextBox
    Friend WithEvents o_device_type As System.Windows.Forms.TextBox
    Friend WithEvents l_device_manufacturer As System.Windows.Forms.Label
    Friend WithEvents o_mfg_make As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents o_command As System.Windows.Forms.ComboBox
    Friend WithEvents o_command_list As System.Windows.Forms.ListBox
    Friend WithEvents b_save_account_information As System.Windows.Forms.Button
    Friend WithEvents b_save_device_commands As System.Windows.Forms.Button
    Friend WithEvents o_uuid As System.Windows.Forms.TextBox
    Friend WithEvents o_license_key As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents o_device_status As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents o_command_line As System.Windows.Forms.TextBox
    Friend WithEvents b_copy_command As System.Windows.Forms.Button
    Friend WithEvents p_account As System.Windows.Forms.Panel
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents p_device_information As System.Windows.Forms.Panel
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents p_device_command As System.Windows.Forms.Panel
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents p_device_status As System.Windows.Forms.Panel
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents l_key_invalid As System.Windows.Forms.Label
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents o_account_id As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents l_key_valid As System.Windows.Forms.Label
    Friend WithEvents l_key_expired As System.Windows.Forms.Label
    Friend WithEvents o_exe As System.Windows.Forms.TextBox
    Friend WithEvents l_invalid_computer As System.Windows.Forms.Label
    Friend WithEvents b_get_status As System.Windows.Forms.Button
    Friend WithEvents my_mac_address As System.Windows.Forms.TextBox
    Friend WithEvents o_brightness As System.Windows.Forms.ComboBox
    Friend WithEvents l_brightness As System.Windows.Forms.Label
End Class
