<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Dialog10
    Inherits System.Windows.Forms.Form

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button

    Private Sub InitializeComponent()
        Me.Label1 = New Label() With {.Text = "Home page (leave empty to remove it):", .Location = New Point(12, 12), .AutoSize = True}
        Me.TextBox1 = New TextBox() With {.Location = New Point(12, 34), .Size = New Size(360, 23)}
        Me.OK_Button = New Button() With {.Text = "OK", .Location = New Point(216, 68), .Size = New Size(75, 25)}
        Me.Cancel_Button = New Button() With {.Text = "Cancel", .Location = New Point(297, 68), .Size = New Size(75, 25)}
        Me.ClientSize = New Size(384, 105)
        Me.Controls.AddRange(New Control() {Me.Label1, Me.TextBox1, Me.OK_Button, Me.Cancel_Button})
        Me.AcceptButton = Me.OK_Button
        Me.CancelButton = Me.Cancel_Button
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.Text = "Home Page"
    End Sub
End Class
