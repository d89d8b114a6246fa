''' <summary>
''' Fills the about box's text when the form loads with the product name and version, a short guide
''' to each group of the main window, and the command-line switches with their rules.
''' </summary>
Public Class frm_get_product_information
    ''' <summary>
    ''' Shows the product's name and version and how the program is used.
    ''' </summary>
    Private Sub frm_get_product_information_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The version is the assembly's own version, shown as dotted numbers after " v". The
        ' switch list here (-m, -d, -c, optional -b, and -v last) is the same set that CloudTests
        ' passes to the built program, so a change to the switches should be made in both places.
        o_product_information.Text = frm_Main.PRODUCT_NAME & " v" & My.Application.Info.Version.ToString() & vbCrLf & vbCrLf &
            "Account: enter your Kasa user ID and password, then Save Account Info." & vbCrLf &
            "Device Information: choose a model to list its devices (Get Device List lists them again), then a device and a command. EP10 also takes a brightness level from 1 to 100. Get Commands downloads the device commands again." & vbCrLf &
            "Device Command: Execute Command sends the command; Copy Command Line copies the line for a scheduled task." & vbCrLf &
            "Device Status: Get Device Status reads the device's state." & vbCrLf & vbCrLf &
            "Command line (the account must be saved first):" & vbCrLf &
            "  NorveNix.exe -m=<model> -d=<device name> -c=<command> [-b=<brightness>] [-v]" & vbCrLf &
            "  -m=  model: HS100, HS103, HS105 or EP10" & vbCrLf &
            "  -d=  the device's name" & vbCrLf &
            "  -c=  the command, such as On or Off" & vbCrLf &
            "  -b=  brightness level 1 to 100 (EP10)" & vbCrLf &
            "  -v   last: writes the device's status to c_status_<device name>.txt beside the program; without it that file is deleted" & vbCrLf &
            "Without all of -m, -d and -c the window opens."
    End Sub
End Class
