' Main window: it shows received, sent and total kilobyte counts for the day and for the month,
' reports which options are on, opens the other windows and documents, and resets or toggles rows
' in the schedule database. At load it reads the monitor flag from monitor.txt. While that flag is
' False, Timer1 calls controlla1, which turns the shared counters into label text. The check box
' writes the flag back and starts or stops Timer1. Each database button opens PianificaDB.s3db in
' the program folder, runs its commands and closes it.
Imports System
Imports System.Runtime.InteropServices
Imports System.Data
Imports System.IO
Imports System.Data.SQLite

Public Class Form1
    'numero di MB nel mese
    Dim MBarrivati As Double
    ''' <summary>
    ''' MBarrivati, MBinviati and MBtotale are scratch values: controlla1 fills them first with the
    ''' monthly sums and then overwrites them with the daily counts.
    ''' </summary>
    Dim MBinviati As Double
    Dim MBtotale As Double
    Dim mydataset As DataSet
    ''' <summary>
    ''' Mirrors the check box and monitor.txt; Timer1 runs only while it is False.
    ''' </summary>
    Dim monitor As Boolean = False
    Dim banner As Boolean = False

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        Form2.Show()

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Form3.Show()
    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' CBool accepts the "True" or "False" that CheckBox2_CheckedChanged writes. Any other
        ' first line makes the conversion throw during load.
        If IO.File.Exists(Application.StartupPath & "\monitor.txt") Then
            Dim SR As New StreamReader(Application.StartupPath & "\monitor.txt")
            monitor = CBool(SR.ReadLine)
            SR.Close()
        End If
        If IO.File.Exists(Application.StartupPath & "\banner.txt") Then
            Dim SR1 As New StreamReader(Application.StartupPath & "\banner.txt")
            banner = CBool(SR1.ReadLine)
            SR1.Close()
        End If
        AggiornaTot()
        ' Each shared option value only turns its label green with "Attivata". Otherwise the label
        ' keeps its designer text.
        If ProcessoEsaminato <> "" Then
            Label12.ForeColor = Color.Green
            Label12.Text = "Attivata"
        End If
        If ConnPersa Then
            Label13.ForeColor = Color.Green
            Label13.Text = "Attivata"
        End If
        If download Then
            Label14.ForeColor = Color.Green
            Label14.Text = "Attivata"
        End If
        ' Exactly one of Label10 and Label11 is made visible. Button10 later reads Label10.Visible
        ' to decide which state to write.
        If attivata Then
            Label10.Visible = True
        Else
            Label11.Visible = True
        End If
        If monitor = False Then
            Timer1.Start()
        Else
            ' Setting Checked raises CheckBox2_CheckedChanged. That rewrites monitor.txt with
            ' "True", sets MonitorDisattivato and stops Timer1, so the saved state is applied
            ' through the same path as a click.
            CheckBox2.Checked = True
        End If

    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick

        controlla1()

    End Sub
    ''' <summary>
    ''' Counters are treated as kilobytes and divided by 1024. A value is shown in MB only when its
    ''' rounded result reaches 1. For example, 800 KB gives 0.78 and shows "KB Ricevuti: 800". 1019
    ''' KB gives 0.9951, which rounds to 1, so it shows "MB Ricevuti: 1".
    ''' </summary>
    Sub controlla1()

        'numero di MB al mese
        MBarrivati = Math.Round((arrivati + arrMese) / 1024, 2)
        MBinviati = Math.Round((inviati + invMese) / 1024, 2)
        ' Monthly figures add the running day counters to the stored month totals.
        MBtotale = Math.Round((totale + totMese) / 1024, 2)
        'KB al mese
        If MBarrivati < 1 Then
            Label6.Text = "KB Ricevuti: " & (arrivati + arrMese).ToString("n0")
        Else
            Label6.Text = "MB Ricevuti: " & MBarrivati.ToString
        End If
        If MBinviati < 1 Then
            Label7.Text = "KB Inviati: " & (inviati + invMese).ToString("n0")
        Else
            Label7.Text = "MB Inviati: " & MBinviati.ToString
        End If
        If MBtotale < 1 Then
            Label8.Text = "KB Totali: " & (totale + totMese).ToString("n0")
        Else
            Label8.Text = "MB Totali: " & MBtotale.ToString
        End If
        'numero di MB rispetto al giorno
        MBarrivati = Math.Round(arrivati / 1024, 2)
        MBinviati = Math.Round(inviati / 1024, 2)
        ' The daily labels use only the day counters, without the month totals.
        MBtotale = Math.Round(totale / 1024, 2)
        'KB rispetto al giorno
        If MBarrivati < 1 Then
            lbl1.Text = "KB Ricevuti: " & arrivati.ToString("n0")
        Else
            lbl1.Text = "MB Ricevuti: " & MBarrivati.ToString
        End If
        If MBinviati < 1 Then
            lbl2.Text = "KB Inviati: " & inviati.ToString("n0")
        Else
            lbl2.Text = "MB Inviati: " & MBinviati.ToString
        End If
        If MBtotale < 1 Then
            lbl3.Text = "KB Totali: " & totale.ToString("n0")
        Else
            lbl3.Text = "MB Totali: " & MBtotale.ToString
        End If
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Form6.Show()

    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Form6.Show()
        ' Reuses the same form that Button4 shows and overwrites its text box, title and label
        ' after Show. A later Button4 click therefore finds these texts still set.
        Form6.TextBox2.Text = "2"
        Form6.Text = "Hibernate con risveglio"
        Form6.Label1.Text = "Poni il PC in Hibernate e fai in modo che si risvegli tra"

    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Form5.Show()

    End Sub

    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        Form7.Show()

    End Sub

    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        Form9.Show()

    End Sub

    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
        Dim comando As String
        Dim cmd As SQLiteCommand
        Dim myconnection As New SQLiteConnection("Providername=System.Data.SQLite;Data Source=" & Application.StartupPath & "\PianificaDB.s3db")
        myconnection.Open()
        ' The new state is the opposite of the one shown: hidden Label10 writes 'Attivata',
        ' visible Label10 writes 'Disattivata'. Only the UPDATE is inside the Try, so an error
        ' while opening the connection leaves the handler.
        If Label10.Visible = False Then
            comando = "UPDATE Stato SET situazione = 'Attivata' WHERE ID = 1"
        Else
            comando = "UPDATE Stato SET situazione = 'Disattivata' WHERE ID = 1"
        End If
        cmd = New SQLiteCommand(comando, myconnection)
        Try
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox("errore " & ex.Message)
        End Try
        myconnection.Close()
        èAttivata()
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Form8.Show()
    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        Form11.Show()
    End Sub

    Private Sub Button11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button11.Click
        Form12.Show()
    End Sub

    Private Sub Button15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button15.Click
        Process.Start(Application.StartupPath & "\Licenza.txt")
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Process.Start("mailto:info@softwarehouse.example")
    End Sub

    Private Sub Button13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button13.Click
        Process.Start(Application.StartupPath & "\GuidaPianifica.doc")
    End Sub

    Private Sub Button12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button12.Click
        Process.Start(Application.StartupPath & "\Guida.pdf")
    End Sub

    Private Sub Button14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button14.Click
        Registr.Show()
    End Sub

    Private Sub Button16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button16.Click
        ' Statements run one at a time without a transaction. An error midway leaves the rows
        ' already deleted or inserted in place, and the Catch only closes the connection and shows
        ' the message.
        If MsgBox("I dati inseriti in precedenza verranno cancellati e verranno ripristinate le pianificazioni predefinite, confermi l'operazione?", MsgBoxStyle.YesNo) = vbYes Then
            Dim myconnection As New SQLiteConnection("Providername=System.Data.SQLite;Data Source=" & Application.StartupPath & "\PianificaDB.s3db")
            Try
                Dim comando As String

                'cancellazioni dati vecchi
                comando = "Delete FROM Risvegli"
                myconnection.Open()
                Dim cmd As New SQLiteCommand(comando, myconnection)
                cmd.ExecuteNonQuery()
                comando = "Delete FROM Pianifica"
                cmd = New SQLiteCommand(comando, myconnection)
                cmd.ExecuteNonQuery()
                comando = "Delete FROM Inattivita"
                cmd = New SQLiteCommand(comando, myconnection)
                cmd.ExecuteNonQuery()
                comando = "INSERT INTO Inattivita (ID, Standby, Hibernate) VALUES " & "(1, 'mai', 'mai')"
                cmd = New SQLiteCommand(comando, myconnection)
                cmd.ExecuteNonQuery()
                Dim ora As String = "12.05"
                Dim Azione As String = "Hibernate"
                ' Weekdays appear twice so that the first loop can index them by i - 1 and cover
                ' each weekday in two passes.
                Dim giorni() As String = {"Lun", "Mar", "Mer", "Gio", "Ven", "Lun", "Mar", "Mer", "Gio", "Ven"}

                ' Traced: passes 1 to 5 insert Lun to Ven at 12.05 with Hibernate. Passes 6 to 9
                ' insert Lun to Gio at 18.05 with Hibernate. Pass 10 inserts Ven at 18.05 with
                ' Spegnimento, giving ten Pianifica rows.
                For i As Integer = 1 To 10
                    If i = 6 Then
                        ora = "18.05"
                    End If
                    If i = 10 Then
                        Azione = "Spegnimento"
                    End If
                    comando = "INSERT INTO Pianifica (Giorno, Ora, Azione) VALUES " & "('" & giorni(i - 1) & "', '" & ora & "', '" & Azione & "')"
                    cmd = New SQLiteCommand(comando, myconnection)
                    cmd.ExecuteNonQuery()
                Next i
                ora = "07.55"
                ' Indexes giorni(a) from 1, so the rows are Mar, Mer, Gio and Ven at 07.55 (a = 1
                ' to 4), then Lun to Ven at 13.55 (a = 5 to 9). That makes nine Risvegli rows,
                ' with no Lun row at 07.55.
                For a As Integer = 1 To 9
                    If a = 5 Then
                        ora = "13.55"
                    End If
                    comando = "INSERT INTO Risvegli (Giorno, Ora) VALUES " & "('" & giorni(a) & "', '" & ora & "')"
                    cmd = New SQLiteCommand(comando, myconnection)
                    cmd.ExecuteNonQuery()
                Next a
                myconnection.Close()
            Catch ex As Exception
                myconnection.Close()
                MsgBox("errore " & ex.Message)
            End Try
        End If

    End Sub

    Private Sub Button17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button17.Click
        Form14.Show()
    End Sub

    Private Sub LinkLabel2_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        ApriSito()
    End Sub
    ''' <summary>
    ''' Shared by LinkLabel2 and PictureBox2, so both open the same address through the shell.
    ''' </summary>
    Sub ApriSito()
        Process.Start("www.softwarehouse.example")
    End Sub

    Private Sub CheckBox2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox2.CheckedChanged
        ' Each toggle saves the state of the box to monitor.txt so that Form1_Load restores it at
        ' the next start; switching the monitor on starts the counter loop again.
        If CheckBox2.Checked Then
            Dim SW As New StreamWriter(Application.StartupPath & "\monitor.txt")
            SW.WriteLine("True")
            SW.Close()
            monitor = True
            MonitorDisattivato = True
        Else
            Dim SW1 As New StreamWriter(Application.StartupPath & "\monitor.txt")
            SW1.WriteLine("False")
            SW1.Close()
            monitor = False
            Timer11.Start()
        End If
        ' Keeps Timer1 in step with the flag just set, so the labels refresh only while monitor is
        ' False.
        If monitor = False Then
            Timer1.Start()
        Else
            Timer1.Stop()
        End If

    End Sub

    Private Sub PictureBox2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        ApriSito()
    End Sub

    Private Sub Button18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button18.Click

        Try
            ' Starts TOff.exe from the Eseg subfolder. A missing file or launch error is caught
            ' and only its message is shown.
            Process.Start(Application.StartupPath & "\Eseg\TOff.exe", "/run /systray donow=sb")
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub Button19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button19.Click
        Try
            Process.Start(Application.StartupPath & "\Eseg\TOff.exe", "/run /systray donow=hh")
        Catch ex As Exception
            ' Unlike Button18, the error form is shown first and then filled with the full
            ' exception text, stack trace included.
            Errore.Show()
            Errore.TextBox1.Text = ex.ToString
        End Try
    End Sub
End Class
