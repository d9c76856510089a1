<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Dialog3
    Inherits System.Windows.Forms.Form

    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox

    Private Sub InitializeComponent()
        Me.CheckBox2 = New CheckBox() With {.Text = "Fade in at start", .Location = New Point(12, 12), .AutoSize = True}
        Me.ClientSize = New Size(300, 200)
        Me.Controls.Add(Me.CheckBox2)
        Me.Text = "Options"
    End Sub
End Class
