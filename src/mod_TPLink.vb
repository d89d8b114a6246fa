''' <summary>
''' The TP-Link Kasa cloud's JSON API at KASA_CLOUD_URL: login, getDeviceList, and passthrough of
''' request data to a device.
''' </summary>
Public Module mod_TPLink

    ''' <summary>
    ''' Posts the request to the cloud, with the token when there is one, and returns its reply.
    ''' </summary>
    Private Function kasa_request(ByVal token As String, ByVal request As Object) As Newtonsoft.Json.Linq.JObject
        Using client As New Net.WebClient()
            client.Headers(Net.HttpRequestHeader.ContentType) = "application/json"
            client.Encoding = Text.Encoding.UTF8
            Return Newtonsoft.Json.Linq.JObject.Parse(client.UploadString(KASA_CLOUD_URL & If(token <> "", "?token=" & Uri.EscapeDataString(token), ""), Newtonsoft.Json.JsonConvert.SerializeObject(request)))
        End Using
    End Function

    Private Function passthrough(ByVal token As String, ByVal device_id As String, ByVal request_data As String) As Newtonsoft.Json.Linq.JObject
        Return kasa_request(token, New With {.method = "passthrough", .params = New With {.deviceId = device_id, .requestData = request_data}})
    End Function

    ''' <summary>
    ''' Logs in with the UUID as the terminal id. Returns the token, or "" when the login is refused
    ''' or the cloud cannot be reached.
    ''' </summary>
    Public Function tplink_get_token(ByVal kasa_id As String, ByVal kasa_password As String, ByVal uuid As String) As String
        Try
            Dim reply As Newtonsoft.Json.Linq.JObject = kasa_request("", New With {.method = "login", .params = New With {.appType = "Kasa_Android", .cloudUserName = kasa_id, .cloudPassword = kasa_password, .terminalUUID = uuid}})
            If CInt(reply("error_code")) = 0 Then
                Return reply("result")("token").ToString()
            End If
        Catch ex As Exception
        End Try
        Return ""
    End Function

    ''' <summary>
    ''' Fills cfg_data from slot 0 with one entry a device: name~alias~id~MAC address~type~model~model
    ''' without its region. The slot after the last entry is left empty.
    ''' </summary>
    Public Sub tplink_get_device_list(ByVal token As String, ByRef cfg_data() As String, ByVal model As String)
        Dim i As Integer = 0
        Dim reply As Newtonsoft.Json.Linq.JObject = kasa_request(token, New With {.method = "getDeviceList"})
        If CInt(reply("error_code")) = 0 Then
            For Each device As Newtonsoft.Json.Linq.JToken In reply("result")("deviceList")
                If i = cfg_data.Length - 1 Then
                    Exit For
                End If
                cfg_data(i) = String.Join("~", device("deviceName"), device("alias"), device("deviceId"), device("deviceMac"), device("deviceType"), device("deviceModel"), device("deviceModel").ToString().Split("(")(0))
                i += 1
            Next
        End If
        cfg_data(i) = ""
    End Sub

    ''' <summary>
    ''' Sends the command line (the request data of common_work_file.xml) to the device, then the
    ''' brightness when one is given.
    ''' </summary>
    Public Sub tplink_device_command(ByVal model As String, ByVal token As String, ByVal device_id As String, ByVal command_line As String, ByVal brightness As String)
        passthrough(token, device_id, command_line)
        If brightness <> "" Then
            passthrough(token, device_id, "{""smartlife.iot.dimmer"":{""set_brightness"":{""brightness"":" & CInt(brightness) & "}}}")
        End If
    End Sub

    ''' <summary>
    ''' Returns the device's relay state ("1" on, "0" off) from get_sysinfo, logging in first when
    ''' there is no token. status_code gets the cloud's error code, status_message the device's,
    ''' device_off_time the seconds since the relay was last switched. A refused call throws.
    ''' </summary>
    Public Function tplink_get_device_status(ByVal model As String, ByVal kasa_id As String, ByVal kasa_password As String, ByVal device_id As String, ByVal uuid As String, ByVal token As String, ByRef status_code As Integer, ByRef device_off_time As Integer, ByRef temp_macaddress As Integer, ByRef status_message As Integer) As String
        If token = "" Then
            token = tplink_get_token(kasa_id, kasa_password, uuid)
        End If
        Dim reply As Newtonsoft.Json.Linq.JObject = passthrough(token, device_id, "{""system"":{""get_sysinfo"":{}}}")
        status_code = reply("error_code")
        If status_code <> 0 Then
            Throw New Net.WebException(reply("msg").ToString())
        End If
        Dim sysinfo As Newtonsoft.Json.Linq.JToken = Newtonsoft.Json.Linq.JObject.Parse(reply("result")("responseData").ToString())("system")("get_sysinfo")
        status_message = sysinfo("err_code")
        device_off_time = sysinfo("on_time")
        Return sysinfo("relay_state").ToString()
    End Function
End Module
