''' <summary>
''' Plays the system beep on each timer tick from form load until five beeps have sounded, while the
''' button closes the form.
''' </summary>
Public Class Form4
   Dim i As Integer

   Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
      Me.Close()
   End Sub

   Private Sub Form4_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
      i = 0
      Timer1.Start()
   End Sub

   Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
      My.Computer.Audio.PlaySystemSound(System.Media.SystemSounds.Beep)
      i = i + 1
      ' The count is checked after it is raised, so five beeps play before the timer stops.
      If i >= 5 Then Timer1.Stop()
   End Sub
End Class
