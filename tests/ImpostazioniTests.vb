''' <summary>
''' Gli editor delle tabelle (Form2, Form3, Form5) e il monitor di Form1: quello che salvano lo usa il codice del modulo.
''' </summary>
Public Class ImpostazioniTests
    <Fact>
    Sub IlPeriodoSalvatoDaForm2SegueInForm1()
        SuThread(Sub()
                     ' The original DataInizio and Giorni are kept here and written back at the
                     ' end of the test.
                     Dim imp As DataTable = Tabella("SELECT * FROM Impostazioni")
                     ' Two traffic rows, 3 and 7 days old, let the displayed total show which days
                     ' the saved period covers.
                     Esegui("INSERT INTO ByteInternet VALUES (date(@p0), 100, 200, 300)", convertidata(Today.AddDays(-3)))
                     Esegui("INSERT INTO ByteInternet VALUES (date(@p0), 1, 2, 3)", convertidata(Today.AddDays(-7)))
                     ' The live counters are zeroed so they add nothing to the total that the
                     ' label must show.
                     arrivati = 0 : inviati = 0 : totale = 0
                     Dim f1 As Form1 = My.Forms.Form1
                     f1.Show()
                     f1.Button1.PerformClick()
                     Dim f2 As Form2 = Application.OpenForms("Form2")
                     ' Un periodo di zero giorni è rifiutato e non cambia le impostazioni (con l'inizio
                     ' domani il ciclo di AggiornaTot non parte, così senza il controllo il test fallisce).
                     QuandoAperto(AddressOf Messaggio, Sub(f) f.Close())
                     f2.DateTimePicker1.Value = Today.AddDays(1)
                     f2.TextBox1.Text = "0"
                     f2.Button1.PerformClick()
                     ' Giorni must still equal the saved value after the 0-day attempt.
                     Assert.Equal(imp.Rows(0)(2), Tabella("SELECT Giorni FROM Impostazioni").Rows(0)(0))
                     f2.DateTimePicker1.Value = Today.AddDays(-5)
                     f2.TextBox1.Text = "10"
                     ' The period starts 5 days ago and lasts 10 days. The row from 3 days ago
                     ' (total 300) falls inside it and the 7-day-old row (total 3) falls outside,
                     ' so the label must read exactly 300.
                     f2.Button1.PerformClick()
                     Dim riga As DataRow = Tabella("SELECT * FROM Impostazioni").Rows(0)
                     Assert.Equal(Today.AddDays(-5), CDate(riga(1)))
                     ' Giorni comes back from the database as a Long, hence 10L.
                     Assert.Equal(10L, riga(2))
                     Assert.True(Attendi(Function() f1.Label8.Text = "KB Totali: 300"))
                     f1.Close()
                     ' Deleting every row dated before today removes both inserted rows.
                     Esegui("DELETE FROM ByteInternet WHERE Data < date('now', 'localtime')")
                     Esegui("UPDATE Impostazioni SET DataInizio = date(@p0), Giorni = @p1", convertidata(imp.Rows(0)(1)), imp.Rows(0)(2))
                 End Sub)
    End Sub

    <Fact>
    Sub LAllarmeDiForm3DisconnetteFinoAllaCancellazione()
        SuThread(Sub()
                     ' The alarm table is emptied so the single alarm added below is the only one
                     ' ControllaAllarme can match.
                     Esegui("DELETE FROM AllarmiConnessione")
                     ' Richieste() returns accumulated text; keeping its length lets the check
                     ' look only at requests made after this point.
                     Dim prima As Integer = Richieste().Length
                     Dim f1 As Form1 = My.Forms.Form1
                     f1.Show()
                     f1.Button2.PerformClick()
                     Dim f3 As Form3 = Application.OpenForms("Form3")
                     f3.ComboBox1.Text = "Totale"
                     f3.TextBox1.Text = "100"
                     f3.ComboBox2.Text = "Disconnetti"
                     f3.ComboBox3.Text = "Giorno"
                     f3.Button1.PerformClick()
                     ' totale = 200 exceeds the 100 KB threshold set on Totale, so the direct
                     ' ControllaAllarme call must send Disconnetti and open Form4.
                     totale = 200
                     ControllaAllarme()
                     Assert.True(Attendi(Function() Richieste().Substring(prima).Contains("Disconnetti")))
                     Dim f4 As Form4 = Application.OpenForms("Form4")
                     ' Only the end of Form4's label is compared: the alarm's fields joined by ' -
                     ' '.
                     Assert.EndsWith(" - Totale - 100 KB - Disconnetti - Giorno", f4.Label2.Text)
                     f4.Close()
                     ' Button2 deletes the alarm, so a second ControllaAllarme call with the same
                     ' total must open no Form4.
                     f3.Button2.PerformClick()
                     Assert.Equal(0, Tabella("SELECT * FROM AllarmiConnessione").Rows.Count)
                     ControllaAllarme()
                     Assert.False(VerificaFormAperto("Form4"))
                     ' totale is shared state and goes back to 0 so later tests do not trip
                     ' alarms.
                     totale = 0
                     f3.Close()
                     f1.Close()
                 End Sub)
    End Sub

    <Fact>
    Sub IlRisveglioDiForm5VaACalcoloRisveglio()
        SuThread(Sub()
                     Esegui("DELETE FROM Risvegli")
                     ' attivata is set while CalcoloRisveglio is checked and is cleared again
                     ' before the forms close.
                     attivata = True
                     Dim f1 As Form1 = My.Forms.Form1
                     f1.Show()
                     f1.Button3.PerformClick()
                     Dim f5 As Form5 = Application.OpenForms("Form5")
                     ' Characters 3 to 5 of OggiDomani, combined with 07:00, make the expected
                     ' wake-up 07:00 of the next day.
                     f5.ComboBox1.Text = OggiDomani.Substring(3, 3)
                     f5.DateTimePicker1.Value = Today.AddHours(7)
                     Dim adesso As Integer = Now.Hour * 60 + Now.Minute
                     f5.Button1.PerformClick()
                     ' Counted in minutes, 420 is 07:00 and 1440 is a full day. At 22:30 (adesso =
                     ' 1350) the result must be 510, and the lower bound 509 allows the clock to
                     ' pass a minute between reading adesso and the call.
                     Assert.InRange(CalcoloRisveglio(), 420 + 1440 - adesso - 1, 420 + 1440 - adesso)
                     f5.Button2.PerformClick()
                     ' Once Button2 has removed the entry, CalcoloRisveglio must return 0.
                     Assert.Equal(0, CalcoloRisveglio())
                     attivata = False
                     f5.Close()
                     f1.Close()
                 End Sub)
    End Sub

    <Fact>
    Sub IlMonitorSpentoRestaSalvatoERiaccesoRiprendeIlConteggio()
        Dim file As String = Application.StartupPath & "/monitor.txt"
        ' monitor.txt holds True before Form1 loads, so the form must start with CheckBox2 checked
        ' and Timer11 stopped.
        IO.File.WriteAllText(file, "True")
        SuThread(Sub()
                     Dim f1 As Form1 = My.Forms.Form1
                     f1.Show()
                     Assert.True(f1.CheckBox2.Checked)
                     Assert.False(Timer11.Enabled)
                     Assert.Equal("True", IO.File.ReadAllText(file).Trim())
                     ' Unchecking must rewrite the file to False and start Timer11 at once.
                     f1.CheckBox2.Checked = False
                     Assert.Equal("False", IO.File.ReadAllText(file).Trim())
                     Assert.True(Timer11.Enabled)
                     f1.Close()
                 End Sub)
        IO.File.Delete(file)
    End Sub
End Class
