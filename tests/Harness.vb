<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs the program's forms on an STA thread against the stand-ins, in the runner's folder
''' (Application.StartupPath), which the program uses for its files.
''' </summary>
Public Module Harness
    Public Const KASA_USER As String = "kasa.user@example.com"
    Public Const KASA_PASSWORD As String = "kasa-pass-1"
    Private stand_in_started As Boolean

    ''' <summary>
    ''' Runs the action on an STA thread, as the program's own UI thread is.
    ''' </summary>
    Public Sub on_ui(ByVal action As Action)
        Dim failure As Exception = Nothing
        Dim worker As New Threading.Thread(Sub()
                                               Try
                                                   action()
                                               Catch ex As Exception
                                                   failure = ex
                                               End Try
                                           End Sub)
        worker.SetApartmentState(Threading.ApartmentState.STA)
        worker.Start()
        worker.Join()
        If failure IsNot Nothing Then
            Throw New Exception(failure.Message, failure)
        End If
    End Sub

    ''' <summary>
    ''' Runs the action, closing each dialog that it opens; returns their texts, a line each.
    ''' </summary>
    Public Function dialogs_of(ByVal action As Action) As String
        Dim texts As New Collections.Generic.List(Of String)
        Dim timer As New Timer With {.Interval = 200}
        AddHandler timer.Tick, Sub()
                                   For Each dialog As Form In Application.OpenForms.Cast(Of Form).ToList()
                                       If Not TypeOf dialog Is NorveNix.frm_Main Then
                                           texts.Add(text_of(dialog))
                                           dialog.Close()
                                       End If
                                   Next
                               End Sub
        timer.Start()
        action()
        timer.Stop()
        Return String.Join(vbLf, texts)
    End Function

    ''' <summary>
    ''' A message box's message (Mono keeps it in a field of its form), else the texts of the form's
    ''' text boxes.
    ''' </summary>
    Private Function text_of(ByVal dialog As Form) As String
        Dim field As Reflection.FieldInfo = dialog.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        If field IsNot Nothing Then
            Return field.GetValue(dialog)
        End If
        Return String.Join(vbLf, dialog.Controls.OfType(Of TextBox).Select(Function(box) box.Text))
    End Function

    Public Function control_of(ByVal form As Form, ByVal name As String) As Object
        Return form.Controls.Find(name, True)(0)
    End Function

    ''' <summary>
    ''' The items of a list or combo box, joined with commas.
    ''' </summary>
    Public Function items_of(ByVal form As Form, ByVal name As String) As String
        Return String.Join(",", CType(control_of(form, name).Items, Collections.IEnumerable).Cast(Of Object))
    End Function

    ''' <summary>
    ''' Starts the stand-ins once, and empties the program's folder of what it writes.
    ''' </summary>
    Public Sub begin()
        If Not stand_in_started Then
            NorveNix.Stubs.StandIn.Start(18080)
            stand_in_started = True
        End If
        For Each written As String In {"norvenix.xml", "common_work_file.xml", "norvenix.log"}
            IO.File.Delete(IO.Path.Combine(Application.StartupPath, written))
        Next
        NorveNix.APPLICATION_XML_FILE_PATH = Application.StartupPath
        NorveNix.LICENSE_EXPIRATION_DATE = ""
    End Sub

    ''' <summary>
    ''' Writes an account file through the program's save_xml, with the Kasa credentials and a
    ''' licence expiration date ahead, into the folder.
    ''' </summary>
    Public Sub save_account(ByVal folder As String, ByVal password As String)
        Dim seed As New NorveNix.frm_Main()
        NorveNix.APPLICATION_XML_FILE_PATH = folder
        NorveNix.LICENSE_EXPIRATION_DATE = Date.Today.AddDays(30).ToShortDateString()
        control_of(seed, "o_kasa_id").Text = KASA_USER
        control_of(seed, "o_kasa_password").Text = password
        control_of(seed, "o_uuid").Text = Guid.NewGuid().ToString()
        seed.save_xml()
        seed.Dispose()
        NorveNix.LICENSE_EXPIRATION_DATE = ""
    End Sub

    ''' <summary>
    ''' Begins behind the licence check: a stored licence expiration date ahead, then a start.
    ''' </summary>
    Public Function licensed_start(Optional ByVal password As String = KASA_PASSWORD) As NorveNix.frm_Main
        begin()
        save_account(Application.StartupPath, password)
        Dim main As New NorveNix.frm_Main()
        main.Show()
        Return main
    End Function
End Module
