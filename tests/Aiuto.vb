<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Aiuti dei test: il programma gira nella cartella dei test (Application.StartupPath).
''' </summary>
Module Aiuto
    ' Un solo thread STA per tutti i test, come il programma: in Mono i timer di Windows Forms
    ' non scattano più in un thread nuovo dopo che un altro thread ha elaborato messaggi ed è finito.
    Private coda As New Collections.Concurrent.BlockingCollection(Of Action)
    Private interfaccia As Threading.Thread

    ''' <summary>
    ''' Esegue il test nel thread dell'interfaccia, con icona e timer del modulo nuovi; alla fine
    ''' chiude i form aperti, così i form predefiniti (My.Forms) tornano nuovi.
    ''' </summary>
    Sub SuThread(ByVal corpo As Action)
        If interfaccia Is Nothing Then
            interfaccia = New Threading.Thread(Sub()
                                                   For Each a As Action In coda.GetConsumingEnumerable()
                                                       a()
                                                   Next
                                               End Sub)
            interfaccia.IsBackground = True
            interfaccia.SetApartmentState(Threading.ApartmentState.STA)
            interfaccia.Start()
        End If
        Dim errore As Exception = Nothing
        Dim fatto As New Threading.ManualResetEvent(False)
        coda.Add(Sub()
                     Try
                         PreparaTimer()
                         corpo()
                     Catch ex As Exception
                         errore = ex
                     End Try
                     For Each t As Timer In {Timer11, Timer12, Timer13, Timer14, Timer15, Timer16}
                         t.Stop()
                     Next
                     For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                         f.Dispose()
                     Next
                     fatto.Set()
                 End Sub)
        fatto.WaitOne()
        If errore IsNot Nothing Then Throw New Exception(errore.ToString)
    End Sub

    ' L'icona e i timer del modulo, come li crea Sub Main.
    Sub PreparaTimer()
        nfiIcona = New NotifyIcon
        Timer11 = New Timer With {.Interval = 1000}
        Timer12 = New Timer With {.Interval = 2000}
        Timer13 = New Timer With {.Interval = 60000}
        Timer14 = New Timer With {.Interval = 30000}
        Timer15 = New Timer With {.Interval = 20000}
        Timer16 = New Timer With {.Interval = 500}
    End Sub

    Function Tabella(ByVal sql As String) As DataTable
        Dim ds As New DataSet
        Dim da As New SQLiteDataAdapter(sql, "Data Source=" & Application.StartupPath & "\PianificaDB.s3db")
        da.Fill(ds)
        Return ds.Tables(0)
    End Function

    ''' <summary>
    ''' Esegue un comando sul database; i valori vanno nei parametri @p0, @p1...
    ''' </summary>
    Sub Esegui(ByVal sql As String, ByVal ParamArray valori() As Object)
        Dim con As New SQLiteConnection("Data Source=" & Application.StartupPath & "\PianificaDB.s3db")
        con.Open()
        Dim cmd As New SQLiteCommand(sql, con)
        For n As Integer = 0 To valori.Length - 1
            cmd.Parameters.AddWithValue("@p" & n, valori(n))
        Next
        cmd.ExecuteNonQuery()
        con.Close()
    End Sub

    ''' <summary>
    ''' Elabora i messaggi finché la condizione è vera, al massimo per i secondi dati.
    ''' </summary>
    Function Attendi(ByVal condizione As Func(Of Boolean), Optional ByVal secondi As Integer = 10) As Boolean
        Dim fine As Date = Now.AddSeconds(secondi)
        Do Until condizione() OrElse Now > fine
            Application.DoEvents()
            Threading.Thread.Sleep(50)
        Loop
        Return condizione()
    End Function

    ''' <summary>
    ''' Vero per la finestra di un MsgBox.
    ''' </summary>
    Function Messaggio(ByVal f As Form) As Boolean
        Return f.GetType.Name = "MessageBoxForm"
    End Function

    ''' <summary>
    ''' Appena si apre un form che soddisfa la condizione (anche un dialogo modale o un MsgBox), esegue l'azione.
    ''' </summary>
    Sub QuandoAperto(ByVal condizione As Func(Of Form, Boolean), ByVal azione As Action(Of Form))
        Dim t As New Timer With {.Interval = 100}
        AddHandler t.Tick, Sub()
                               For Each f As Form In Application.OpenForms
                                   If condizione(f) Then
                                       t.Stop()
                                       azione(f)
                                       Exit For
                                   End If
                               Next
                           End Sub
        t.Start()
    End Sub

    ''' <summary>
    ''' Le richieste registrate dai programmi di Eseg (TOff, Disconnetti, MuoviMouse).
    ''' </summary>
    Function Richieste() As String
        Dim file As String = Application.StartupPath & "/Eseg/Richieste.log"
        If IO.File.Exists(file) Then Return IO.File.ReadAllText(file)
        Return ""
    End Function
End Module
