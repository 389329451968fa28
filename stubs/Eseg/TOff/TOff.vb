' Sostituto del programma esterno TOff.exe (standby, ibernazione, spegnimento su Windows):
' non spegne nulla, annota soltanto la richiesta e i suoi argomenti in Eseg/Richieste.log.
Module TOff
    Sub Main(args As String())
        Registra("TOff", args)
    End Sub
End Module
