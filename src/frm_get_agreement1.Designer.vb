<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_get_agreement1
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
        Me.o_agreement = New System.Windows.Forms.TextBox()
        Me.b_agree = New System.Windows.Forms.Button()
        Me.b_cancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'o_agreement
        '
        Me.o_agreement.Font = New System.Drawing.Font("Consolas", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.o_agreement.Location = New System.Drawing.Point(12, 12)
        Me.o_agreement.Multiline = True
        Me.o_agreement.Name = "o_agreement"
        Me.o_agreement.ReadOnly = True
        Me.o_agreement.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.o_agreement.Size = New System.Drawing.Size(560, 220)
        Me.o_agreement.TabIndex = 0
        Me.o_agreement.TabStop = False
        Me.o_agreement.Text = "E-mail Support Terms" & vbCrLf & vbCrLf & "Support by e-mail covers licensed copies of this program whose support plan has not expired. Include your License ID and the model of the device in your message. Answers are sent within two business days." & vbCrLf & vbCrLf & "Click I Agree to open a new e-mail to support."
        '
        'b_agree
        '
        Me.b_agree.Font = New System.Drawing.Font("Consolas", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.b_agree.Location = New System.Drawing.Point(316, 244)
        Me.b_agree.Name = "b_agree"
        Me.b_agree.Size = New System.Drawing.Size(125, 40)
        Me.b_agree.TabIndex = 1
        Me.b_agree.Text = "I Agree"
        '
        'b_cancel
        '
        Me.b_cancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.b_cancel.Font = New System.Drawing.Font("Consolas", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.b_cancel.Location = New System.Drawing.Point(447, 244)
        Me.b_cancel.Name = "b_cancel"
        Me.b_cancel.Size = New System.Drawing.Size(125, 40)
        Me.b_cancel.TabIndex = 2
        Me.b_cancel.Text = "Cancel"
        '
        'frm_get_agreement1
        '
        Me.AcceptButton = Me.b_agree
        Me.CancelButton = Me.b_cancel
        Me.ClientSize = New System.Drawing.Size(584, 296)
        Me.Controls.Add(Me.o_agreement)
        Me.Controls.Add(Me.b_agree)
        Me.Controls.Add(Me.b_cancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_get_agreement1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Email Support"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents o_agreement As System.Windows.Forms.TextBox
    Friend WithEvents b_agree As System.Windows.Forms.Button
    Friend WithEvents b_cancel As System.Windows.Forms.Button
End Class
