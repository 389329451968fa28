''' <summary>
''' Runs one power action through Eseg\TOff.exe once the opener has filled the text boxes. TextBox2
''' picks the donow argument. For any value other than "0", it then waits TextBox1 minutes and
''' starts Timer15. It always ends by setting TextBox3 to "1".
''' </summary>
Public Class Form10

    Private Sub Form10_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Chi apre il form riempie i TextBox dopo Show: l'azione parte al primo tick.
        Timer1.Start()
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Timer1.Stop()
        If TextBox2.Text = "0" Then
            Process.Start(Application.StartupPath & "\Eseg\TOff.exe", "/run /systray donow=sd")
        Else
            If TextBox2.Text = "1" Then
                Process.Start(Application.StartupPath & "\Eseg\TOff.exe", "/run /systray donow=sb")
            Else
                Process.Start(Application.StartupPath & "\Eseg\TOff.exe", "/run /systray donow=hh")
            End If
            ControlloTempo = False
            ' Wait takes seconds, so 5 minutes in TextBox1 becomes Wait(300); a value of 0 skips
            ' the wait.
            If CInt(TextBox1.Text) > 0 Then
                'risveglio
                modTimer.Wait(CInt(TextBox1.Text) * 60)
            End If
            Timer15.Start()
        End If
        TextBox3.Text = "1"
    End Sub
End Class
