''' <summary>
''' Il conteggio del traffico di Timer11: la base delle schede, il cambio di giorno e gli errori.
''' </summary>
Public Class ConteggioTests
    ' I contatori di oggi dopo qualche giro del programma; nel frattempo il test non legge, perché
    ' una lettura durante una sua scrittura la farebbe fallire (il database è bloccato).
    Private Shared Function Oggi() As DataRow
        Threading.Thread.Sleep(4000)
        Return Tabella("SELECT ByteRicevuti, ByteInviati FROM ByteInternet WHERE Data = date('now', 'localtime')").Rows(0)
    End Function

    <Fact>
    Sub ConDueSchedeLaBaseEQuellaMisurata()
        Esegui("DELETE FROM ByteInternet")
        Esegui("INSERT INTO ByteInternet VALUES (date(@p0), 0, 0, 0)", convertidata(Today.AddDays(-1)))
        ' Il programma gira in una rete sua con due schede accese: ve1 ha già ricevuto 8 KB da ve0.
        Dim rete As String = "mount -t sysfs none /sys && ip link set lo up && echo 1 > /proc/sys/net/ipv6/conf/default/disable_ipv6" &
            " && ip link add ve0 type veth peer name ve1 && ip link set ve0 up && ip link set ve1 up && ip addr add 192.0.2.1/24 dev ve0" &
            " && ip neigh add 192.0.2.2 lladdr $(cat /sys/class/net/ve1/address) dev ve0" &
            " && for n in 1 2 3 4 5 6 7 8; do head -c 1000 /dev/zero > /dev/udp/192.0.2.2/9; done; exec mono Pianifica.exe"
        Dim wm As Process = Process.Start("openbox")
        Process.Start("xdotool", "search --sync --class openbox").WaitForExit(10000)
        Dim programma As Process = Process.Start(New ProcessStartInfo("unshare", "-n -m bash -c '" & rete & "'") With {.WorkingDirectory = Application.StartupPath, .UseShellExecute = False})
        Try
            ' Si chiude la registrazione come un utente, con Alt+F4, e si lascia contare.
            Process.Start("xdotool", "search --sync --name ""^Registrazione Pianifica$"" windowactivate --sync").WaitForExit(30000)
            Process.Start("xdotool", "key alt+F4").WaitForExit()
            Dim avvio As DataRow = Oggi()
            ' Il cambio di giorno riprende la base dalla stessa scheda.
            Process.Start("sqlite3", "-cmd "".timeout 5000"" """ & Application.StartupPath & "/PianificaDB.s3db"" ""DELETE FROM ByteInternet WHERE Data = date('now', 'localtime')""").WaitForExit()
            Dim cambio As DataRow = Oggi()
            Assert.Equal({0L, 0L}, {avvio(0), avvio(1)})
            Assert.Equal({0L, 0L}, {cambio(0), cambio(1)})
        Finally
            programma.Kill()
            wm.Kill()
            Esegui("DELETE FROM ByteInternet")
        End Try
    End Sub

    <Fact>
    Sub IlNuovoGiornoSommaIeriAlPeriodo()
        SuThread(Sub()
                     Dim imp As DataTable = Tabella("SELECT * FROM Impostazioni")
                     Esegui("UPDATE Impostazioni SET DataInizio = date(@p0), Giorni = 30", convertidata(Today.AddDays(-10)))
                     Esegui("DELETE FROM ByteInternet")
                     Esegui("INSERT INTO ByteInternet VALUES (date(@p0), 100, 10, 110)", convertidata(Today.AddDays(-1)))
                     totMese = 0
                     Timer11.Interval = 100
                     Timer11.Start()
                     Dim nuovo As Boolean = Attendi(Function() Tabella("SELECT * FROM ByteInternet").Rows.Count = 2)
                     Timer11.Stop()
                     Esegui("DELETE FROM ByteInternet")
                     Esegui("UPDATE Impostazioni SET DataInizio = date(@p0), Giorni = @p1", convertidata(imp.Rows(0)(1)), imp.Rows(0)(2))
                     Assert.True(nuovo)
                     Assert.Equal(110L, totMese)
                 End Sub)
    End Sub

    <Fact>
    Sub UnErroreFermaIlConteggioMentreIlMessaggioEAperto()
        SuThread(Sub()
                     Dim visto, acceso As Boolean
                     Dim chiudi = Sub(f As Form)
                                      visto = True
                                      acceso = Timer11.Enabled
                                      f.Close()
                                  End Sub
                     ' Senza righe in ByteInternet il tick fallisce a ogni secondo.
                     Esegui("DELETE FROM ByteInternet")
                     QuandoAperto(AddressOf Messaggio, chiudi)
                     Timer11.Start()
                     Assert.True(Attendi(Function() visto))
                     Assert.False(acceso)
                     ' Un salvataggio rifiutato ferma il conteggio solo finché il messaggio è aperto.
                     CambioGiorno()
                     Esegui("CREATE TRIGGER rifiuta BEFORE UPDATE ON ByteInternet BEGIN SELECT RAISE(ABORT, 'bloccato'); END")
                     visto = False
                     QuandoAperto(AddressOf Messaggio, chiudi)
                     Timer11.Start()
                     arrivati = 1
                     aggiorna()
                     Esegui("DROP TRIGGER rifiuta")
                     Esegui("DELETE FROM ByteInternet")
                     arrivati = 0
                     Assert.True(visto)
                     Assert.False(acceso)
                     Assert.True(Timer11.Enabled)
                 End Sub)
    End Sub
End Class
