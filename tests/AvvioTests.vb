''' <summary>
''' I passi dell'avvio (Sub Main) sui file che il programma carica e sulle funzioni di Windows sostituite.
''' </summary>
Public Class AvvioTests
    <Fact>
    Sub LaConnessioneRisultaAttiva()
        Assert.True(ConnectionState.ConnessioneInternet)
    End Sub

    <Fact>
    Sub CambioGiornoInserisceLaRigaDiOggi()
        SuThread(Sub()
                     Esegui("DELETE FROM ByteInternet")
                     CambioGiorno()
                     Assert.Equal(1, Tabella("SELECT * FROM ByteInternet WHERE Data = date('now', 'localtime')").Rows.Count)
                 End Sub)
    End Sub

    <Fact>
    Sub AggiornaTotSpostaLInizioPerPeriodiInteriESommaIlPeriodo()
        SuThread(Sub()
                     Esegui("UPDATE Impostazioni SET DataInizio = date(@p0), Giorni = 30", convertidata(Today.AddDays(-45)))
                     Esegui("DELETE FROM ByteInternet")
                     Esegui("INSERT INTO ByteInternet VALUES (date(@p0), 100, 10, 110)", convertidata(Today.AddDays(-1)))
                     Esegui("INSERT INTO ByteInternet VALUES (date(@p0), 900, 90, 990)", convertidata(Today.AddDays(-20)))
                     AggiornaTot()
                     Assert.Equal(Today.AddDays(-15), CDate(Tabella("SELECT DataInizio FROM Impostazioni").Rows(0)(0)))
                     Assert.Equal(100L, arrMese)
                     Assert.Equal(110L, totMese)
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
                     ControlloTempo = False
                     Dim inizio As Date = Now
                     modTimer.Wait(3)
                     Dim secondi As Double = (Now - inizio).TotalSeconds
                     Assert.InRange(secondi, 2.9, 6)
                 End Sub)
    End Sub

    <Fact>
    Sub IlConteggioDiInattivitaSegueIlDisplay()
        SuThread(Sub()
                     CambioGiorno()
                     Timer11.Interval = 200
                     Timer11.Start()
                     Assert.True(Attendi(Function() TicksSinceLastInput >= 2))
                     Process.Start("xdotool", "mousemove_relative 5 5").WaitForExit()
                     Assert.True(Attendi(Function() TicksSinceLastInput = 0, 3))
                     Timer11.Stop()
                 End Sub)
    End Sub
End Class
