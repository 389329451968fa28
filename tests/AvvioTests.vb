''' <summary>
''' I passi dell'avvio (Sub Main) sui file che il programma carica e sulle funzioni di Windows sostituite.
''' </summary>
Public Class AvvioTests
    ''' <summary>
    ''' Runs outside SuThread, since it only reads a property and needs no form, timer or database.
    ''' </summary>
    <Fact>
    Sub LaConnessioneRisultaAttiva()
        Assert.True(ConnectionState.ConnessioneInternet)
    End Sub

    <Fact>
    Sub CambioGiornoInserisceLaRigaDiOggi()
        SuThread(Sub()
                     ' The table is emptied first, so a count of one shows that CambioGiorno added
                     ' today's row.
                     Esegui("DELETE FROM ByteInternet")
                     CambioGiorno()
                     Assert.Equal(1, Tabella("SELECT * FROM ByteInternet WHERE Data = date('now', 'localtime')").Rows.Count)
                 End Sub)
    End Sub

    <Fact>
    Sub AggiornaTotSpostaLInizioPerPeriodiInteriESommaIlPeriodo()
        SuThread(Sub()
                     ' With a start 45 days ago and 30-day periods, one step moves the start to 15
                     ' days ago. Only yesterday's row (100 received, 110 total) is then inside the
                     ' period; the row from 20 days ago is not.
                     Esegui("UPDATE Impostazioni SET DataInizio = date(@p0), Giorni = 30", convertidata(Today.AddDays(-45)))
                     Esegui("DELETE FROM ByteInternet")
                     Esegui("INSERT INTO ByteInternet VALUES (date(@p0), 100, 10, 110)", convertidata(Today.AddDays(-1)))
                     Esegui("INSERT INTO ByteInternet VALUES (date(@p0), 900, 90, 990)", convertidata(Today.AddDays(-20)))
                     AggiornaTot()
                     Assert.Equal(Today.AddDays(-15), CDate(Tabella("SELECT DataInizio FROM Impostazioni").Rows(0)(0)))
                     Assert.Equal(100L, arrMese)
                     Assert.Equal(110L, totMese)
                     ' The rows are cleared so later tests start from an empty ByteInternet.
                     Esegui("DELETE FROM ByteInternet")
                 End Sub)
    End Sub

    <Fact>
    Sub UnaPasswordMalformataERifiutata()
        Assert.False(controllaPassword("12"))
        Assert.False(controllaPassword("12ab34cd"))
    End Sub

    <Fact>
    Sub WaitTornaQuandoScattaIlTimer()
        SuThread(Sub()
                     ' Zero secondi tornano subito; la riserva chiude un'attesa sbagliata dopo 2 s.
                     Dim riserva As New Timer With {.Interval = 2000}
                     AddHandler riserva.Tick, Sub() ControlloTempo = True
                     ControlloTempo = False
                     Dim inizio As Date = Now
                     riserva.Start()
                     ' Wait(0) must return within a second, before the 2-second reserve timer
                     ' would end it by setting ControlloTempo.
                     modTimer.Wait(0)
                     riserva.Stop()
                     Assert.InRange((Now - inizio).TotalSeconds, 0, 1)
                     ' Cleared again in case the reserve set it; Wait(3) should then take about
                     ' three seconds, and the upper bound allows for a slow message loop.
                     ControlloTempo = False
                     inizio = Now
                     modTimer.Wait(3)
                     Dim secondi As Double = (Now - inizio).TotalSeconds
                     Assert.InRange(secondi, 2.9, 6)
                 End Sub)
    End Sub

    <Fact>
    Sub SenzaSbTxtLAvvioMostraLErrore()
        Dim sb As String = Application.StartupPath & "/sb.txt"
        ' sb.txt is moved aside, and Finally puts it back even when SuThread throws.
        File.Move(sb, sb & ".tmp")
        Try
            SuThread(Sub()
                         Dim avvisato As Boolean
                         QuandoAperto(AddressOf Messaggio,
                                      Sub(f)
                                          avvisato = True
                                          f.Close()
                                      End Sub)
                         ' Come all'avvio, i timer non ci sono ancora.
                         Timer11 = Nothing : Timer12 = Nothing : Timer13 = Nothing : Timer14 = Nothing : Timer15 = Nothing : Timer16 = Nothing
                         Try
                             ' With sb.txt missing, Main must show a message box; QuandoAperto
                             ' closes it so the test does not stay blocked on it.
                             Main()
                         Finally
                             ' The timers set to Nothing are recreated, because SuThread's cleanup
                             ' calls Stop on each one.
                             PreparaTimer()
                         End Try
                         Assert.True(avvisato)
                     End Sub)
        Finally
            File.Move(sb & ".tmp", sb)
        End Try
    End Sub

    <Fact>
    Sub IlConteggioDiInattivitaSegueIlDisplay()
        SuThread(Sub()
                     ' CambioGiorno makes sure today's ByteInternet row exists, which Timer11's
                     ' tick needs.
                     CambioGiorno()
                     ' A 200 ms tick lets SecondiDaUltimoInput reach 2 without input, then drop to
                     ' 0 within 3 seconds after xdotool moves the pointer.
                     Timer11.Interval = 200
                     Timer11.Start()
                     Assert.True(Attendi(Function() SecondiDaUltimoInput >= 2))
                     Process.Start("xdotool", "mousemove_relative 5 5").WaitForExit()
                     Assert.True(Attendi(Function() SecondiDaUltimoInput = 0, 3))
                     Timer11.Stop()
                 End Sub)
    End Sub
End Class
