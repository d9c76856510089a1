<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCookieViewer
    Inherits System.Windows.Forms.Form

    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox

    Private Sub InitializeComponent()
        Me.TextBox1 = New TextBox() With {.Dock = DockStyle.Fill, .Multiline = True, .ReadOnly = True, .ScrollBars = ScrollBars.Both}
        Me.ClientSize = New Size(500, 300)
        Me.Controls.Add(Me.TextBox1)
        Me.Text = "Cookie Viewer"
    End Sub
End Class
