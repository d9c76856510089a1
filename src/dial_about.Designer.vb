<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dial_about
    Inherits System.Windows.Forms.Form

    Friend WithEvents LabelProductName As System.Windows.Forms.Label
    Friend WithEvents LabelVersion As System.Windows.Forms.Label
    Friend WithEvents LabelCopyright As System.Windows.Forms.Label
    Friend WithEvents OKButton As System.Windows.Forms.Button

    Private Sub InitializeComponent()
        Me.LabelProductName = New Label() With {.Location = New Point(12, 12), .AutoSize = True}
        Me.LabelVersion = New Label() With {.Location = New Point(12, 36), .AutoSize = True}
        Me.LabelCopyright = New Label() With {.Location = New Point(12, 60), .AutoSize = True}
        Me.OKButton = New Button() With {.Text = "OK", .Location = New Point(197, 92), .Size = New Size(75, 25), .DialogResult = DialogResult.OK}
        Me.ClientSize = New Size(284, 129)
        Me.Controls.AddRange(New Control() {Me.LabelProductName, Me.LabelVersion, Me.LabelCopyright, Me.OKButton})
        Me.AcceptButton = Me.OKButton
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.Text = "About"
    End Sub
End Class
