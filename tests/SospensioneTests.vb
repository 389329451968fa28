''' <summary>
''' Checks the Form6 countdowns for standby and hibernation, opened by Form1's Button4 and Button5,
''' and Form6's refusal of negative minutes. With 0 minutes and Timer15 cut to 100 ms, each action
''' test requires a new matching command among the requests after the recorded length. It also
''' requires Blocca to return to False.
''' </summary>
Public Class SospensioneTests
    <Fact>
    Sub StandbyDaForm6ChiedeLoStandbyATOff()
        SuThread(Sub()
                     Dim prima As Integer = Richieste().Length
                     My.Forms.Form1.Show()
                     My.Forms.Form1.Button4.PerformClick()
                     Dim f6 As Form6 = My.Forms.Form6
                     ' Zero minutes makes the action due on Timer15's first tick.
                     f6.TextBox1.Text = "0"
                     f6.Button1.PerformClick()
                     Timer15.Interval = 100
                     ' Form10's TextBox3 must read '1' on the standby path; the hibernate test
                     ' does not check it.
                     Assert.True(Attendi(Function() My.Forms.Form10.TextBox3.Text = "1"))
                     Assert.True(Attendi(Function() Richieste().Substring(prima).Contains("TOff /run /systray donow=sb")))
                     Assert.True(Attendi(Function() Not Blocca))
                 End Sub)
    End Sub

    <Fact>
    Sub HibernateDaForm6ChiedeLIbernazioneATOff()
        SuThread(Sub()
                     Dim prima As Integer = Richieste().Length
                     My.Forms.Form1.Show()
                     My.Forms.Form1.Button5.PerformClick()
                     Dim f6 As Form6 = My.Forms.Form6
                     f6.TextBox1.Text = "0"
                     f6.Button1.PerformClick()
                     Timer15.Interval = 100
                     Assert.True(Attendi(Function() Richieste().Substring(prima).Contains("TOff /run /systray donow=hh")))
                     Assert.True(Attendi(Function() Not Blocca))
                 End Sub)
    End Sub

    <Fact>
    Sub MinutiNegativiRifiutati()
        SuThread(Sub()
                     My.Forms.Form1.Show()
                     My.Forms.Form1.Button4.PerformClick()
                     ' Anche il form riaperto, con un TextBox1 di nome già noto, controlla i minuti.
                     My.Forms.Form6.Close()
                     My.Forms.Form1.Button4.PerformClick()
                     Dim f6 As Form6 = My.Forms.Form6
                     ' A negative value must fail ValidateChildren, and the message it raises is
                     ' answered OK.
                     f6.TextBox1.Text = "-5"
                     QuandoAperto(AddressOf Messaggio, Sub(f) f.DialogResult = DialogResult.OK)
                     Assert.False(f6.ValidateChildren())
                 End Sub)
    End Sub
End Class
