''' <summary>
''' Checks that the help menu's second item shows the e-mail support terms. It also checks that its
''' fifth item shows documentation with the product name, a version marker and the "-m=" option. The
''' menu is built directly on a form that is never shown.
''' </summary>
Public Class HelpMenuTests
    <Fact>
    Public Sub Email_support_and_documentation_open_from_the_help_menu_with_their_text()
        on_ui(Sub()
                  Dim main As New NorveNix.frm_Main()
                  main.create_menu_bar()
                  Dim help As MenuItem = main.Menu.MenuItems(1)
                  Assert.Contains("E-mail Support Terms", dialogs_of(Sub() help.MenuItems(1).PerformClick()))
                  Dim documentation As String = dialogs_of(Sub() help.MenuItems(4).PerformClick())
                  Assert.Contains(main.PRODUCT_NAME & " v", documentation)
                  Assert.Contains("-m=", documentation)
                  main.Dispose()
              End Sub)
    End Sub
End Class
