Public Class Form14

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If MsgBox("Tutti i dati del traffico internet verranno cancellati e il programma verrà riavviato, confermi l'operazione?", MsgBoxStyle.YesNo) = vbYes Then
            Dim myconnection As New Data.SQLite.SQLiteConnection("Providername=System.Data.SQLite;Data Source=" & Application.StartupPath & "\PianificaDB.s3db")
            myconnection.Open()
            Dim cmd As New Data.SQLite.SQLiteCommand("DELETE FROM ByteInternet", myconnection)
            cmd.ExecuteNonQuery()
            myconnection.Close()
            ' Timer11 needs a row in ByteInternet and would write today's counters back, so it
            ' stops; Timer16 restarts the program, whose CambioGiorno adds today's row from zero.
            Timer11.Stop()
            Timer16.Start()
        End If
    End Sub
End Class
