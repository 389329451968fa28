' Sostituto del programma esterno MuoviMouse.exe (su Windows muove il mouse):
' sposta di poco il puntatore sul display X di $DISPLAY con XTest e annota la richiesta in Eseg/Richieste.log.
Module MuoviMouse
    Declare Function XOpenDisplay Lib "libX11.so.6" (nome As IntPtr) As IntPtr
    Declare Function XTestFakeRelativeMotionEvent Lib "libXtst.so.6" (d As IntPtr, dx As Integer, dy As Integer, ritardo As ULong) As Integer
    Declare Function XFlush Lib "libX11.so.6" (d As IntPtr) As Integer
    Declare Function XCloseDisplay Lib "libX11.so.6" (d As IntPtr) As Integer

    Sub Main(args As String())
        Dim d = XOpenDisplay(IntPtr.Zero)
        If d <> IntPtr.Zero Then
            XTestFakeRelativeMotionEvent(d, 5, 5, 0)
            XFlush(d)
            XCloseDisplay(d)
        End If
        Registra("MuoviMouse", args)
    End Sub
End Module
