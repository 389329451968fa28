''' <summary>
''' Declares the Errore class, which has no members of its own here.
''' </summary>
Public Class Errore

End Class
