''' <summary>
''' Shows the trial days used (diff) and the code to quote (coddd). When controllaPassword accepts
''' the typed password, it saves it to sb.txt, clears esci and closes; otherwise it warns and stays
''' open.
''' </summary>
Public Class Registr

    Private Sub Registr_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Label1.Text = "Giorni di prova utilizzati: " & diff
        Label2.Text = "Codice da comunicare per ottenere la password: " & coddd
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If controllaPassword(TextBox1.Text) Then
            ' controllaPassword2 reads the password from the first line of sb.txt at the next start.
            Dim SW As New System.IO.StreamWriter(Application.StartupPath & "\sb.txt")
            SW.WriteLine(TextBox1.Text)
            SW.Close()
            ' esci is cleared only after a valid password, so closing the form any other way
            ' leaves it as it was.
            esci = False
            Me.Close()
        Else
            MsgBox("Password non valida")
        End If
    End Sub
End Class
