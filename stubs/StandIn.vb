''' <summary>
''' STAND-IN, not the real services: one HTTP listener on 127.0.0.1 that plays the vendor's
''' licensing site and the TP-Link Kasa cloud with its plugs, for running and testing NorveNix on
''' this machine.
''' Licensing site: get_uuid.php answers a new UUID each call; validate_license.php always refuses
''' (0, invalid); common_work_file.xml is the file that ships with the program.
''' Kasa cloud (POST /kasa): login for the account of kasa_account.xml, getDeviceList from that
''' file, and passthrough that keeps each plug's relay state and brightness.
''' Run: NorveNix.Stubs.exe [port], 18080 by default.
''' </summary>
Public Class StandIn
    Private Shared listener As Net.HttpListener
    Private Shared account As Xml.XmlElement
    Private Shared ReadOnly tokens As New Collections.Generic.HashSet(Of String)
    Private Shared ReadOnly relay_state As New Collections.Generic.Dictionary(Of String, Integer)
    Private Shared ReadOnly brightness As New Collections.Generic.Dictionary(Of String, Integer)
    Private Shared ReadOnly switched_at As New Collections.Generic.Dictionary(Of String, Date)

    Public Shared Sub Main(ByVal args() As String)
        Dim port As Integer = If(args.Length > 0, CInt(args(0)), 18080)
        Start(port)
        Console.WriteLine("Stand-ins listening on http://127.0.0.1:" & port)
        Threading.Thread.Sleep(Threading.Timeout.Infinite)
    End Sub

    ''' <summary>
    ''' Starts listening on 127.0.0.1 at the port, in the background.
    ''' </summary>
    Public Shared Sub Start(ByVal port As Integer)
        Dim doc As New Xml.XmlDocument()
        doc.Load(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "kasa_account.xml"))
        account = doc.DocumentElement
        For Each device As Xml.XmlElement In account.GetElementsByTagName("device")
            relay_state(device.GetAttribute("id")) = 0
            brightness(device.GetAttribute("id")) = 100
            switched_at(device.GetAttribute("id")) = Date.Now
        Next
        listener = New Net.HttpListener()
        listener.Prefixes.Add("http://127.0.0.1:" & port & "/")
        listener.Start()
        Dim worker As New Threading.Thread(AddressOf serve)
        worker.IsBackground = True
        worker.Start()
    End Sub

    Private Shared Sub serve()
        Do
            Dim context As Net.HttpListenerContext = listener.GetContext()
            Dim answer As String
            Try
                Select Case context.Request.Url.AbsolutePath
                    Case "/get_uuid.php"
                        answer = Guid.NewGuid().ToString().ToUpper()
                    Case "/validate_license.php"
                        answer = "0"
                    Case "/common_work_file.xml"
                        answer = IO.File.ReadAllText(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "common_work_file.xml"))
                    Case "/kasa"
                        Using reader As New IO.StreamReader(context.Request.InputStream)
                            answer = cloud(Newtonsoft.Json.Linq.JObject.Parse(reader.ReadToEnd()), context.Request.QueryString("token")).ToString(Newtonsoft.Json.Formatting.None)
                        End Using
                    Case Else
                        context.Response.StatusCode = 404
                        answer = "Not found"
                End Select
            Catch ex As Exception
                context.Response.StatusCode = 500
                answer = ex.Message
            End Try
            Dim bytes As Byte() = Text.Encoding.UTF8.GetBytes(answer)
            context.Response.OutputStream.Write(bytes, 0, bytes.Length)
            context.Response.Close()
        Loop
    End Sub

    Private Shared Function cloud_error(ByVal code As Integer, ByVal message As String) As Newtonsoft.Json.Linq.JObject
        Return Newtonsoft.Json.Linq.JObject.FromObject(New With {.error_code = code, .msg = message})
    End Function

    Private Shared Function cloud_result(ByVal result As Object) As Newtonsoft.Json.Linq.JObject
        Return Newtonsoft.Json.Linq.JObject.FromObject(New With {.error_code = 0, .result = result})
    End Function

    Private Shared Function cloud(ByVal request As Newtonsoft.Json.Linq.JObject, ByVal token As String) As Newtonsoft.Json.Linq.JObject
        SyncLock tokens
            If request("method").ToString() = "login" Then
                If request("params")("cloudUserName").ToString() <> account.GetAttribute("user") Or request("params")("cloudPassword").ToString() <> account.GetAttribute("password") Then
                    Return cloud_error(-20601, "Incorrect email or password")
                End If
                token = Guid.NewGuid().ToString("N")
                tokens.Add(token)
                Return cloud_result(New With {.accountId = "1", .email = account.GetAttribute("user"), .token = token})
            End If
            If token Is Nothing OrElse Not tokens.Contains(token) Then
                Return cloud_error(-20651, "Token expired")
            End If
            Select Case request("method").ToString()
                Case "getDeviceList"
                    Dim devices As New Newtonsoft.Json.Linq.JArray()
                    For Each device As Xml.XmlElement In account.GetElementsByTagName("device")
                        devices.Add(Newtonsoft.Json.Linq.JObject.FromObject(New With {.deviceName = device.GetAttribute("name"), .alias = device.GetAttribute("alias"), .deviceId = device.GetAttribute("id"), .deviceMac = device.GetAttribute("mac"), .deviceType = device.GetAttribute("type"), .deviceModel = device.GetAttribute("model"), .status = 1}))
                    Next
                    Return cloud_result(New With {.deviceList = devices})
                Case "passthrough"
                    Dim device_id As String = request("params")("deviceId").ToString()
                    If Not relay_state.ContainsKey(device_id) Then
                        Return cloud_error(-20571, "Device is offline")
                    End If
                    Return cloud_result(New With {.responseData = device_request(device_id, Newtonsoft.Json.Linq.JObject.Parse(request("params")("requestData").ToString())).ToString(Newtonsoft.Json.Formatting.None)})
            End Select
            Return cloud_error(-40106, "Method not found")
        End SyncLock
    End Function

    ''' <summary>
    ''' What the plug answers to its request data: the relay state and brightness it keeps.
    ''' </summary>
    Private Shared Function device_request(ByVal device_id As String, ByVal data As Newtonsoft.Json.Linq.JObject) As Newtonsoft.Json.Linq.JObject
        Dim reply As New Newtonsoft.Json.Linq.JObject()
        Dim relay As Newtonsoft.Json.Linq.JToken = data.SelectToken("system.set_relay_state.state")
        If relay IsNot Nothing Then
            relay_state(device_id) = CInt(relay)
            switched_at(device_id) = Date.Now
            reply("system") = Newtonsoft.Json.Linq.JObject.FromObject(New With {.set_relay_state = New With {.err_code = 0}})
        End If
        If data.SelectToken("system.get_sysinfo") IsNot Nothing Then
            Dim device As Xml.XmlElement = account.SelectSingleNode("device[@id='" & device_id & "']")
            ' on_time here counts seconds since the last switch in either state, so an off plug
            ' shows a growing value. On a real plug, on_time is the time the relay has been on,
            ' and it is 0 while off.
            reply("system") = Newtonsoft.Json.Linq.JObject.FromObject(New With {.get_sysinfo = New With {.err_code = 0, .alias = device.GetAttribute("alias"), .model = device.GetAttribute("model"), .mac = device.GetAttribute("mac"), .deviceId = device_id, .relay_state = relay_state(device_id), .brightness = brightness(device_id), .on_time = CInt((Date.Now - switched_at(device_id)).TotalSeconds)}})
        End If
        Dim level As Newtonsoft.Json.Linq.JToken = data.SelectToken("['smartlife.iot.dimmer'].set_brightness.brightness")
        If level IsNot Nothing Then
            brightness(device_id) = CInt(level)
            reply("smartlife.iot.dimmer") = Newtonsoft.Json.Linq.JObject.FromObject(New With {.set_brightness = New With {.err_code = 0}})
        End If
        Return reply
    End Function

End Class
