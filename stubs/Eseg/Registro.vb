' Codice comune ai sostituti in Eseg/: scrive una riga per richiesta in Eseg/Richieste.log.
Module Registro
    Sub Registra(nome As String, args As String())
        ' La cartella si ricava dal percorso di avvio (con "\" resi "/"), non dall'AppDomain.
        Dim cartella = Path.GetDirectoryName(Environment.GetCommandLineArgs()(0).Replace("\", "/"))
        Dim riga = Date.Now.ToString("yyyy-MM-dd HH:mm:ss") & " " & nome
        If args.Length > 0 Then riga &= " " & String.Join(" ", args)
        File.AppendAllText(Path.Combine(cartella, "Richieste.log"), riga & Environment.NewLine)
    End Sub
End Module
