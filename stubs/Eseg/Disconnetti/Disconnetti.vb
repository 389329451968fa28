' Sostituto del programma esterno Disconnetti.exe (su Windows chiude la connessione a Internet):
' non tocca la rete, annota soltanto la richiesta in Eseg/Richieste.log.
Module Disconnetti
    Sub Main(args As String())
        Registra("Disconnetti", args)
    End Sub
End Module
