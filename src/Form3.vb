''' <summary>
''' Manages the connection alarm rules in AllarmiConnessione. Carica binds the grid to the whole
''' table. Add inserts the type, threshold, action and period from the inputs, and Delete removes
''' the selected row by its ID. The in-memory alarms follow each change before the grid reloads:
''' AggiornaAllarme runs after an insert, and CancellaRow runs with the same ID after a delete.
''' </summary>
Public Class Form3

    Private Sub Form3_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        NumericBox.TextBoxToNumeric(TextBox1, False, False)
        ComboBox1.SelectedIndex = 0
        ComboBox2.SelectedIndex = 0
        ComboBox3.SelectedIndex = 0
        Carica()
    End Sub

    Sub Carica()
        Dim ds As New DataSet
        Dim con As New Data.SQLite.SQLiteConnection("Providername=System.Data.SQLite;Data Source=" & Application.StartupPath & "\PianificaDB.s3db")
        Dim da As New Data.SQLite.SQLiteDataAdapter("SELECT * FROM AllarmiConnessione", con)
        da.Fill(ds, "AllarmiConnessione")
        ' A freshly filled DataSet replaces the grid's source on every call, so reloading after a
        ' change shows the table as stored.
        DataGridView1.DataSource = ds.Tables(0)
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim con As New Data.SQLite.SQLiteConnection("Providername=System.Data.SQLite;Data Source=" & Application.StartupPath & "\PianificaDB.s3db")
        Dim cmd As New Data.SQLite.SQLiteCommand("INSERT INTO AllarmiConnessione (Tipo, Soglia, Azione, Periodo) VALUES (@tipo, @soglia, @azione, @periodo)", con)
        cmd.Parameters.AddWithValue("@tipo", ComboBox1.Text)
        cmd.Parameters.AddWithValue("@soglia", CInt(TextBox1.Text))
        cmd.Parameters.AddWithValue("@azione", ComboBox2.Text)
        cmd.Parameters.AddWithValue("@periodo", ComboBox3.Text)
        con.Open()
        cmd.ExecuteNonQuery()
        con.Close()
        AggiornaAllarme()
        Carica()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' The ID comes from the first grid cell, which SELECT * fills from the table's first
        ' column; the same value is then passed to CancellaRow.
        Dim ID As Integer = DataGridView1.CurrentRow.Cells(0).Value
        Dim con As New Data.SQLite.SQLiteConnection("Providername=System.Data.SQLite;Data Source=" & Application.StartupPath & "\PianificaDB.s3db")
        Dim cmd As New Data.SQLite.SQLiteCommand("DELETE FROM AllarmiConnessione WHERE ID = @id", con)
        cmd.Parameters.AddWithValue("@id", ID)
        con.Open()
        cmd.ExecuteNonQuery()
        con.Close()
        CancellaRow(ID)
        Carica()
    End Sub
End Class
