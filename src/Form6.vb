''' <summary>
''' Sends the machine to hibernate when TextBox2 holds "2" and to standby otherwise, passing
''' TextBox1's number (0 when empty, via Val), then closes.
''' </summary>
Public Class Form6

    Private Sub Form6_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        NumericBox.TextBoxToNumeric(TextBox1, False, False)
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If TextBox2.Text = "2" Then
            Hibernate(Val(TextBox1.Text))
        Else
            Standby(Val(TextBox1.Text))
        End If
        Me.Close()
    End Sub
End Class
