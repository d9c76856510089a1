<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Dialog2
    Inherits System.Windows.Forms.Form

    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton3 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton4 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton5 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton6 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton7 As System.Windows.Forms.RadioButton
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button

    Private Sub InitializeComponent()
        Me.RadioButton1 = New RadioButton() With {.Text = "Google", .Location = New Point(12, 12), .AutoSize = True}
        Me.RadioButton2 = New RadioButton() With {.Text = "Yahoo", .Location = New Point(12, 36), .AutoSize = True}
        Me.RadioButton3 = New RadioButton() With {.Text = "Bing", .Location = New Point(12, 60), .AutoSize = True}
        Me.RadioButton4 = New RadioButton() With {.Text = "YouTube", .Location = New Point(12, 84), .AutoSize = True}
        Me.RadioButton5 = New RadioButton() With {.Text = "Ask", .Location = New Point(12, 108), .AutoSize = True}
        Me.RadioButton6 = New RadioButton() With {.Text = "Wikipedia", .Location = New Point(12, 132), .AutoSize = True}
        Me.RadioButton7 = New RadioButton() With {.Text = "CNET", .Location = New Point(12, 156), .AutoSize = True}
        Me.CheckBox1 = New CheckBox() With {.Text = "Search from the search box", .Location = New Point(12, 186), .AutoSize = True}
        Me.OK_Button = New Button() With {.Text = "OK", .Location = New Point(116, 220), .Size = New Size(75, 25)}
        Me.Cancel_Button = New Button() With {.Text = "Cancel", .Location = New Point(197, 220), .Size = New Size(75, 25), .DialogResult = DialogResult.Cancel}
        Me.ClientSize = New Size(284, 257)
        Me.Controls.AddRange(New Control() {Me.RadioButton1, Me.RadioButton2, Me.RadioButton3, Me.RadioButton4, Me.RadioButton5, Me.RadioButton6, Me.RadioButton7, Me.CheckBox1, Me.OK_Button, Me.Cancel_Button})
        Me.AcceptButton = Me.OK_Button
        Me.CancelButton = Me.Cancel_Button
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.Text = "Search Engine"
    End Sub
End Class
