<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form2
    Inherits System.Windows.Forms.Form

    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox

    Private Sub InitializeComponent()
        Me.TextBox1 = New TextBox() With {.Dock = DockStyle.Fill, .Multiline = True, .ReadOnly = True, .ScrollBars = ScrollBars.Both, .WordWrap = False}
        Me.ClientSize = New Size(700, 500)
        Me.Controls.Add(Me.TextBox1)
        Me.Text = "Page Source"
    End Sub
End Class
