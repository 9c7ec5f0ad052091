Public Class AddShortcut
    ''' <summary>
    ''' The key pressed in KeyBox, as a Keys value. The modifiers come from Ctrl, Shift and Alt.
    ''' </summary>
    Public key As Keys

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        'closes with the OK button only when a script and a key are chosen
        If SLocation.Text <> "" And key <> Keys.None Then
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        Else
            MsgBox("Please choose a script and press the shortcut's key.", MsgBoxStyle.Exclamation, "Error!")
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim File As New OpenFileDialog
        File.FileName = SLocation.Text
        If File.ShowDialog = Windows.Forms.DialogResult.OK Then SLocation.Text = File.FileName
        File = Nothing
    End Sub

    Private Sub KeyBox_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles KeyBox.KeyDown
        key = e.KeyCode
        KeyBox.Text = key.ToString
        e.SuppressKeyPress = True
    End Sub
End Class
