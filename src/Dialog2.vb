Public Class Dialog2

    ''' <summary>
    ''' Stores the choice as the marker files that Form1 reads back: each file is present when its
    ''' control is checked and absent when not, in the working directory as Form1 builds the path.
    ''' </summary>
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Dim path As String = Environment.CurrentDirectory + "\"
        Dim engines() As RadioButton = {RadioButton1, RadioButton2, RadioButton3, RadioButton4, RadioButton5, RadioButton6, RadioButton7}
        For i As Integer = 1 To 7
            Mark(path & "0rbb0sreng" & i & "die.dll", engines(i - 1).Checked)
        Next
        Mark(path & "0chk0dump1die.dll", CheckBox1.Checked)
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Mark(ByVal file As String, ByVal present As Boolean)
        If present Then
            IO.File.WriteAllText(file, "")
        Else
            IO.File.Delete(file)
        End If
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.Close()
    End Sub
End Class
