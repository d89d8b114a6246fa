''' <summary>
''' Saves an account into a fresh temporary folder and checks that neither the password nor the user
''' name appears as plain text in norvenix.xml. It then checks that read_xml on a new main form
''' restores both fields and sets the licence expiry thirty days from today.
''' </summary>
Public Class AccountFileTests
    <Fact>
    Public Sub Save_xml_stores_the_account_encrypted_and_read_xml_reads_it_back()
        on_ui(Sub()
                  Dim folder As String = IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString())).FullName
                  save_account(folder, "secret-pass")
                  Dim stored As String = IO.File.ReadAllText(IO.Path.Combine(folder, "norvenix.xml"))
                  Assert.DoesNotContain("secret-pass", stored)
                  Assert.DoesNotContain(KASA_USER, stored)

                  ' A new form, so the values it shows must come from reading the file rather than
                  ' from anything left in the form that saved them.
                  Dim reader As New NorveNix.frm_Main()
                  reader.read_xml()
                  Assert.Equal(KASA_USER, control_of(reader, "o_kasa_id").Text)
                  Assert.Equal("secret-pass", control_of(reader, "o_kasa_password").Text)
                  Assert.Equal(Date.Today.AddDays(30).ToShortDateString(), NorveNix.LICENSE_EXPIRATION_DATE)
                  reader.Dispose()
              End Sub)
    End Sub
End Class
