Public Class frm_get_agreement1
    ''' <summary>
    ''' Agreeing opens a new e-mail to support through the mailto: association. A failed start is
    ''' ignored.
    ''' </summary>
    Private Sub b_agree_Click(sender As Object, e As EventArgs) Handles b_agree.Click
        Try
            Process.Start("mailto:support@vendor.example?subject=" & Uri.EscapeDataString(frm_Main.PRODUCT_NAME & " support"))
        Catch ex As Exception
        End Try
        Me.DialogResult = DialogResult.OK
    End Sub
End Class
