<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_get_product_information
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.o_product_information = New System.Windows.Forms.TextBox()
        Me.b_close = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'o_product_information
        '
        Me.o_product_information.Font = New System.Drawing.Font("Consolas", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.o_product_information.Location = New System.Drawing.Point(12, 12)
        Me.o_product_information.Multiline = True
        Me.o_product_information.Name = "o_product_information"
        Me.o_product_information.ReadOnly = True
        Me.o_product_information.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.o_product_information.Size = New System.Drawing.Size(660, 400)
        Me.o_product_information.TabIndex = 0
        Me.o_product_information.TabStop = False
        '
        'b_close
        '
        Me.b_close.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.b_close.Font = New System.Drawing.Font("Consolas", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.b_close.Location = New System.Drawing.Point(547, 424)
        Me.b_close.Name = "b_close"
        Me.b_close.Size = New System.Drawing.Size(125, 40)
        Me.b_close.TabIndex = 1
        Me.b_close.Text = "Close"
        '
        'frm_get_product_information
        '
        Me.AcceptButton = Me.b_close
        Me.CancelButton = Me.b_close
        Me.ClientSize = New System.Drawing.Size(684, 476)
        Me.Controls.Add(Me.o_product_information)
        Me.Controls.Add(Me.b_close)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_get_product_information"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Documentation"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents o_product_information As System.Windows.Forms.TextBox
    Friend WithEvents b_close As System.Windows.Forms.Button
End Class
