''' <summary>
''' Globals shared by the forms, and the routines for the licensing site, the account file's
''' folder and the configuration.
''' </summary>
Public Module mod_Globals
    Public APPLICATION_XML_FILE_PATH As String = ""
    Public LICENSE_STATUS As Integer
    Public LICENSE_EXPIRATION_DATE As String = ""
    ' A first start has no stored or received support date. Today keeps check_license's date
    ' conversion working until the licensing site sends one.
    Public SUPPORT_EXPIRATION_DATE As String = Date.Today.ToShortDateString()
    Public CURRENT_VERSION As String = ""
    Public VERSION_STATUS As String = ""
    Public LICENSED_VERSION As String = ""
    Public OSL_CONNECTIONSTRING As String = ""

    ''' <summary>
    ''' The key parameters of the account file's encrypted values.
    ''' </summary>
    Public passPhrase As String = "NorveNix-Account-Pass"
    Public saltValue As String = "NorveNix-Salt-Value"
    Public hashAlgorithm As String = "SHA256"
    Public passwordIterations As Integer = 2
    Public initVector As String = "N0rv3N1xInitVect"
    Public keySize As Integer = 256

    ''' <summary>
    ''' The addresses the program calls, from App.config's appSettings (or the settings file that
    ''' it names).
    ''' </summary>
    Public ReadOnly Property LICENSING_SITE_URL As String
        Get
            Return Configuration.ConfigurationManager.AppSettings("licensing_site_url")
        End Get
    End Property
    Public ReadOnly Property KASA_CLOUD_URL As String
        Get
            Return Configuration.ConfigurationManager.AppSettings("kasa_cloud_url")
        End Get
    End Property

    ''' <summary>
    ''' The MAC address of the first working network interface that has one, or "".
    ''' </summary>
    Public Function get_my_mac_address() As String
        For Each nic As Net.NetworkInformation.NetworkInterface In Net.NetworkInformation.NetworkInterface.GetAllNetworkInterfaces()
            Dim mac As String = nic.GetPhysicalAddress().ToString()
            If nic.NetworkInterfaceType <> Net.NetworkInformation.NetworkInterfaceType.Loopback And mac <> "" Then
                Return mac
            End If
        Next
        Return ""
    End Function

    ''' <summary>
    ''' Line n (from 0) of the page that the address serves, trimmed.
    ''' </summary>
    Public Function get_page_value(ByVal url As String, ByVal user As String, ByVal password As String, ByVal n As Integer, ByVal method As String) As String
        Dim request As Net.HttpWebRequest = Net.WebRequest.Create(url)
        request.Method = method
        If user <> "" Then
            request.Credentials = New Net.NetworkCredential(user, password)
        End If
        Using response As Net.WebResponse = request.GetResponse(), reader As New IO.StreamReader(response.GetResponseStream())
            Return reader.ReadToEnd().Split(vbLf)(n).Trim()
        End Using
    End Function

    Public Sub download_file(ByVal url As String, ByVal destination As String, ByVal user As String, ByVal password As String)
        Using client As New Net.WebClient()
            If user <> "" Then
                client.Credentials = New Net.NetworkCredential(user, password)
            End If
            client.DownloadFile(url, destination)
        End Using
    End Sub

    ''' <summary>
    ''' Asks the licensing site about the key. Returns -1 valid, -99 not assigned to this computer,
    ''' -98 expired or 0 invalid; a site that cannot be reached counts as invalid. The answer is
    ''' "code|licence expiration date|support expiration date"; with -1 both dates are kept.
    ''' </summary>
    Public Function validate_license_key_website(ByVal account_id As String, ByVal license_key As String, ByVal computer_name As String, ByVal mac_address As String, ByVal product_id As String, ByVal version As String) As Integer
        Dim data_array() As String
        Try
            data_array = get_page_value(LICENSING_SITE_URL & "/validate_license.php?account_id=" & Uri.EscapeDataString(account_id) & "&license_key=" & Uri.EscapeDataString(license_key) & "&computer_name=" & Uri.EscapeDataString(computer_name) & "&mac_address=" & Uri.EscapeDataString(mac_address) & "&product_id=" & Uri.EscapeDataString(product_id) & "&version=" & Uri.EscapeDataString(version), "", "", 0, "GET").Split("|")
            If CInt(data_array(0)) = -1 Then
                LICENSE_EXPIRATION_DATE = CDate(data_array(1)).ToShortDateString()
                SUPPORT_EXPIRATION_DATE = CDate(data_array(2)).ToShortDateString()
            End If
            Return CInt(data_array(0))
        Catch ex As Exception
            Return 0
        End Try
    End Function

    Public Sub get_connectionstrings()
        OSL_CONNECTIONSTRING = Configuration.ConfigurationManager.ConnectionStrings("OSL_CONNECTIONSTRING").ConnectionString
    End Sub

    ''' <summary>
    ''' Adds a dated line to name.log (norvenix.log when name is "") beside the account file.
    ''' </summary>
    Public Sub log(ByVal name As String, ByVal message As String)
        save_generic_file(Date.Now.ToString("yyyy-MM-dd HH:mm:ss") & " " & message & vbNewLine, If(name = "", "norvenix", name) & ".log", APPLICATION_XML_FILE_PATH, "APPEND")
    End Sub

    ''' <summary>
    ''' Writes the text to the file in the folder; mode "APPEND" adds it to the end instead.
    ''' </summary>
    Public Sub save_generic_file(ByVal text As String, ByVal file_name As String, ByVal folder As String, Optional ByVal mode As String = "")
        If mode = "APPEND" Then
            IO.File.AppendAllText(folder & "\" & file_name, text)
        Else
            IO.File.WriteAllText(folder & "\" & file_name, text)
        End If
    End Sub
End Module
