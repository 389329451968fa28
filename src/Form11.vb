''' <summary>
''' Arms the lost-connection watch: the chosen action and delay go into the shared AzioneConn,
''' TempoConn and ConnPersa. Timer13 stops and Timer14 starts, and Form1's Label13 shows the watch
''' as active.
''' </summary>
Public Class Form11

    Private Sub Form11_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        NumericBox.TextBoxToNumeric(TextBox1, False, False)
        ComboBox1.SelectedIndex = 0
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        AzioneConn = ComboBox1.Text
        ' Val reads an empty box as 0.
        TempoConn = Val(TextBox1.Text)
        ConnPersa = True
        Timer13.Stop()
        Timer14.Start()
        Form1.Label13.ForeColor = Color.Green
        Form1.Label13.Text = "Attivata"
        Me.Close()
    End Sub
End Class
