''' <summary>
''' Lets the user pick the recorder executable with a file dialog that opens at the current path and
''' shows only .exe files.
''' </summary>
Public Class Settings

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim File As New OpenFileDialog  'a new open file dialog
        File.FileName = TextBox1.Text
        File.Filter = "Executable File (*.exe)|*.exe"
        If File.ShowDialog = Windows.Forms.DialogResult.OK Then TextBox1.Text = File.FileName
        File = Nothing
    End Sub
End Class
