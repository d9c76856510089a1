''' <summary>
''' Edits the saved home page: loading fills the text box from My.Settings.Homepage, and only OK
''' writes the text back and saves it.
''' </summary>
Public Class Dialog10

    Private Sub Dialog10_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TextBox1.Text = My.Settings.Homepage
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' The text is stored exactly as typed, even when it is empty or not a valid address.
        My.Settings.Homepage = TextBox1.Text
        My.Settings.Save()
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.Close()
    End Sub
End Class
