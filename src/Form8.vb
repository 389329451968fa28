''' <summary>
''' Arms the process watch. Load lists running process names. Confirm stores the process, action and
''' delay in shared fields, resets iProcesso, stops Timer13, starts Timer14 and marks Form1's
''' Label12 active.
''' </summary>
Public Class Form8

    Private Sub Form8_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        NumericBox.TextBoxToNumeric(TextBox1, False, False)
        For Each p As Process In Process.GetProcesses
            ' Several processes can share a name, so each name is listed once.
            If Not ComboBox1.Items.Contains(p.ProcessName) Then ComboBox1.Items.Add(p.ProcessName)
        Next
        ComboBox2.SelectedIndex = 0
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ProcessoEsaminato = ComboBox1.Text
        AzioneProcesso = ComboBox2.Text
        TempoProcesso = Val(TextBox1.Text)
        iProcesso = 0
        Timer13.Stop()
        Timer14.Start()
        Form1.Label12.ForeColor = Color.Green
        Form1.Label12.Text = "Attivata"
        Me.Close()
    End Sub
End Class
