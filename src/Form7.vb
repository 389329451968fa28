Public Class Form7

    Private Sub Form7_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TextBoxToNumeric(TextBox1, False, False)
        TextBoxToNumeric(TextBox2, False, False)
        Dim ds As New DataSet
        Dim con As New Data.SQLite.SQLiteConnection("Providername=System.Data.SQLite;Data Source=" & Application.StartupPath & "\PianificaDB.s3db")
        Dim da As New Data.SQLite.SQLiteDataAdapter("SELECT * FROM Inattivita WHERE ID = 1", con)
        da.Fill(ds, "Inattivita")
        ' Each value is a number of minutes or "mai", which ticks the box beside it.
        If ds.Tables(0).Rows(0).Item(1).ToString = "mai" Then CheckBox1.Checked = True Else TextBox1.Text = ds.Tables(0).Rows(0).Item(1).ToString
        If ds.Tables(0).Rows(0).Item(2).ToString = "mai" Then CheckBox2.Checked = True Else TextBox2.Text = ds.Tables(0).Rows(0).Item(2).ToString
    End Sub

    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged, CheckBox2.CheckedChanged
        TextBox1.Enabled = Not CheckBox1.Checked
        TextBox2.Enabled = Not CheckBox2.Checked
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim minStandby As String = TextBox1.Text
        Dim minHibernate As String = TextBox2.Text
        ' Timer13 reads each value as "mai" or as minutes, so an empty box is saved as "mai".
        If CheckBox1.Checked Or minStandby = "" Then minStandby = "mai"
        If CheckBox2.Checked Or minHibernate = "" Then minHibernate = "mai"
        Dim myconnection As New Data.SQLite.SQLiteConnection("Providername=System.Data.SQLite;Data Source=" & Application.StartupPath & "\PianificaDB.s3db")
        myconnection.Open()
        Dim cmd As New Data.SQLite.SQLiteCommand("UPDATE Inattivita SET Standby = @standby, Hibernate = @hibernate WHERE ID = 1", myconnection)
        cmd.Parameters.AddWithValue("@standby", minStandby)
        cmd.Parameters.AddWithValue("@hibernate", minHibernate)
        cmd.ExecuteNonQuery()
        myconnection.Close()
        ' Timer13 reads the limits loaded in memory, so they are reloaded while active.
        If attivata Then aggSospensioni()
        Me.Close()
    End Sub
End Class
