''' <summary>
''' Exercises the Registr dialog that controllaPassword2 opens, using QuandoAperto handlers that act
''' on the form and close it. One test compares the code in Label2 with creaCodice applied to the
''' startup folder's creation time. The other enters a wrong password and checks three things: a
''' separate modal message appears, the dialog stays visible and sb.txt keeps its contents.
''' </summary>
Public Class RegistrazioneTests
    <Fact>
    Sub LaProvaMostraIlCodiceDellaCartella()
        SuThread(Sub()
                     Dim mostrato As String = ""
                     QuandoAperto(Function(f) TypeOf f Is Registr,
                                  Sub(f)
                                      mostrato = CType(f, Registr).Label2.Text
                                      f.Close()
                                  End Sub)
                     controllaPassword2()
                     ' The expected code is built from the same creation-time text, and only the
                     ' part after ': ' is compared.
                     Dim codice As String = creaCodice(New DirectoryInfo(Application.StartupPath).CreationTime.ToString)
                     Assert.EndsWith(": " & codice, mostrato)
                 End Sub)
    End Sub

    <Fact>
    Sub UnaPasswordErrataVieneRifiutata()
        SuThread(Sub()
                     Dim sb As String = Application.StartupPath & "/sb.txt"
                     Dim prima As String = File.ReadAllText(sb)
                     Dim avvisato, aperto As Boolean
                     QuandoAperto(Function(f) TypeOf f Is Registr,
                                  Sub(f)
                                      Dim r As Registr = f
                                      ' The inner handler is registered only once Registr is open,
                                      ' and it skips Registr itself so it catches only the error
                                      ' message.
                                      QuandoAperto(Function(m) m.Modal AndAlso TypeOf m IsNot Registr,
                                                   Sub(m)
                                                       avvisato = True
                                                       m.Close()
                                                   End Sub)
                                      r.TextBox1.Text = "12345678"
                                      r.Button1.PerformClick()
                                      ' Visibility is read before Close, which shows the wrong
                                      ' password did not close the dialog.
                                      aperto = r.Visible
                                      r.Close()
                                  End Sub)
                     controllaPassword2()
                     Assert.True(avvisato)
                     Assert.True(aperto)
                     Assert.Equal(prima, File.ReadAllText(sb))
                 End Sub)
    End Sub
End Class
