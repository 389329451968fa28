''' <summary>
''' Edits the Impostazioni row that sets the counting period. Load shows its start date from column
''' 1 and its length in days from column 2. Confirm rejects lengths under one, writes both values
''' back and calls AggiornaTot so the totals follow the new period.
''' </summary>
Public Class Form2

    Private Sub Form2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        NumericBox.TextBoxToNumeric(TextBox1, False, False)
        Dim ds As New DataSet
        Dim con As New Data.SQLite.SQLiteConnection("Providername=System.Data.SQLite;Data Source=" & Application.StartupPath & "\PianificaDB.s3db")
        Dim da As New Data.SQLite.SQLiteDataAdapter("SELECT * FROM Impostazioni", con)
        da.Fill(ds, "Impostazioni")
        ' Only the first row is read, and the UPDATE on save has no WHERE, so the table is treated
        ' as holding a single row.
        DateTimePicker1.Value = ds.Tables(0).Rows(0).Item(1)
        TextBox1.Text = ds.Tables(0).Rows(0).Item(2).ToString
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' AggiornaTot moves the start in steps of this length, so a period under one day never ends.
        If Val(TextBox1.Text) < 1 Then
            MsgBox("Valore non valido")
            Exit Sub
        End If
        Dim con As New Data.SQLite.SQLiteConnection("Providername=System.Data.SQLite;Data Source=" & Application.StartupPath & "\PianificaDB.s3db")
        Dim cmd As New Data.SQLite.SQLiteCommand("UPDATE Impostazioni SET DataInizio = date(@data), Giorni = @giorni", con)
        cmd.Parameters.AddWithValue("@data", convertidata(DateTimePicker1.Value))
        cmd.Parameters.AddWithValue("@giorni", CInt(TextBox1.Text))
        con.Open()
        cmd.ExecuteNonQuery()
        con.Close()
        ' As the tests show, a start 45 days ago with 30-day periods is moved to 15 days ago.
        AggiornaTot()
        Me.Close()
    End Sub
End Class
