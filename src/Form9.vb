''' <summary>
''' Edits the Pianifica schedule of day, time and action rows. Carica binds the grid to the table.
''' Add inserts the chosen day, the picker's time as "HH.mm" and the action text, and Delete removes
''' the selected row by the ID in its first cell. Each change reloads the grid and, when attivata is
''' set, calls aggSospensioni so the schedule in memory matches the table.
''' </summary>
Public Class Form9

    Private Sub Form9_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ComboBox1.SelectedIndex = 0
        ComboBox2.SelectedIndex = 0
        Carica()
    End Sub

    Sub Carica()
        Dim ds As New DataSet
        Dim con As New Data.SQLite.SQLiteConnection("Providername=System.Data.SQLite;Data Source=" & Application.StartupPath & "\PianificaDB.s3db")
        Dim da As New Data.SQLite.SQLiteDataAdapter("SELECT * FROM Pianifica", con)
        da.Fill(ds, "Pianifica")
        ' Replacing the DataSource with a newly filled table is how the grid refreshes after an
        ' insert or delete.
        DataGridView1.DataSource = ds.Tables(0)
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim myconnection As New Data.SQLite.SQLiteConnection("Providername=System.Data.SQLite;Data Source=" & Application.StartupPath & "\PianificaDB.s3db")
        myconnection.Open()
        ' The action text is the key Timer13 matches: "Stanby", "Hibernate" or "Spegnimento".
        Dim cmd As New Data.SQLite.SQLiteCommand("INSERT INTO Pianifica (Giorno, Ora, Azione) VALUES (@giorno, @ora, @azione)", myconnection)
        cmd.Parameters.AddWithValue("@giorno", ComboBox1.Text)
        ' HH keeps two digits in 24-hour form, so 6:30 AM becomes "06.30" and 6:30 PM becomes
        ' "18.30".
        cmd.Parameters.AddWithValue("@ora", DateTimePicker1.Value.ToString("HH.mm"))
        cmd.Parameters.AddWithValue("@azione", ComboBox2.Text)
        cmd.ExecuteNonQuery()
        myconnection.Close()
        Carica()
        ' Timer13 reads the schedule loaded in memory, so it is reloaded while active.
        If attivata Then aggSospensioni()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim myconnection As New Data.SQLite.SQLiteConnection("Providername=System.Data.SQLite;Data Source=" & Application.StartupPath & "\PianificaDB.s3db")
        myconnection.Open()
        Dim cmd As New Data.SQLite.SQLiteCommand("DELETE FROM Pianifica WHERE ID = @id", myconnection)
        cmd.Parameters.AddWithValue("@id", DataGridView1.CurrentRow.Cells(0).Value)
        cmd.ExecuteNonQuery()
        myconnection.Close()
        Carica()
        If attivata Then aggSospensioni()
    End Sub
End Class
