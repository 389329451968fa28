''' <summary>
''' Drives three automatic triggers end to end through the UI, each inside SuThread: a watched
''' process that ends, a download folder holding a .part file, and a lost network connection. Each
''' test fills in a settings form and checks that Form1 reports 'Attivata'. It then sets Timer14 to
''' 100 ms, requires Attendi to see Timer14 disabled, and reads the chosen action and minutes back
''' from Form10. The libc declarations let the network test move its own thread into a fresh network
''' namespace and back again.
''' </summary>
Public Class ControlloTests
    Declare Function unshare Lib "libc" (ByVal flags As Integer) As Integer
    Declare Function setns Lib "libc" (ByVal fd As Integer, ByVal flags As Integer) As Integer
    Declare Function open Lib "libc" (ByVal percorso As String, ByVal modo As Integer) As Integer

    <Fact>
    Sub ProgrammaTerminatoIbernaIlPC()
        SuThread(Sub()
                     ' The process is started before Form8 is filled in, so the watched program
                     ' already exists when the watch is activated.
                     Dim p As Process = Process.Start("sleep", "1")
                     My.Forms.Form1.Show()
                     My.Forms.Form1.Button6.PerformClick()
                     My.Forms.Form8.ComboBox1.SelectedItem = "sleep"
                     My.Forms.Form8.ComboBox2.SelectedItem = "Hibernate"
                     My.Forms.Form8.TextBox1.Text = "5"
                     My.Forms.Form8.Button1.PerformClick()
                     Assert.Equal("Attivata", My.Forms.Form1.Label12.Text)
                     ' Il primo controllo avviene a programma già terminato.
                     p.WaitForExit()
                     ' The 100 ms interval keeps the wait short; the test then requires Timer14 to
                     ' stop itself once the action has been triggered.
                     Timer14.Interval = 100
                     Assert.True(Attendi(Function() Not Timer14.Enabled))
                     Assert.Equal("Hibernate", My.Forms.Form10.Label2.Text)
                     Assert.Equal("5", My.Forms.Form10.TextBox1.Text)
                 End Sub)
    End Sub

    <Fact>
    Sub DownloadFermoSpegneIlPC()
        Dim cartella As String = Application.StartupPath & "/Scaricati"
        Directory.CreateDirectory(cartella)
        ' The .part file gives the download watch something to find in the folder; the whole
        ' folder is deleted after SuThread returns.
        File.WriteAllText(cartella & "/file.part", "dati")
        SuThread(Sub()
                     My.Forms.Form1.Show()
                     My.Forms.Form1.Button11.PerformClick()
                     ' Senza cartella la sorveglianza non parte.
                     QuandoAperto(AddressOf Messaggio, Sub(f) f.Close())
                     My.Forms.Form12.Button1.PerformClick()
                     ' After the empty-folder attempt Timer14 must still be stopped, so the
                     ' rejection happened before any watch began.
                     Assert.False(Timer14.Enabled)
                     My.Forms.Form12.TextBox1.Text = cartella
                     My.Forms.Form12.ComboBox1.SelectedItem = "Spegnimento"
                     My.Forms.Form12.Button1.PerformClick()
                     Assert.Equal("Attivata", My.Forms.Form1.Label14.Text)
                     ' Closing and reopening Form1 checks that the 'Attivata' state survives the
                     ' close and reopen of the form.
                     My.Forms.Form1.Close()
                     My.Forms.Form1.Show()
                     Assert.Equal("Attivata", My.Forms.Form1.Label14.Text)
                     Timer14.Interval = 100
                     Assert.True(Attendi(Function() Not Timer14.Enabled))
                     ' iDownload is shared module state, and the test requires it to hold 16 once
                     ' the timer has stopped.
                     Assert.Equal(16S, iDownload)
                     Assert.Equal("Spegnimento", My.Forms.Form10.Label2.Text)
                     ' Spegnimento is expected to give '0' in TextBox2, where the scheduling tests
                     ' expect '1' for Standby and '2' for Hibernate.
                     Assert.Equal("0", My.Forms.Form10.TextBox2.Text)
                 End Sub)
        Directory.Delete(cartella, True)
    End Sub

    <Fact>
    Sub ConnessionePersaMetteInStandby()
        SuThread(Sub()
                     ' Il thread passa in un namespace di rete nuovo, solo loopback spento, e alla fine torna al suo.
                     Dim rete As Integer = open("/proc/thread-self/ns/net", 0)
                     ' 0x40000000 is CLONE_NEWNET, and unshare returns 0 on success; with only a
                     ' loopback that is down, every connection check in the new namespace fails.
                     Assert.Equal(0, unshare(&H40000000))
                     Try
                         My.Forms.Form1.Show()
                         My.Forms.Form1.Button7.PerformClick()
                         My.Forms.Form11.TextBox1.Text = "30"
                         My.Forms.Form11.Button1.PerformClick()
                         Assert.Equal("Attivata", My.Forms.Form1.Label13.Text)
                         Timer14.Interval = 100
                         Assert.True(Attendi(Function() Not Timer14.Enabled))
                         Assert.Equal("Standby", My.Forms.Form10.Label2.Text)
                         Assert.Equal("30", My.Forms.Form10.TextBox1.Text)
                     Finally
                         ' setns runs in Finally, so the thread returns to the namespace saved in
                         ' rete even when an assertion throws, and it does not stay cut off from
                         ' the network.
                         setns(rete, &H40000000)
                     End Try
                 End Sub)
    End Sub
End Class
