''' <summary>
''' Arms the download watch on a folder picked by the user, with an action and a delay. On confirm,
''' these go into shared fields, the size baseline and counter are reset, Timer13 stops and Timer14
''' starts, and Form1's Label14 is marked active.
''' </summary>
Public Class Form12

    Private Sub Form12_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        NumericBox.TextBoxToNumeric(TextBox2, False, False)
        ComboBox1.SelectedIndex = 0
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If FolderBrowserDialog1.ShowDialog = DialogResult.OK Then TextBox1.Text = FolderBrowserDialog1.SelectedPath
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Timer14 measures the folder on every tick and would throw without one.
        If Not IO.Directory.Exists(TextBox1.Text) Then
            MsgBox("Cartella non valida")
            Exit Sub
        End If
        Percorso = TextBox1.Text
        AzioneDown = ComboBox1.Text
        TempoDown = Val(TextBox2.Text)
        ' DimensioniIniziali and iDownload are zeroed so each activation measures from scratch
        ' rather than from an earlier run.
        DimensioniIniziali = 0
        iDownload = 0
        download = True
        Timer13.Stop()
        Timer14.Start()
        Form1.Label14.ForeColor = Color.Green
        Form1.Label14.Text = "Attivata"
        Me.Close()
    End Sub
End Class
