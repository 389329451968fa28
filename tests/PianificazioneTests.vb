''' <summary>
''' Checks the scheduling features driven from Form1: a Form9 schedule row run by Timer13, the Form7
''' inactivity limits, Form14's clearing of ByteInternet, the default plan from Button16 and the
''' Button10 on/off switch. Tests that need Timer13 call Attiva with 'Attivata' first and with
''' 'Disattivata' afterwards. Results go into locals, and the tables and state are reset before the
''' Assert calls, so a failed assertion still leaves them clean.
''' </summary>
Public Class PianificazioneTests
    ' Scrive lo stato e lo applica come Button10: con 'Attivata' carica le tabelle e avvia Timer13.
    Private Shared Sub Attiva(ByVal stato As String)
        Esegui("UPDATE Stato SET situazione = @p0 WHERE ID = 1", stato)
        èAttivata()
    End Sub

    <Fact>
    Sub RigaDiForm9EseguitaDaTimer13()
        SuThread(Sub()
                     ' The schedule uses the current minute, so near the end of a minute the test
                     ' waits for the next one. At second 55 it sleeps (61 − 55) × 1000 = 6000 ms
                     ' and resumes at about second 1.
                     If Now.Second > 50 Then Threading.Thread.Sleep((61 - Now.Second) * 1000)
                     Attiva("Attivata")
                     My.Forms.Form1.Show()
                     My.Forms.Form1.Button9.PerformClick()
                     ' Characters 0 to 2 of OggiDomani, paired with Now, make the row due in this
                     ' very minute.
                     My.Forms.Form9.ComboBox1.SelectedItem = OggiDomani.Substring(0, 3)
                     My.Forms.Form9.DateTimePicker1.Value = Now
                     My.Forms.Form9.ComboBox2.SelectedItem = "Hibernate"
                     My.Forms.Form9.Button1.PerformClick()
                     Timer13.Interval = 100
                     ' The outcome is kept in fatto rather than asserted here, so the state is
                     ' switched off and the row removed first.
                     Dim fatto As Boolean = Attendi(Function() My.Forms.Form10.Label2.Text = "Hibernate")
                     Attiva("Disattivata")
                     ' The row just added is the last one in the grid; selecting one of its cells
                     ' makes Button2 delete it, which leaves Pianifica empty.
                     My.Forms.Form9.DataGridView1.CurrentCell = My.Forms.Form9.DataGridView1.Rows(My.Forms.Form9.DataGridView1.Rows.Count - 1).Cells(1)
                     My.Forms.Form9.Button2.PerformClick()
                     ' Blocca is shared and is put back to False after the action so the next test
                     ' starts unblocked.
                     Blocca = False
                     Assert.True(fatto)
                     Assert.Equal("2", My.Forms.Form10.TextBox2.Text)
                     Assert.Equal(0, Tabella("SELECT * FROM Pianifica").Rows.Count)
                 End Sub)
    End Sub

    <Fact>
    Sub InattivitaDiForm7UsataDaTimer13()
        SuThread(Sub()
                     ' Nessun risveglio e un'azione fra 5 minuti: lo standby finisce 2 minuti prima.
                     If Now.AddMinutes(5).Date <> Today Then Threading.Thread.Sleep(Today.AddDays(1) - Now)
                     Esegui("DELETE FROM Risvegli")
                     ' HH.mm drops the seconds, so the real gap to the action is between four and
                     ' five minutes.
                     Esegui("INSERT INTO Pianifica (Giorno, Ora, Azione) VALUES (@p0, @p1, 'Hibernate')", OggiDomani.Substring(0, 3), Now.AddMinutes(5).ToString("HH.mm"))
                     Attiva("Attivata")
                     My.Forms.Form1.Show()
                     My.Forms.Form1.Button8.PerformClick()
                     My.Forms.Form7.CheckBox1.Checked = False
                     My.Forms.Form7.TextBox1.Text = "5"
                     My.Forms.Form7.Button1.PerformClick()
                     Blocca = False
                     ' 600 seconds since the last input is past the 5-minute limit, so Timer13
                     ' should act on its next tick.
                     SecondiDaUltimoInput = 600
                     Timer13.Interval = 100
                     Dim fatto As Boolean = Attendi(Function() My.Forms.Form10.Label2.Text = "Standby")
                     Dim modo As String = My.Forms.Form10.TextBox2.Text
                     Dim minuti As String = My.Forms.Form10.TextBox1.Text
                     ' Con i due limiti e nessun risveglio, dopo lo standby viene l'hibernate.
                     Esegui("UPDATE Inattivita SET Hibernate = '20'")
                     ' aggSospensioni reloads the limits after the direct table update, and Blocca
                     ' and the idle time are set again so the second limit starts from the same
                     ' conditions.
                     aggSospensioni()
                     Blocca = False
                     SecondiDaUltimoInput = 600
                     Dim poiHibernate As Boolean = Attendi(Function() My.Forms.Form10.Label2.Text = "Hibernate")
                     Attiva("Disattivata")
                     ' Both limits return to 'mai' and the plan is emptied before anything is
                     ' asserted.
                     Esegui("UPDATE Inattivita SET Standby = 'mai', Hibernate = 'mai'")
                     Esegui("DELETE FROM Pianifica")
                     Blocca = False
                     Assert.True(fatto)
                     Assert.Equal("1", modo)
                     ' Taking two minutes off a gap of four to five minutes gives the accepted
                     ' range of 2 to 3.
                     Assert.InRange(CInt(minuti), 2, 3)
                     Assert.True(poiHibernate)
                 End Sub)
    End Sub

    <Fact>
    Sub Form14SvuotaByteInternetERiavvia()
        SuThread(Sub()
                     Esegui("INSERT INTO ByteInternet VALUES (date('now', '-1 day'), 100, 50, 150)")
                     ' The hour-long interval keeps Timer16 from firing during the test. Only
                     ' whether Button1 enabled it is checked, and it is stopped before asserting.
                     Timer16.Interval = 3600000
                     My.Forms.Form1.Show()
                     My.Forms.Form1.Button17.PerformClick()
                     ' The confirmation is answered Yes so Form14 goes on to empty the table.
                     QuandoAperto(AddressOf Messaggio, Sub(f) f.DialogResult = DialogResult.Yes)
                     My.Forms.Form14.Button1.PerformClick()
                     Dim riavvio As Boolean = Timer16.Enabled
                     Timer16.Stop()
                     Assert.True(riavvio)
                     Assert.Equal(0, Tabella("SELECT * FROM ByteInternet").Rows.Count)
                 End Sub)
    End Sub

    <Fact>
    Sub Button16ScriveLaPianificazionePredefinita()
        SuThread(Sub()
                     My.Forms.Form1.Show()
                     QuandoAperto(AddressOf Messaggio, Sub(f) f.DialogResult = DialogResult.Yes)
                     My.Forms.Form1.Button16.PerformClick()
                     Dim pianifica As DataTable = Tabella("SELECT Giorno || ' ' || Ora || ' ' || Azione FROM Pianifica ORDER BY ID")
                     Dim risvegli As DataTable = Tabella("SELECT Giorno || ' ' || Ora FROM Risvegli ORDER BY ID")
                     Dim inattivita As DataTable = Tabella("SELECT * FROM Inattivita")
                     ' Both tables are emptied right after being read, so they are clean even if
                     ' an assertion fails.
                     Esegui("DELETE FROM Pianifica")
                     Esegui("DELETE FROM Risvegli")
                     ' The default plan has 10 action rows, with the ninth still Hibernate and the
                     ' tenth Spegnimento, and 9 wake-up rows.
                     Assert.Equal(10, pianifica.Rows.Count)
                     Assert.Equal("Lun 12.05 Hibernate", pianifica.Rows(0)(0))
                     Assert.Equal("Gio 18.05 Hibernate", pianifica.Rows(8)(0))
                     Assert.Equal("Ven 18.05 Spegnimento", pianifica.Rows(9)(0))
                     Assert.Equal(9, risvegli.Rows.Count)
                     Assert.Equal("Mar 07.55", risvegli.Rows(0)(0))
                     Assert.Equal("Lun 13.55", risvegli.Rows(4)(0))
                     Assert.Equal("Ven 13.55", risvegli.Rows(8)(0))
                     Assert.Equal(1, inattivita.Rows.Count)
                     Assert.Equal("mai", inattivita.Rows(0)(1))
                     Assert.Equal("mai", inattivita.Rows(0)(2))
                 End Sub)
    End Sub

    <Fact>
    Sub Button10CambiaLoStato()
        SuThread(Sub()
                     Attiva("Disattivata")
                     My.Forms.Form1.Show()
                     My.Forms.Form1.Button10.PerformClick()
                     ' Label10 and Timer13 are read after the first click, before the second click
                     ' switches everything back.
                     Dim acceso As Boolean = My.Forms.Form1.Label10.Visible And Timer13.Enabled
                     Dim stato As Object = Tabella("SELECT situazione FROM Stato").Rows(0)(0)
                     My.Forms.Form1.Button10.PerformClick()
                     Assert.True(acceso)
                     Assert.Equal("Attivata", stato)
                     Assert.False(My.Forms.Form1.Label10.Visible Or Timer13.Enabled)
                     Assert.Equal("Disattivata", Tabella("SELECT situazione FROM Stato").Rows(0)(0))
                 End Sub)
    End Sub
End Class
