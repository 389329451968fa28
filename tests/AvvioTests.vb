Public Class AvvioTests
    <Fact>
    Sub CambioGiornoInserisceLaRigaDiOggi()
        SuThread(Sub()
                     Esegui("DELETE FROM ByteInternet")
                     CambioGiorno()
                     Assert.Equal(1, Tabella("SELECT * FROM ByteInternet WHERE Data = date('now', 'localtime')").Rows.Count)
                 End Sub)
    End Sub
End Class
