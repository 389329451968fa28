''' <summary>
''' Keeps the Risvegli list of day-and-time entries. Carica shows the table in the grid. Add stores
''' the chosen day and the picker's time, and Delete removes the selected row by the ID in its first
''' cell. After either change, aggSospensioni runs only when attivata is set, so an active schedule
''' picks up the edit.
''' </summary>
Public Class Form5

    Private Sub Form5_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ComboBox1.SelectedIndex = 0
        Carica()
    End Sub

    Sub Carica()
        Dim ds As New DataSet
        Dim con As New Data.SQLite.SQLiteConnection("Providername=System.Data.SQLite;Data Source=" & Application.StartupPath & "\PianificaDB.s3db")
        Dim da As New Data.SQLite.SQLiteDataAdapter("SELECT * FROM Risvegli", con)
        da.Fill(ds, "Risvegli")
        DataGridView1.DataSource = ds.Tables(0)
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim con As New Data.SQLite.SQLiteConnection("Providername=System.Data.SQLite;Data Source=" & Application.StartupPath & "\PianificaDB.s3db")
        Dim cmd As New Data.SQLite.SQLiteCommand("INSERT INTO Risvegli (Giorno, Ora) VALUES (@giorno, @ora)", con)
        cmd.Parameters.AddWithValue("@giorno", ComboBox1.Text)
        ' Hours and minutes are joined by a dot in 24-hour form, so 7:05 PM is stored as "19.05".
        cmd.Parameters.AddWithValue("@ora", DateTimePicker1.Value.ToString("HH.mm"))
        con.Open()
        cmd.ExecuteNonQuery()
        con.Close()
        Carica()
        If attivata Then aggSospensioni()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim con As New Data.SQLite.SQLiteConnection("Providername=System.Data.SQLite;Data Source=" & Application.StartupPath & "\PianificaDB.s3db")
        Dim cmd As New Data.SQLite.SQLiteCommand("DELETE FROM Risvegli WHERE ID = @id", con)
        cmd.Parameters.AddWithValue("@id", DataGridView1.CurrentRow.Cells(0).Value)
        con.Open()
        cmd.ExecuteNonQuery()
        con.Close()
        Carica()
        If attivata Then aggSospensioni()
    End Sub
End Class
