' Runs a tray application that meters Internet traffic per day and per billing period in a SQLite
' database, raises traffic alarms, and asks Form10 for standby, hibernate or shutdown on a
' schedule, after inactivity, or when a watched process, the connection or a download folder goes
' quiet. Main checks the licence, records the adapter counters as a baseline, creates the timers,
' calls Init and CambioGiorno, then runs a formless message loop. Timer11 ticks every second,
' measuring traffic, saving it and handling the change of day; Timer13 ticks every minute to apply
' the schedule and inactivity limits; Timer14 serves the watches. All of them share the module
' fields: counters in KB, and the datasets Risvegli, Pianifica, Inattività and AllarmeSet, which
' must be loaded by aggSospensioni and AggiornaAllarme before any tick reads them.
Imports System.Runtime.InteropServices
Imports System.IO
Imports System.Threading
Imports System.Data.SQLite
Module Module1
    'variabili pubbliche per processo
    Friend ProcessoEsaminato As String = ""
    ''' <summary>
    ''' Working set seen on the previous Timer14 tick; a tick that finds the same value counts
    ''' towards the idle limit.
    ''' </summary>
    Dim memtemp As Long = 0
    Friend MemoriaProcesso As Long
    ''' <summary>
    ''' Action names are matched against "Stanby", "Hibernate" and "Spegnimento"; any other text
    ''' still ends the watch, but with no action.
    ''' </summary>
    Friend AzioneProcesso, AzioneConn As String
    ''' <summary>
    ''' Minutes handed to Standby or Hibernate when the watch fires.
    ''' </summary>
    Friend TempoProcesso, TempoConn As Integer
    ''' <summary>
    ''' Consecutive Timer14 ticks with an unchanged working set; the action fires at 5.
    ''' </summary>
    Friend iProcesso As Integer
    Dim IdAllarmi(10) As Integer
    ''' <summary>
    ''' When true and no process is watched, Timer14 acts on the first tick that finds the
    ''' connection down.
    ''' </summary>
    Friend ConnPersa As Boolean = False
    ''' <summary>
    ''' All in KB. arrivati, inviati and totale are today's figures; the Mese sums cover earlier
    ''' days of the current period; the già values are the adapter counters at the moment of the
    ''' baseline, subtracted so traffic from before it is not counted.
    ''' </summary>
    Friend arrivati, inviati, totale, arrMese, invMese, totMese, giàArrivati, giàInviati As Long
    ''' <summary>
    ''' Rounded MB values, used to choose between a KB and an MB label.
    ''' </summary>
    Dim MBarrivati, MBinviati, MBtotale As Double
    ''' <summary>
    ''' KB already counted today before the current baseline, taken from the database at startup or
    ''' carried over when the connection dropped.
    ''' </summary>
    Friend prArr, prInv, prTot As Long
    Friend Oggi As Date
    ''' <summary>
    ''' Loaded by aggSospensioni (first three) and AggiornaAllarme (last); the ticks read them
    ''' without checking for Nothing.
    ''' </summary>
    Dim Risvegli, Inattività, Pianifica, AllarmeSet As DataSet
    Friend HiberDopoStand As Boolean = False 'dopo essere andato in standby va in hibernate
    ''' <summary>
    ''' Set at the end of every Timer13 tick that gets through without an exception.
    ''' </summary>
    Friend ControlloTempo As Boolean = False
    Friend AzioneDown As String
    Friend TempoDown As Integer
    ''' <summary>
    ''' Download-folder watch: Percorso is the folder, DimensioniIniziali its last measured size in
    ''' bytes, iDownload the count of ticks with no growth.
    ''' </summary>
    Friend download As Boolean = False
    ''' <summary>
    ''' diff and coddd are filled by controllaPassword2 with the days since install and the code
    ''' built from the install folder's creation time.
    ''' </summary>
    Friend Percorso, diff, coddd As String
    Friend DimensioniIniziali As Long
    Friend iDownload As Short
    Friend WithEvents nfiIcona As NotifyIcon
    Friend WithEvents MenuContestuale As ContextMenu
    Friend WithEvents mnuCont1 As MenuItem
    Friend WithEvents mnuCont2 As MenuItem
    Friend WithEvents mnuContSep0 As MenuItem
    Friend WithEvents mnuContEsci As MenuItem
    Friend WithEvents Timer11 As System.Windows.Forms.Timer
    Friend WithEvents Timer12 As System.Windows.Forms.Timer
    Friend WithEvents Timer13 As System.Windows.Forms.Timer
    Friend WithEvents Timer14 As System.Windows.Forms.Timer
    Friend WithEvents Timer15 As System.Windows.Forms.Timer
    Friend WithEvents Timer16 As System.Windows.Forms.Timer
    ''' <summary>
    ''' Set when the trial has expired; Main then exits instead of running the message loop.
    ''' </summary>
    Friend esci As Boolean
    Friend attivata As Boolean
    ''' <summary>
    ''' Set by Standby and Hibernate; while true Timer13 skips the inactivity checks, and Timer15
    ''' clears it after three of its ticks.
    ''' </summary>
    Friend Blocca As Boolean
    Dim iblocca As Short
    ''' <summary>
    ''' Read from monitor.txt in Main; when true the one-second loop is never started.
    ''' </summary>
    Friend MonitorDisattivato As Boolean = False

    ''' <summary>
    ''' Fills LASTINPUTINFO with the tick count of the last keyboard or mouse input.
    ''' </summary>
    Public Declare Function GetLastInputInfo Lib "User32.dll" (ByRef plii As LASTINPUTINFO) As Boolean

    ''' <summary>
    ''' Wraps the WinINet connection test so the rest of the module only sees a Boolean.
    ''' </summary>
    Class ConnectionState
        <DllImport("wininet.dll")> _
        Private Shared Function InternetGetConnectedState( _
    ByRef Description As Integer, _
    ByVal ReservedValue As Integer) _
    As Boolean
        End Function
        ''' <summary>
        ''' The flags written into Desc are discarded; only the overall connected result is used.
        ''' </summary>
        Public Shared Function ConnessioneInternet() As Boolean

            Dim Desc As Integer
            Return InternetGetConnectedState(Desc, 0)
        End Function
    End Class

    ''' <summary>
    ''' Layout of the Win32 structure; cbSize must hold the structure size before the call, and
    ''' dwTime comes back in milliseconds on the same clock as Environment.TickCount.
    ''' </summary>
    Public Structure LASTINPUTINFO
        Public cbSize As Integer
        Public dwTime As Integer
    End Structure
    ''' <summary>
    ''' Refreshed every Timer11 tick and reset to 0 by each sleep action, so the inactivity limits
    ''' count afresh after a resume.
    ''' </summary>
    Friend SecondiDaUltimoInput As Long = 0

    ''' <summary>
    ''' The Stato table's first row decides whether scheduling is active; an empty table makes
    ''' Rows(0) throw, and the exception goes to the caller's handler.
    ''' </summary>
    Public Sub èAttivata()
        Dim ds As New DataSet
        ' The adapter opens and closes the connection itself during Fill, so no explicit Open is
        ' needed for reads.
        Dim con As New SQLiteConnection("Providername=System.Data.SQLite;Data Source=" & Application.StartupPath & "\PianificaDB.s3db")
        Dim sql As String = "SELECT * FROM Stato"
        Dim da As New SQLiteDataAdapter(sql, con)
        da.Fill(ds, "stato")
        If ds.Tables(0).Rows(0).Item(1).ToString = "Attivata" Then
            attivata = True
            Form1.Label10.Visible = True
            Form1.Label11.Visible = False
            ' Must run before Timer13.Start, because the first tick reads Pianifica, Inattività
            ' and Risvegli.
            aggSospensioni()
            Timer13.Start()
        Else
            attivata = False
            Form1.Label10.Visible = False
            Form1.Label11.Visible = True
            Timer13.Stop()
        End If
    End Sub

    ''' <summary>
    ''' Loads today's and tomorrow's wake times, prunes tomorrow's down to the earliest, then loads
    ''' today's scheduled actions and the inactivity limits. CalcoloRisveglio relies on that
    ''' pruning. Any error is only shown, and the datasets loaded before it keep their new contents.
    ''' </summary>
    Public Sub aggSospensioni()
        Try
            ' OggiDomani gives six characters: today's three-letter code followed by tomorrow's.
            ' For example, Monday gives "LunMar", so giornoOggi is "Lun" and giornoDomani is "Mar".
            Dim giornoOggi As String = OggiDomani.Substring(0, 3)
            Dim giornoDomani As String = OggiDomani.Substring(3, 3)
            ' Risvegli rows hold the day code in column 1 and an "HH:mm" time in column 2.
            Dim sql As String = "SELECT * FROM Risvegli WHERE giorno = @da OR giorno = @a"
            Dim con As New SQLiteConnection("Providername=System.Data.SQLite;Data Source=" & Application.StartupPath & "\PianificaDB.s3db")
            Dim da As New SQLiteDataAdapter(sql, con)
            da.SelectCommand.Parameters.AddWithValue("@da", giornoOggi)
            da.SelectCommand.Parameters.AddWithValue("@a", giornoDomani)
            Risvegli = New DataSet
            da.Fill(Risvegli, "Risvegli")
            ' 1440 minutes is one past the last minute of a day, so any real time beats it; if
            ' tomorrow has no row, oraMin stays empty.
            Dim minutiMin As Integer = 24 * 60
            Dim oraMin As String = ""
            For Each myRow As DataRow In Risvegli.Tables(0).Rows
                If myRow(1) = giornoDomani Then
                    ' Characters 0-1 are hours and 3-4 minutes, so "07:30" gives 7 × 60 + 30 =
                    ' 450. The strict "<" keeps the first of several equal times.
                    If ((CInt(myRow(2).ToString.Substring(0, 2)) * 60 + CInt(myRow(2).ToString.Substring(3, 2))) < minutiMin) Then
                        oraMin = myRow(2)
                        minutiMin = CInt(myRow(2).ToString.Substring(0, 2)) * 60 + CInt(myRow(2).ToString.Substring(3, 2))
                    End If
                End If
            Next
            ' MAXLOOP fixes the For bound once, while MA follows the last valid index as rows are
            ' removed.
            Dim MAXLOOP As Integer = Risvegli.Tables(0).Rows.Count - 1
            Dim MA As Integer = Risvegli.Tables(0).Rows.Count - 1
            ' Deleting a row shifts the next one into index j, so j is stepped back to revisit it.
            ' Example on Monday with rows Lun 08:00, Mar 09:00, Mar 07:00 and oraMin "07:00": j =
            ' 1 deletes Mar 09:00, j goes back to 0 and MA to 1, then j = 1 keeps Mar 07:00 and
            ' equals MA, ending the loop. An empty table gives MA = -1 and no pass at all.
            For j As Integer = 0 To MAXLOOP
                If (Risvegli.Tables(0).Rows(j).Item(1) = giornoDomani) Then
                    ' Tomorrow rows whose time equals oraMin are all kept, so ties survive
                    ' together.
                    If (Risvegli.Tables(0).Rows(j).Item(2) = oraMin) Then
                    Else
                        Risvegli.Tables(0).Rows(j).Delete()
                        Risvegli.Tables(0).AcceptChanges()
                        j -= 1
                        MA -= 1
                    End If
                End If
                If (j = MA) Then Exit For
            Next
            ' Pianifica holds today's actions: column 2 the "HH:mm" time, column 3 the action
            ' name.
            sql = "SELECT * FROM Pianifica WHERE giorno = @da"
            da = New SQLiteDataAdapter(sql, con)
            da.SelectCommand.Parameters.AddWithValue("@da", giornoOggi)
            Pianifica = New DataSet
            da.Fill(Pianifica, "Pianifica")
            ' Only the first row is read later: column 1 is the standby limit and column 2 the
            ' hibernate limit, each in minutes or "mai" to disable it.
            sql = "SELECT * FROM Inattivita"
            da = New SQLiteDataAdapter(sql, con)
            Inattività = New DataSet
            da.Fill(Inattività, "Inattivita")
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The codes must match the giorno column of Risvegli and Pianifica; every weekday is covered,
    ''' so the result always has six characters.
    ''' </summary>
    Public Function OggiDomani() As String
        Dim giorno As String = ""
        Select Case Today.DayOfWeek
            Case DayOfWeek.Monday
                giorno = "LunMar"
            Case DayOfWeek.Tuesday
                giorno = "MarMer"
            Case DayOfWeek.Wednesday
                giorno = "MerGio"
            Case DayOfWeek.Thursday
                giorno = "GioVen"
            Case DayOfWeek.Friday
                giorno = "VenSab"
            Case DayOfWeek.Saturday
                giorno = "SabDom"
            Case DayOfWeek.Sunday
                giorno = "DomLun"
        End Select
        Return giorno
    End Function

    ''' <summary>
    ''' While connected, reads the first non-loopback adapter that is up and turns its counters into
    ''' today's KB: counter in KB + carry-over − baseline. Example: 50,000 KB received, baseline
    ''' 48,000, carry-over 1,200 gives 3,200 KB. Only that one adapter is counted because of Exit
    ''' For.
    ''' </summary>
    Public Sub controlla()
        'Controllo connessione Internet
        If ConnectionState.ConnessioneInternet Then
            Dim nics = Net.NetworkInformation.NetworkInterface.GetAllNetworkInterfaces()
            For Each adapter As System.Net.NetworkInformation.NetworkInterface In nics
                If adapter.NetworkInterfaceType <> System.Net.NetworkInformation.NetworkInterfaceType.Loopback Then
                    If (adapter.OperationalStatus = System.Net.NetworkInformation.OperationalStatus.Up) Then
                        Form1.Label2.Visible = False
                        Form1.Label3.Visible = True
                        Dim stats = adapter.GetIPv4Statistics()
                        ' Integer division truncates to whole KB before the baseline is
                        ' subtracted.
                        arrivati = (stats.BytesReceived \ 1024) + prArr - giàArrivati
                        inviati = (stats.BytesSent \ 1024) + prInv - giàInviati
                        totale = inviati + arrivati
                        MBarrivati = Math.Round(arrivati / 1024, 2)
                        MBinviati = Math.Round(inviati / 1024, 2)
                        MBtotale = Math.Round(totale / 1024, 2)
                        ' The switch follows the rounded value: 1,020 KB is 0.996 MB, rounded to
                        ' 1, so the label already reads "MB Ricevuti: 1".
                        If MBarrivati < 1 Then
                            Form1.lbl1.Text = "KB Ricevuti: " + arrivati.ToString("n0")
                        Else
                            Form1.lbl1.Text = "MB Ricevuti: " + MBarrivati.ToString
                        End If
                        If MBinviati < 1 Then
                            Form1.lbl2.Text = "KB Inviati: " + inviati.ToString("n0")
                        Else
                            Form1.lbl2.Text = "MB Inviati: " + MBinviati.ToString
                        End If
                        If MBtotale < 1 Then
                            Form1.lbl3.Text = "KB Totali: " + totale.ToString("n0")
                        Else
                            Form1.lbl3.Text = "MB Totali: " + MBtotale.ToString
                        End If
                        AggiornanfiIcona(arrivati, inviati, totale)
                        Exit For
                    End If
                End If
            Next
        Else
            ' Offline branch: saves today's figures, then makes them the carry-over and zeroes the
            ' baselines, so the next online reading adds the adapter's whole counter on top.
            ' Repeating this every offline tick changes nothing, since arrivati and inviati stay
            ' fixed.
            If Form1.Label3.Visible = True Then
                Form1.Label3.Visible = False
                Form1.Label2.Visible = True
            End If
            'aggiorno il database in precedenza e ricomincio con data attuali del contatore del sistema
            aggiorna()
            ' Must follow aggiorna, which saves the same arrivati and inviati about to become the
            ' carry-over.
            prArr = arrivati
            prInv = inviati
            giàArrivati = 0
            giàInviati = 0
        End If
    End Sub

    ''' <summary>
    ''' Keeps today's ByteInternet row in step with the counters. A missing row is inserted with
    ''' zeros and the schedule reloaded; otherwise it is written only when the stored received or
    ''' sent value differs, which avoids a write on most one-second ticks. Dates go through
    ''' convertidata and SQLite date() on both sides of the comparison.
    ''' </summary>
    Public Sub aggiorna()
        Dim con As New SQLiteConnection("Providername=System.Data.SQLite;Data Source=" & Application.StartupPath & "\PianificaDB.s3db")
        Try
            Dim sql As String = "SELECT * FROM ByteInternet WHERE Data = date(@data)"
            Dim da As New SQLiteDataAdapter(sql, con)
            da.SelectCommand.Parameters.AddWithValue("@data", convertidata(Today))
            Dim ds As New DataSet
            da.Fill(ds, "ByteInternet")
            'inserisco il giorno se è nuovo
            If ds.Tables(0).Rows.Count = 0 Then
                ' Column 1 of the row is received KB and column 2 sent KB, which is what the
                ' ElseIf compares; the total is not compared since it is their sum.
                con.Open()
                sql = "INSERT INTO ByteInternet (Data, ByteRicevuti, ByteInviati, ByteTotali) VALUES (date(@data), 0, 0, 0)"
                Dim cmd As New SQLiteCommand(sql, con)
                cmd.Parameters.AddWithValue("@data", convertidata(Today))
                cmd.ExecuteNonQuery()
                con.Close()
                'nuovo giorno, se è il caso aggiorno tutto
                aggSospensioni()
            ElseIf (ds.Tables(0).Rows(0).Item(1) <> arrivati) Or (ds.Tables(0).Rows(0).Item(2) <> inviati) Then
                con.Open()
                sql = "UPDATE ByteInternet SET ByteRicevuti = @ric, ByteInviati = @inv, ByteTotali = @tot WHERE Data = date(@data)"
                Dim cmd As New SQLiteCommand(sql, con)
                cmd.Parameters.AddWithValue("@ric", arrivati)
                cmd.Parameters.AddWithValue("@inv", inviati)
                cmd.Parameters.AddWithValue("@tot", totale)
                cmd.Parameters.AddWithValue("@data", convertidata(Today))
                cmd.ExecuteNonQuery()
                con.Close()
            End If
        Catch ex As Exception
            ' Open may have run before the failure, so the connection is closed here too.
            con.Close()
            ' The one-second loop waits while the message is open, so no new box piles up.
            Timer11.Stop()
            MsgBox(ex.Message)
            Timer11.Start()
        End Try
    End Sub

    ''' <summary>
    ''' Builds the tray tooltip from KB inputs, one line each for download, upload and total.
    ''' </summary>
    Public Sub AggiornanfiIcona(ByVal ric As Long, ByVal inv As Long, ByVal tot As Long)
        Dim testo As String = "Pianifica" & Environment.NewLine
        Dim ricMB, invMB, totMB As Double
        ricMB = Math.Round(ric / 1024, 2)
        invMB = Math.Round(inv / 1024, 2)
        totMB = Math.Round(tot / 1024, 2)
        ' Inputs are KB. Below 1 MB the whole KB figure is shown.
        If ricMB < 1 Then
            testo += "Dw: " & ric.ToString("n0") & "Kb" & Environment.NewLine
        Else
            testo += "Dw: " & ricMB.ToString & "Mb" & Environment.NewLine
        End If
        If invMB < 1 Then
            testo += "Up: " & inv.ToString("n0") & "Kb" & Environment.NewLine
        Else
            testo += "Up: " & invMB.ToString & "Mb" & Environment.NewLine
        End If
        If totMB < 1 Then
            testo += "Tot: " & tot.ToString("n0") & "Kb"
        Else
            testo += "Tot: " & totMB.ToString & "Mb"
        End If
        nfiIcona.Text = testo
    End Sub

    ''' <summary>
    ''' Builds the tray icon from Icona.ico in the startup folder and its context menu, then loads
    ''' the activation state and schedule. The menu handler matches items by text, so the captions
    ''' below must stay equal to its Case strings.
    ''' </summary>
    Private Sub Init()
        nfiIcona = New NotifyIcon
        nfiIcona.Icon = New System.Drawing.Icon(Application.StartupPath & "\Icona.ico")
        nfiIcona.Text = "Pianifica"
        MenuContestuale = New ContextMenu()
        mnuCont1 = New MenuItem()
        mnuCont2 = New MenuItem()
        mnuContSep0 = New MenuItem()
        mnuContEsci = New MenuItem()
        mnuCont1.Text = "Apri &Pianifica"
        mnuContSep0.Text = "-"
        mnuContEsci.Text = "&Esci"
        SecondiDaUltimoInput = 0
        MenuContestuale.MenuItems.AddRange(New MenuItem() {mnuCont1, mnuContSep0, mnuContEsci})
        nfiIcona.ContextMenu = MenuContestuale
        ' èAttivata starts or stops Timer13, so Init may only run after the timers exist.
        Oggi = Today
        èAttivata()
    End Sub

    ''' <summary>
    ''' The first line of sb.txt is the licence key. A matching key returns at once. Otherwise the
    ''' days since the startup folder was created are measured; past 10 days esci is set. In every
    ''' non-matching case the day count and the code are stored and Registr is shown modally.
    ''' </summary>
    Public Sub controllaPassword2()
        Dim gh As String
        ' A missing sb.txt throws here and is handled in Main; an empty file yields Nothing, which
        ' controllaPassword treats as invalid.
        Dim passw As New StreamReader(Application.StartupPath & "\sb.txt")
        gh = passw.ReadLine()
        passw.Close()
        If controllaPassword(gh) Then
            Exit Sub
        Else
            Dim difft As System.TimeSpan
            Dim cre, adesso As DateTime
            ' Date drops the time of day, so the difference is a whole number of days; a folder
            ' created 11 days ago gives 11, which passes the limit.
            cre = My.Computer.FileSystem.GetDirectoryInfo(Application.StartupPath & "").CreationTime.Date
            adesso = Now.Date
            difft = adesso.Subtract(cre)
            If (difft.TotalDays > 10) Then
                Dim te2 As Object
                te2 = My.Computer.FileSystem.GetDirectoryInfo(Application.StartupPath & "").CreationTime.ToString
                MsgBox("Per continuare ad utilizzare il software è necessario rivolgersi a Mario Rossi - assistenza@software.example, comunicando il seguente codice: " & creaCodice(te2))
                esci = True
            End If
            ' Filled on both the expired and the still-running path, for Registr to read.
            diff = difft.TotalDays.ToString
            Dim te As String
            te = My.Computer.FileSystem.GetDirectoryInfo(Application.StartupPath & "").CreationTime.ToString
            coddd = creaCodice(te)
            Registr.ShowDialog()

        End If
    End Sub

    ''' <summary>
    ''' Startup counterpart of the day change: if today's row exists its stored totals become the
    ''' carry-over, so a restart mid-day continues the day's figures on top of Main's baseline.
    ''' Example: 5,000 KB stored and a later adapter reading 300 KB above the baseline give 5,300.
    ''' Without a row, a zero row is inserted. Period sums and alarms are loaded last.
    ''' </summary>
    Public Sub CambioGiorno()
        Dim ins As Boolean
        Dim con As New SQLiteConnection("Providername=System.Data.SQLite;Data Source=" & Application.StartupPath & "\PianificaDB.s3db")
        Dim sql As String = "SELECT * FROM ByteInternet WHERE Data = date(@data)"
        Dim da As New SQLiteDataAdapter(sql, con)
        da.SelectCommand.Parameters.AddWithValue("@data", convertidata(Today))
        Dim ds As New DataSet
        da.Fill(ds, "ByteInternet")
        ' Exactly one row counts as present; none, or more than one, leads to the insert branch.
        If ds.Tables(0).Rows.Count = 1 Then
            ins = True
        End If
        con.Open()
        If ins Then
            'se il giorno c'è resetto i contatori ad inizio giorno
            If ConnectionState.ConnessioneInternet Then
                Dim nics = Net.NetworkInformation.NetworkInterface.GetAllNetworkInterfaces()
                For Each adapter As Net.NetworkInformation.NetworkInterface In nics
                    If adapter.NetworkInterfaceType <> Net.NetworkInformation.NetworkInterfaceType.Loopback Then
                        If adapter.OperationalStatus = Net.NetworkInformation.OperationalStatus.Up Then
                            Form1.Label2.Visible = False
                            Form1.Label3.Visible = True
                        End If
                    End If
                Next
            End If
            ' Columns 1 to 3 are received, sent and total KB.
            prArr = ds.Tables(0).Rows(0).Item(1)
            prInv = ds.Tables(0).Rows(0).Item(2)
            prTot = ds.Tables(0).Rows(0).Item(3)
            arrivati = prArr
            inviati = prInv
            totale = prTot
            MBarrivati = Math.Round(arrivati / 1024, 2)
            MBinviati = Math.Round(inviati / 1024, 2)
            MBtotale = Math.Round(totale / 1024, 2)
            If MBarrivati < 1 Then
                Form1.lbl1.Text = "KB Ricevuti: " + arrivati.ToString("n0")
            Else
                Form1.lbl1.Text = "MB Ricevuti: " + MBarrivati.ToString
            End If
            If MBinviati < 1 Then
                Form1.lbl2.Text = "KB Inviati: " + inviati.ToString("n0")
            Else
                Form1.lbl2.Text = "MB Inviati: " + MBinviati.ToString
            End If
            If MBtotale < 1 Then
                Form1.lbl3.Text = "KB Totali: " + totale.ToString("n0")
            Else
                Form1.lbl3.Text = "MB Totali: " + MBtotale.ToString
            End If
            AggiornanfiIcona(arrivati, inviati, totale)
        Else
            sql = "INSERT INTO ByteInternet (Data, ByteRicevuti, ByteInviati, ByteTotali) VALUES (date(@data), 0, 0, 0)"
            Dim cmd As New SQLiteCommand(sql, con)
            cmd.Parameters.AddWithValue("@data", convertidata(Today))
            cmd.ExecuteNonQuery()
        End If
        con.Close()
        AggiornaTot()
        AggiornaAllarme()
    End Sub

    ''' <summary>
    ''' STAThread is required for Windows Forms and the tray icon.
    ''' </summary>
    <STAThread()> _
    Sub Main()
        Try
            ' The licence check runs first, but esci is only acted on after the setup below.
            controllaPassword2()
            'prendo i byte anche prima per mettere apposto sui vari giorni
            If ConnectionState.ConnessioneInternet Then
                ' Baseline of the adapter counters at startup, so traffic from before launch is
                ' not added to today.
                Dim nics = Net.NetworkInformation.NetworkInterface.GetAllNetworkInterfaces()
                For Each adapter As Net.NetworkInformation.NetworkInterface In nics
                    If adapter.NetworkInterfaceType <> Net.NetworkInformation.NetworkInterfaceType.Loopback Then
                        If adapter.OperationalStatus = Net.NetworkInformation.OperationalStatus.Up Then
                            Dim stats = adapter.GetIPv4Statistics()
                            giàArrivati = (stats.BytesReceived \ 1024)
                            giàInviati = (stats.BytesSent \ 1024)
                            Exit For
                        End If
                    End If
                Next
            End If
            Timer11 = New System.Windows.Forms.Timer
            Timer12 = New System.Windows.Forms.Timer
            Timer13 = New System.Windows.Forms.Timer
            Timer14 = New System.Windows.Forms.Timer
            Timer15 = New System.Windows.Forms.Timer
            Timer16 = New System.Windows.Forms.Timer
            ' Init must come after the timers are created, because èAttivata calls Timer13.Start
            ' or Stop.
            Init()
            nfiIcona.Visible = True
            Timer11.Interval = 1000
            Timer12.Interval = 2000
            Timer13.Interval = 60000
            Timer15.Interval = 20000
            Timer14.Interval = 30000
            Timer16.Interval = 500
            ' Needs nfiIcona from Init, since it updates the tooltip.
            CambioGiorno()
            If File.Exists(Application.StartupPath & "\monitor.txt") Then
                Dim sRead As New StreamReader(Application.StartupPath & "\monitor.txt")
                ' The line is converted to Boolean, so it must read as True or False; any other
                ' text throws and is reported by the handler below.
                MonitorDisattivato = sRead.ReadLine()
                sRead.Close()
            End If
            If Not MonitorDisattivato Then
                Timer11.Start()
            End If

            If esci Then
                Application.Exit()
            Else
                ' Run without a form keeps the message loop, timers and tray icon alive until
                ' Application.Exit.
                Application.Run()
            End If
        Catch ex As Exception
            ' The timers exist only once the trial check and the baseline have passed.
            If Timer11 IsNot Nothing Then
                Timer11.Stop()
                Timer12.Stop()
                Timer13.Stop()
                Timer14.Stop()
                Timer15.Stop()
                Timer16.Stop()
            End If
            MsgBox(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Dispatches on the item's text rather than on sender identity.
    ''' </summary>
    Sub mnuMenuContestuale(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuContEsci.Click, mnuCont1.Click, mnuCont2.Click
        Select Case CType(sender, MenuItem).Text
            Case "Apri &Pianifica"
                Form1.Show()
            Case "&Esci"
                nfiIcona.Visible = False
                ' Saves today's counters before the process ends.
                aggiorna()
                Application.Exit()
        End Select
    End Sub


    ''' <summary>
    ''' Impostazioni holds the period start in column 1 and the period length in days in column 2.
    ''' The start is moved forward a whole period at a time until it is within the last
    ''' period-length days, saved if moved, and the ByteInternet rows from that start up to
    ''' yesterday are summed. Example: start on day 1, length 30, today day 45: the cut-off is day
    ''' 16, so the start moves to day 31.
    ''' </summary>
    Public Sub AggiornaTot()
        '''''''''TOTALE MESE

        arrMese = 0 : invMese = 0 : totMese = 0
        ' The sums were just zeroed, so an empty range leaves them at 0; today's traffic is left
        ' out because ControllaAllarme adds the live counters itself.
        Dim ds As New DataSet
        Dim con As New SQLiteConnection("Providername=System.Data.SQLite;Data Source=" & Application.StartupPath & "\PianificaDB.s3db")
        Dim sql As String = "SELECT * FROM Impostazioni"
        Dim da As New SQLiteDataAdapter(sql, con)
        da.Fill(ds, "Impostazioni")
        'aggiornamento dataInizio
        Dim DataInizio As Date = ds.Tables(0).Rows(0).Item(1).ToString, DataCalcolo As Date
        ' Today minus (length − 1) days: the earliest start whose period still contains today.
        DataCalcolo = Today.AddDays(1 - ds.Tables(0).Rows(0).Item(2))
        While DataCalcolo > DataInizio
            DataInizio = DataInizio.AddDays(ds.Tables(0).Rows(0).Item(2))
        End While
        ' Writes only when the loop moved the start, comparing the new Date with the stored text.
        If Not DataInizio = ds.Tables(0).Rows(0).Item(1).ToString Then
            Dim cmd As SQLiteCommand
            sql = "UPDATE Impostazioni SET DataInizio = date(@data)"
            cmd = New SQLiteCommand(sql, con)
            cmd.Parameters.AddWithValue("@data", convertidata(DataInizio))
            con.Open()
            cmd.ExecuteNonQuery()
            con.Close()
        End If
        ' Upper bound excludes today; lower bound includes the period start.
        sql = "SELECT * FROM ByteInternet WHERE Data < date(@oggi) AND Data >= date(@inizio)"
        Dim d As New DataSet
        da = New SQLiteDataAdapter(sql, con)
        da.SelectCommand.Parameters.AddWithValue("@oggi", convertidata(Today))
        da.SelectCommand.Parameters.AddWithValue("@inizio", convertidata(DataInizio))
        da.Fill(d, "ByteInternet")
        If d.Tables(0).Rows.Count = 0 Then
            Exit Sub
        Else
            For Each myRow As DataRow In d.Tables(0).Rows
                arrMese += myRow.Item(1)
                invMese += myRow.Item(2)
                totMese += myRow.Item(3)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Formats as yyyy-MM-dd with zero padding, the form SQLite date() expects; month 3 and day 7
    ''' give "-03-07".
    ''' </summary>
    Public Function convertidata(ByVal data As Date) As String
        Dim anno As String = data.Year
        Dim mese, gio As String
        mese = data.Month
        gio = data.Day
        If mese.Length = 1 Then mese = "0" + mese
        If gio.Length = 1 Then gio = "0" + gio
        Return anno & "-" & mese & "-" & gio
    End Function

    Public Sub Timer12_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer12.Tick
    End Sub

    ''' <summary>
    ''' Launches a new copy of Pianifica.exe from the startup folder and ends this one.
    ''' </summary>
    Public Sub Timer16_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer16.Tick
        'riavviare programma
        Process.Start(Application.StartupPath & Path.DirectorySeparatorChar & "Pianifica.exe")
        Application.Exit()
    End Sub

    ''' <summary>
    ''' One-second loop. Same day: measure and save. New day: reload the schedule for the new
    ''' weekday, insert today's zero row, recompute the period sums, zero today's counters and take
    ''' a new adapter baseline so yesterday's traffic is not counted again. It then checks Form10,
    ''' alarms and the idle time.
    ''' </summary>
    Private Sub Timer11_Tick(ByVal sender As Object, _
           ByVal e As System.EventArgs) Handles Timer11.Tick
        Try
            Dim con As New SQLiteConnection("Providername=System.Data.SQLite;Data Source=" & Application.StartupPath & "\PianificaDB.s3db")
            Dim sql As String
            sql = "SELECT * FROM ByteInternet"
            Dim da As New SQLiteDataAdapter(sql, con)
            Dim ds As New DataSet
            da.Fill(ds, "ByteInternet")
            ' The newest day is assumed to be the last row the table returns; an empty table makes
            ' the index −1 throw, and the handler stops the loop.
            Dim ult As String = ds.Tables(0).Rows(ds.Tables(0).Rows.Count - 1).Item(0).ToString
            ' The Data value and Today are both formatted with the current culture and cut at the
            ' first space, leaving just their date parts to compare.
            ult = ult.Substring(0, ult.IndexOf(" "))
            Dim oggi2 As String = Today.ToString
            oggi2 = oggi2.Substring(0, oggi2.IndexOf(" "))
            If ult = oggi2 Then
                ' Order matters: controlla updates the counters that aggiorna then writes.
                controlla() : aggiorna()
            Else
                'nuovo giorno
                Oggi = Today
                èAttivata()
                sql = "INSERT INTO ByteInternet (Data, ByteRicevuti, ByteInviati, ByteTotali) VALUES (date(@data), 0, 0, 0)"
                Dim cmd As New SQLiteCommand(sql, con)
                cmd.Parameters.AddWithValue("@data", convertidata(Today))
                con.Open()
                cmd.ExecuteNonQuery()
                con.Close()
                ' The period sums now take in yesterday, and the period may roll over.
                AggiornaTot()
                ' Zeroed after AggiornaTot, so the period sums already include yesterday's stored
                ' row.
                prArr = 0
                prInv = 0
                prTot = 0
                arrivati = prArr
                inviati = prInv
                totale = prTot
                ' Offline at midnight leaves the old baselines in place.
                If ConnectionState.ConnessioneInternet Then
                    Dim nics = Net.NetworkInformation.NetworkInterface.GetAllNetworkInterfaces()
                    For Each adapter As Net.NetworkInformation.NetworkInterface In nics
                        If adapter.NetworkInterfaceType <> Net.NetworkInformation.NetworkInterfaceType.Loopback Then
                            If adapter.OperationalStatus = Net.NetworkInformation.OperationalStatus.Up Then
                                Dim stats = adapter.GetIPv4Statistics()
                                giàArrivati = (stats.BytesReceived \ 1024)
                                giàInviati = (stats.BytesSent \ 1024)
                                Exit For
                            End If
                        End If
                    Next
                End If
                AggiornanfiIcona(arrivati, inviati, totale)
            End If
            ' Same check as at the top of Timer13_Tick, here run every second instead of every
            ' minute.
            If VerificaFormAperto("Form10") Then
                If Form10.TextBox3.Text = "1" Then
                    Form10.Close()
                    SecondiDaUltimoInput = 0
                End If
            End If
            ' Alarms are only checked while connected.
            If ConnectionState.ConnessioneInternet Then
                ControllaAllarme()
            End If
            'GESTIONE MOUSE
            Dim lii As New LASTINPUTINFO
            ' The structure size must be set or the call fails.
            lii.cbSize = Marshal.SizeOf(lii)
            GetLastInputInfo(lii)
            ' Milliseconds divided by 1000 gives seconds; storing into a Long rounds, so 90,500 ms
            ' becomes 90.
            SecondiDaUltimoInput = (Environment.TickCount - lii.dwTime) / 1000

        Catch ex As Exception
            Timer11.Stop()
            MsgBox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Each tick is 20 seconds, so Blocca clears on the third tick, about a minute after the timer
    ''' starts.
    ''' </summary>
    Private Sub Timer15_Tick(ByVal sender As Object, _
          ByVal e As System.EventArgs) Handles Timer15.Tick
        iblocca += 1
        If iblocca >= 3 Then
            Blocca = False
            iblocca = 0
            Timer15.Stop()
        End If
    End Sub

    Private Sub Timer14_Tick(ByVal sender As Object, _
         ByVal e As System.EventArgs) Handles Timer14.Tick
        ' Checks run in priority order: the watched process first, then lost connection, then
        ' download folder. Only one kind is served per tick. Each finished watch restarts Timer13
        ' when the schedule is active, and stops this timer.
        Dim pr As Process()
        ' The process watch takes precedence; the connection and download watches are only looked
        ' at when no process is named.
        If ProcessoEsaminato <> "" Then
            pr = Process.GetProcessesByName(ProcessoEsaminato)
            ' The process has exited, so the action fires at once.
            If pr.Length = 0 Then
                Select Case AzioneProcesso
                    Case "Stanby"
                        Standby(TempoProcesso)
                    Case "Hibernate"
                        Hibernate(TempoProcesso)
                    Case "Spegnimento"
                        'spegnimento
                        Form10.Show()
                        Form10.TextBox1.Text = "0"
                        Form10.TextBox2.Text = "0"
                        Form10.Label2.Text = "Spegnimento"
                        Form10.TextBox3.Text = ""
                End Select
                If attivata Then Timer13.Start()
                Timer14.Stop()
                ProcessoEsaminato = ""
                Exit Sub
            Else
                ' With several processes of that name, only the first one returned is tracked.
                MemoriaProcesso = pr(0).WorkingSet64
                ' Five consecutive 30-second ticks with an identical working set, about 2.5
                ' minutes, trigger the action.
                If MemoriaProcesso = memtemp Then
                    iProcesso += 1
                    If iProcesso >= 5 Then
                        Select Case AzioneProcesso
                            Case "Stanby"
                                Standby(TempoProcesso)
                            Case "Hibernate"
                                Hibernate(TempoProcesso)
                            Case "Spegnimento"
                                'spegnimento
                                Form10.Show()
                                Form10.TextBox1.Text = "0"
                                Form10.TextBox2.Text = "0"
                                Form10.Label2.Text = "Spegnimento"
                                Form10.TextBox3.Text = ""
                        End Select
                        If attivata Then Timer13.Start()
                        Timer14.Stop()
                        ProcessoEsaminato = ""
                    End If
                Else
                    ' Any change in memory restarts the count from the new value.
                    memtemp = MemoriaProcesso
                    iProcesso = 0
                End If
            End If
        Else
            If ConnPersa Then
                If ConnectionState.ConnessioneInternet Then
                Else
                    Select Case AzioneConn
                        Case "Stanby"
                            Standby(TempoConn)
                        Case "Hibernate"
                            Hibernate(TempoConn)
                        Case "Spegnimento"
                            'spegnimento
                            Form10.Show()
                            Form10.TextBox1.Text = "0"
                            Form10.TextBox2.Text = "0"
                            Form10.Label2.Text = "Spegnimento"
                            Form10.TextBox3.Text = ""
                    End Select
                    If attivata Then Timer13.Start()
                    Timer14.Stop()
                    ConnPersa = False
                End If
            Else
                If download Then
                    ' Size is summed recursively in bytes over every file below Percorso.
                    Dim d As New IO.DirectoryInfo(Percorso)
                    If (GetDirectoryLength(d) = DimensioniIniziali) Then
                        iDownload += 1
                        ' 16 ticks of 30 seconds: the folder must stop growing for about 8
                        ' minutes.
                        If iDownload >= 16 Then
                            Select Case AzioneDown
                                Case "Stanby"
                                    Standby(TempoDown)
                                Case "Hibernate"
                                    Hibernate(TempoDown)
                                Case "Spegnimento"
                                    'spegnimento
                                    Form10.Show()
                                    Form10.TextBox1.Text = "0"
                                    Form10.TextBox2.Text = "0"
                                    Form10.Label2.Text = "Spegnimento"
                                    Form10.TextBox3.Text = ""
                            End Select
                            If attivata Then Timer13.Start()
                            Timer14.Stop()
                            download = False
                        End If
                    Else
                        ' Growth, or any size change, restarts the count from the new size.
                        DimensioniIniziali = GetDirectoryLength(d)
                        iDownload = 0
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Every minute: finish a pending hibernate, react to Form10's TextBox3, fire any action
    ''' scheduled for the current minute, then apply the inactivity limits. Each path that acts
    ''' jumps to Fine so one tick issues at most one sleep action.
    ''' </summary>
    Private Sub Timer13_Tick(ByVal sender As Object, _
        ByVal e As System.EventArgs) Handles Timer13.Tick
        Try
            Dim minutiMin As Integer = 24 * 60
            Dim oraMin As String = ""


            ' Set before a standby in the both-limits case; the first tick after resume turns it
            ' into a hibernate until the next wake time.
            If HiberDopoStand Then
                HiberDopoStand = False
                Hibernate(CalcoloRisveglio())
                GoTo Fine
            ElseIf Form10.TextBox3.Text = "1" Then
                Form10.Close()
                SecondiDaUltimoInput = 0
                GoTo Fine
            End If

            ' Finds the earliest action later than now (minutiMin, with oraMin holding that row's
            ' action name, not its time) and fires a row whose time equals the current minute.
            ' Example at 14:30 (870) with rows 16:00 and 14:30: the first sets minutiMin to 960,
            ' the second fires.
            For Each myRow As DataRow In Pianifica.Tables(0).Rows
                'verifico prossimo allarme
                If ((CInt(myRow.Item(2).ToString.Substring(0, 2)) * 60 + CInt(myRow.Item(2).ToString.Substring(3, 2))) < minutiMin) And (CInt(myRow.Item(2).ToString.Substring(0, 2)) * 60 + CInt(myRow.Item(2).ToString.Substring(3, 2))) > (Date.Now.Minute + Date.Now.Hour * 60) Then
                    minutiMin = (CInt(myRow.Item(2).ToString.Substring(0, 2)) * 60 + CInt(myRow.Item(2).ToString.Substring(3, 2)))
                    oraMin = myRow.Item(3).ToString
                ElseIf ((CInt(myRow.Item(2).ToString.Substring(0, 2)) * 60 + CInt(myRow.Item(2).ToString.Substring(3, 2))) = Date.Now.Minute + (Date.Now.Hour * 60)) Then
                    'basta azione
                    Dim azione As String = myRow.Item(3).ToString
                    Select Case azione
                        Case "Stanby"
                            Standby(CalcoloRisveglio()) 'stando nel tick delle 14:30 e 20, risveglio sarà alle 14:51 e 20:01
                            'devo calcolare il tempo che mi manca al prossimo risveglio
                            SecondiDaUltimoInput = 0
                            GoTo Fine
                        Case "Hibernate"
                            Hibernate(CalcoloRisveglio())
                            SecondiDaUltimoInput = 0
                            GoTo Fine
                        Case "Spegnimento"
                            'spegnimento
                            Form10.Show()
                            Form10.TextBox1.Text = "0"
                            Form10.TextBox2.Text = "0"
                            Form10.Label2.Text = "Spegnimento"
                            Form10.TextBox3.Text = ""
                            SecondiDaUltimoInput = 0
                            GoTo Fine
                    End Select
                End If
            Next
            ' Turns the time of the next action into minutes from now; at 14:30 with 16:00 next
            ' that is 90. With no later action it becomes 1440 − now.
            minutiMin -= ((Date.Now.Minute + (Date.Now.Hour * 60)))
            If Blocca Then GoTo Fine   'entro qualche secondo da un ripristino dal monitor
            'ora che non devo andare in standby all'orario dell'allarme controllo il tempo trascorso senza input e le costrizioni
            If Inattività.Tables(0).Rows(0).Item(1).ToString = "mai" And Inattività.Tables(0).Rows(0).Item(2).ToString = "mai" Then
            Else
                'niente costrizioni sullo stanby
                If Inattività.Tables(0).Rows(0).Item(1).ToString = "mai" Then
                    ' The stored limits are minutes and SecondiDaUltimoInput is seconds, hence the
                    ' factor 60.
                    If (CInt(Inattività.Tables(0).Rows(0).Item(2)) * 60 <= SecondiDaUltimoInput) Then
                        ' Hibernate-only case: a limit of 30 needs 1,800 seconds without input.
                        Hibernate(CalcoloRisveglio())
                    End If
                ElseIf Inattività.Tables(0).Rows(0).Item(2).ToString = "mai" Then
                    ' Standby only. With no scheduled action left today, sleep until the next wake
                    ' time. Otherwise wake 2 minutes before the action unless a wake time comes
                    ' sooner. For example, an action in 20 minutes and a wake time in 30 gives
                    ' Standby(18). CalcoloRisveglio's 0 (no wake time) is never the sooner one.
                    If (CInt(Inattività.Tables(0).Rows(0).Item(1)) * 60 <= SecondiDaUltimoInput) Then
                        ' An empty oraMin means no action left today.
                        If (oraMin = "") Then
                            Standby(CalcoloRisveglio())
                        ElseIf (CalcoloRisveglio() > 0) And (CalcoloRisveglio() <= (minutiMin - 2)) Then
                            'se è lo stesso giorno e meno di due minuti entro in standby, tanto mi ripristino subito
                            Standby(CalcoloRisveglio())
                        Else
                            Standby(minutiMin - 2)
                        End If
                    Else
                        'non ancora sospendere
                    End If
                Else 'entrambe le opzioni
                    ' Both limits set. If the next wake time falls before the gap between the
                    ' hibernate and standby limits, a plain standby is enough. Otherwise sleep for
                    ' the gap minus 2 and set HiberDopoStand, so the first tick after resume
                    ' hibernates. For example, limits of 10 and 40 with a wake time in 90 minutes
                    ' gives Standby(28). With no wake time (0) the standby is followed by hibernate.
                    If (CInt(Inattività.Tables(0).Rows(0).Item(1)) * 60 <= SecondiDaUltimoInput) Then
                        'sono passati tutti i minimi per andare in standby
                        If CalcoloRisveglio() > 0 And CalcoloRisveglio() < CInt(Inattività.Tables(0).Rows(0).Item(2)) - CInt(Inattività.Tables(0).Rows(0).Item(1)) Then

                            Standby(CalcoloRisveglio())
                        Else
                            'lo faccio andare in standby, ma prima di 2 min dall'allarme lo mando in hibernate
                            HiberDopoStand = True
                            ' The standby lasts the gap between the two limits minus 2 minutes;
                            ' the resume that follows lets the next tick find HiberDopoStand set.
                            Standby(CInt(Inattività.Tables(0).Rows(0).Item(2)) - CInt(Inattività.Tables(0).Rows(0).Item(1)) - 2)  'anche i 2 min dall'hiber, se manca solo uno sarebbe uguale dovendo arrotondare
                        End If
                    Else
                        'non ancora sospendere
                    End If
                End If


            End If
Fine:
            ' Reached by every path, including the early jumps and the Blocca skip.
            ControlloTempo = True ' eseguito controllo programma
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' AllarmeSet columns: 0 id, 1 measure ("Totale", "Download" or "Upload"), 2 threshold in KB, 3
    ''' action, 4 scope. Scope "Giorno" compares today's counter; any other scope adds the period
    ''' sums of earlier days. The first tripped row ends the scan, and any exception is swallowed.
    ''' </summary>
    Public Sub ControllaAllarme()
        Try
            For Each myRow As DataRow In AllarmeSet.Tables(0).Rows
                ' Example with a period alarm on Totale at 500,000 KB: totMese 480,000 plus
                ' today's 25,000 gives 505,000, so it trips.
                If myRow(4) = "Giorno" Then
                    Select Case myRow(1)
                        Case "Totale"
                            If totale >= myRow(2) Then
                                'disconnetto
                                If myRow(3) = "Disconnetti" Then
                                    ' Disconnetti.exe from the Eseg subfolder runs before Form4
                                    ' shows which alarm fired.
                                    Process.Start(Application.StartupPath & "\Eseg\Disconnetti.exe")
                                    Form4.Show()
                                    Form4.Label2.Text = (myRow(0) & " - " & myRow(1) & " - " & myRow(2)) & " KB - " & myRow(3) & " - " & myRow(4)
                                    Exit For
                                Else
                                    Form4.Show()
                                    Form4.Label2.Text = (myRow(0) & " - " & myRow(1) & " - " & myRow(2)) & " KB - " & myRow(3) & " - " & myRow(4)
                                    Exit For
                                End If
                            End If
                        Case "Download"
                            If arrivati >= myRow(2) Then
                                'disconnetto
                                If myRow(3) = "Disconnetti" Then
                                    Process.Start(Application.StartupPath & "\Eseg\Disconnetti.exe")
                                    Form4.Show()
                                    Form4.Label2.Text = (myRow(0) & " - " & myRow(1) & " - " & myRow(2)) & " KB - " & myRow(3) & " - " & myRow(4)
                                    Exit For
                                Else
                                    Form4.Show()
                                    Form4.Label2.Text = (myRow(0) & " - " & myRow(1) & " - " & myRow(2)) & " KB - " & myRow(3) & " - " & myRow(4)
                                    Exit For
                                End If
                            End If
                        Case "Upload"
                            If inviati >= myRow(2) Then
                                'disconnetto
                                If myRow(3) = "Disconnetti" Then
                                    Process.Start(Application.StartupPath & "\Eseg\Disconnetti.exe")
                                    Form4.Show()
                                    Form4.Label2.Text = (myRow(0) & " - " & myRow(1) & " - " & myRow(2)) & " KB - " & myRow(3) & " - " & myRow(4)
                                    Exit For
                                Else
                                    Form4.Show()
                                    Form4.Label2.Text = (myRow(0) & " - " & myRow(1) & " - " & myRow(2)) & " KB - " & myRow(3) & " - " & myRow(4)
                                    Exit For
                                End If
                            End If
                    End Select
                Else
                    Select Case myRow(1)
                        Case "Totale"
                            If (totale + totMese) >= myRow(2) Then
                                'disconnetto
                                If myRow(3) = "Disconnetti" Then
                                    Process.Start(Application.StartupPath & "\Eseg\Disconnetti.exe")
                                    Form4.Show()
                                    Form4.Label2.Text = (myRow(0) & " - " & myRow(1) & " - " & myRow(2)) & " KB - " & myRow(3) & " - " & myRow(4)
                                    Exit For
                                Else
                                    Form4.Show()
                                    Form4.Label2.Text = (myRow(0) & " - " & myRow(1) & " - " & myRow(2)) & " KB - " & myRow(3) & " - " & myRow(4)
                                    Exit For
                                End If
                            End If
                        Case "Download"
                            If (arrivati + arrMese) >= myRow(2) Then
                                'disconnetto
                                If myRow(3) = "Disconnetti" Then
                                    Process.Start(Application.StartupPath & "\Eseg\Disconnetti.exe")
                                    Form4.Show()
                                    Form4.Label2.Text = (myRow(0) & " - " & myRow(1) & " - " & myRow(2)) & " KB - " & myRow(3) & " - " & myRow(4)
                                    Exit For
                                Else
                                    Form4.Show()
                                    Form4.Label2.Text = (myRow(0) & " - " & myRow(1) & " - " & myRow(2)) & " KB - " & myRow(3) & " - " & myRow(4)
                                    Exit For
                                End If
                            End If
                        Case "Upload"
                            If (inviati + invMese) >= myRow(2) Then
                                'disconnetto
                                If myRow(3) = "Disconnetti" Then
                                    Process.Start(Application.StartupPath & "\Eseg\Disconnetti.exe")
                                    Form4.Show()
                                    Form4.Label2.Text = (myRow(0) & " - " & myRow(1) & " - " & myRow(2)) & " KB - " & myRow(3) & " - " & myRow(4)
                                    Exit For
                                Else
                                    Form4.Show()
                                    Form4.Label2.Text = (myRow(0) & " - " & myRow(1) & " - " & myRow(2)) & " KB - " & myRow(3) & " - " & myRow(4)
                                    Exit For
                                End If
                            End If
                    End Select
                End If
            Next
        Catch

        End Try
    End Sub

    ''' <summary>
    ''' Removes the matching alarm from the in-memory set only; the database is untouched. With no
    ''' match, c ends one past the last index and the Delete throws.
    ''' </summary>
    Public Sub CancellaRow(ByVal ID As Integer)
        Dim c As Integer
        Dim MA As Integer = AllarmeSet.Tables(0).Rows.Count - 1
        For c = 0 To MA
            If AllarmeSet.Tables(0).Rows(c).Item(0) = ID Then Exit For
        Next
        AllarmeSet.Tables(0).Rows(c).Delete()
        AllarmeSet.Tables(0).AcceptChanges()
    End Sub

    ''' <summary>
    ''' Reloads the whole alarm table, replacing the previous dataset.
    ''' </summary>
    Public Sub AggiornaAllarme()
        Dim con As New SQLiteConnection("Providername=System.Data.SQLite;Data Source=" & Application.StartupPath & "\PianificaDB.s3db")
        Dim sql As String = "SELECT * FROM AllarmiConnessione"
        Dim da As New SQLiteDataAdapter(sql, con)
        AllarmeSet = New DataSet
        da.Fill(AllarmeSet, "AllarmiConnessione")
    End Sub

    ''' <summary>
    ''' Launches MuoviMouse.exe, resets the idle counter, raises Blocca, then hands Form10 the
    ''' minutes in TextBox1 and the mode in TextBox2 ("1" standby, "2" hibernate; shutdown elsewhere
    ''' sends "0" and "0"), clearing TextBox3. Errors go to the Errore form.
    ''' </summary>
    Public Sub Standby(ByVal tempo As Integer)
        Try
            Process.Start(Application.StartupPath & "\Eseg\MuoviMouse.exe")
            SecondiDaUltimoInput = 0
            ' Blocca stops the next Timer13 ticks from issuing another inactivity sleep straight
            ' after this one.
            Blocca = True : iblocca = 0
            Form10.Show()
            Form10.TextBox1.Text = tempo
            Form10.TextBox2.Text = "1"
            Form10.Label2.Text = "Standby"
            Form10.TextBox3.Text = ""
        Catch ex As Exception
            Errore.Show()
            Errore.TextBox1.Text = ex.ToString
        End Try
    End Sub

    ''' <summary>
    ''' Same hand-off as Standby with mode "2", but without a handler, so errors reach the caller's
    ''' Try.
    ''' </summary>
    Public Sub Hibernate(ByVal tempo As Integer)
        Process.Start(Application.StartupPath & "\Eseg\MuoviMouse.exe")
        SecondiDaUltimoInput = 0
        Blocca = True : iblocca = 0
        Form10.Show()
        Form10.TextBox1.Text = tempo
        Form10.TextBox2.Text = "2"
        Form10.Label2.Text = "Hibernate"
        Form10.TextBox3.Text = ""
    End Sub

    ''' <summary>
    ''' Minutes from now to the next wake: the earliest today's wake later than now, otherwise
    ''' tomorrow's wake + 1440 − now, otherwise 0 when none exists. Example at 22:00 (1320) with
    ''' only tomorrow at 07:00 (420): 420 + 1440 − 1320 = 540.
    ''' </summary>
    Public Function CalcoloRisveglio() As Integer
        Dim giornoDomani As String
        Dim MinutiMin As Integer = 24 * 60
        Dim MinutiTom As Integer = 0
        giornoDomani = OggiDomani.Substring(3, 3)
        For Each myRow As DataRow In Risvegli.Tables(0).Rows
            ' Tomorrow's rows never enter the search for today; after aggSospensioni's pruning
            ' they all hold the same earliest time.
            If myRow(1) = giornoDomani Then
                MinutiTom = (CInt(myRow(2).ToString.Substring(0, 2)) * 60 + CInt(myRow(2).ToString.Substring(3, 2)))
            ElseIf ((CInt(myRow(2).ToString.Substring(0, 2)) * 60 + CInt(myRow(2).ToString.Substring(3, 2))) < MinutiMin) And ((CInt(myRow(2).ToString.Substring(0, 2)) * 60 + CInt(myRow(2).ToString.Substring(3, 2))) > (Date.Now.Minute + Date.Now.Hour * 60)) Then
                MinutiMin = (CInt(myRow(2).ToString.Substring(0, 2)) * 60 + CInt(myRow(2).ToString.Substring(3, 2)))
            End If
        Next
        If MinutiMin = 24 * 60 Then
            If MinutiTom = 0 Then MinutiMin = 0 Else MinutiMin = MinutiTom + 1440 - (Date.Now.Minute + Date.Now.Hour * 60)
        Else
            MinutiMin -= (Date.Now.Minute + Date.Now.Hour * 60)
        End If
        Return MinutiMin
    End Function

    ''' <summary>
    ''' Matches on the form's Name among Application.OpenForms, so a form that was never shown or is
    ''' already closed is not found.
    ''' </summary>
    Public Function VerificaFormAperto(ByVal nomeForm As String) As Boolean
        For Each frm As Form In Application.OpenForms
            If (frm.Name = nomeForm) Then
                Return True
            End If
        Next
        Return False
    End Function

    ''' <summary>
    ''' Recursive total of file lengths in bytes; an unreadable subfolder throws to the caller.
    ''' </summary>
    Private Function GetDirectoryLength(ByVal d As DirectoryInfo) As Long
        Dim di As DirectoryInfo
        Dim fi As FileInfo
        'Add file sizes.
        Dim lunghezza As Long
        For Each di In d.GetDirectories
            lunghezza += GetDirectoryLength(di)
        Next di
        For Each fi In d.GetFiles
            lunghezza += fi.Length
        Next fi
        GetDirectoryLength = lunghezza
    End Function
    ''' <summary>
    ''' Turns a date-time string into a number: spaces, dots, dashes and colons become slashes, each
    ''' numeric piece is multiplied in (a 0 counts as 1), and the product is multiplied by 1706.
    ''' Example: pieces 12, 3 and 0 give 12 × 3 × 1 = 36, then 36 × 1706 = 61,416. A non-numeric
    ''' piece makes CInt throw, and a too-large product overflows the Long; the string depends on
    ''' the current culture's date format.
    ''' </summary>
    Public Function creaCodice(ByVal testo As String) As String
        testo = testo.Replace(" ", "/")
        testo = testo.Replace(".", "/")
        testo = testo.Replace("-", "/")
        testo = testo.Replace(":", "/")
        Dim res As Long = 1
        For Each str As String In testo.Split("/")
            Dim ts As Integer = CInt(str)
            If ts = 0 Then ts = 1
            res = res * ts
        Next
        res = res * 1706
        Dim res_ris As String = res.ToString
        Return res_ris
    End Function
    ''' <summary>
    ''' Drops the first two and last two characters, multiplies the rest by 1706 and compares it
    ''' with creaCodice of the startup folder's creation time. A key under four characters, Nothing,
    ''' or non-numeric text throws inside the Try and returns False.
    ''' </summary>
    Public Function controllaPassword(ByVal password As String) As Boolean
        Try
            password = password.Remove(0, 2) 'tolgo le prime due cifre, son casuali
            Dim lung As Integer = password.Length - 2
            password = password.Remove(lung, 2) 'tolgo le ultime due cifre, son casuali
            password = CLng(password) * 1706
            'verifico se la data del programma
            Dim ris As String = My.Computer.FileSystem.GetDirectoryInfo(Application.StartupPath & "").CreationTime.ToString
            If CLng(password) = CLng(creaCodice(ris)) Then
                Return True 'valida
            Else
                Return False 'data non valida per la password
            End If

        Catch ex As Exception
            Return False 'password non valida (non è al formato giusto es solo numeri)
        End Try
    End Function
End Module
