Public Class frmCookieViewer

    ''' <summary>
    ''' Lists the cookies of the page in Form1's selected tab, one a line, each time the viewer is
    ''' shown. A tab that has loaded no page has none.
    ''' </summary>
    Private Sub frmCookieViewer_VisibleChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.VisibleChanged
        If Not Visible Then Exit Sub
        Dim page As WebBrowser = CType(Form1.TabControl1.SelectedTab.Controls(0), WebBrowser)
        TextBox1.Clear()
        If page.Document IsNot Nothing Then
            TextBox1.Lines = page.Document.Cookie.Split(New String() {"; "}, StringSplitOptions.RemoveEmptyEntries)
        End If
    End Sub
End Class
