Option Explicit On

Module modTimer
		'Types of waitable timers
		'''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
		Private Declare Function CreateWaitableTimer Lib "kernel32" _
		   Alias "CreateWaitableTimerA" _
		   (ByVal lpSemaphoreAttributes As Integer, _
			ByVal bManualReset As Integer, _
			ByVal lpName As String) As Integer

		Private Declare Function OpenWaitableTimer Lib "kernel32" _
		   Alias "OpenWaitableTimerA" _
		   (ByVal dwDesiredAccess As Integer, _
			ByVal bInheritHandle As Integer, _
			ByVal lpName As String) As Integer

		Private Declare Function SetWaitableTimer Lib "kernel32" _
		   (ByVal hTimer As Integer, _
		   ByRef lpDueTime As FILETIME, _
			ByVal lPeriod As Integer, _
			ByVal pfnCompletionRoutine As Integer, _
			ByVal lpArgToCompletionRoutine As Integer, _
			ByVal fResume As Integer) As Integer

		Private Declare Function CancelWaitableTimer Lib "kernel32" _
		   (ByVal hTimer As Integer)

		Private Declare Function CloseHandle Lib "kernel32" _
		   (ByVal hObject As Integer) As Integer

		'Wait
		'''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
		Private Declare Function WaitForSingleObject Lib "kernel32" _
		   (ByVal hHandle As Integer, _
			ByVal dwMilliseconds As Integer) As Integer

		Private Declare Function MsgWaitForMultipleObjects Lib "user32" _
		   (ByVal nCount As Integer, _
			ByRef pHandles As Integer, _
			ByVal fWaitAll As Integer, _
			ByVal dwMilliseconds As Integer, _
			ByVal dwWakeMask As Integer) As Integer

		'Constants used with time out

		Private Const WAIT_ABANDONED As Integer = &H80
		Private Const WAIT_ABANDONED_0 As Integer = &H80&
		Private Const WAIT_FAILED As Integer = &HFFFFFFFF
		Private Const WAIT_IO_COMPLETION As Integer = &HC0
		Private Const WAIT_OBJECT_0 As Integer = &H0
		Private Const WAIT_OBJECT_1 As Integer = &H1
		Private Const WAIT_TIMEOUT As Integer = &H102

		Private Const INFINITE As Short = -1&

		Private Const ERROR_ALREADY_EXISTS As Short = 183

		'MsgWaitForMultipleObjects constants

		Private Const QS_HOTKEY As Integer = &H80
		Private Const QS_KEY As Integer = &H1
		Private Const QS_MOUSEBUTTON As Integer = &H4
		Private Const QS_MOUSEMOVE As Integer = &H2
		Private Const QS_PAINT As Integer = &H20
		Private Const QS_POSTMESSAGE As Integer = &H8
		Private Const QS_SENDMESSAGE As Integer = &H40
		Private Const QS_TIMER As Integer = &H10
		Private Const QS_MOUSE As Integer = (QS_MOUSEMOVE Or QS_MOUSEBUTTON)
		Private Const QS_INPUT As Integer = (QS_MOUSE Or QS_KEY)
		Private Const QS_ALLEVENTS As Integer = (QS_INPUT Or QS_POSTMESSAGE Or QS_TIMER Or	QS_PAINT Or QS_HOTKEY)
		Private Const QS_ALLINPUT As Integer = (QS_SENDMESSAGE Or QS_PAINT Or QS_TIMER Or QS_POSTMESSAGE Or QS_MOUSEBUTTON Or	QS_MOUSEMOVE Or QS_HOTKEY Or QS_KEY)

	Private Structure FILETIME
		Dim dwLowDateTime As Int32
		Dim dwHighDateTime As Int32
	End Structure

    Public Sub Wait(ByRef lNumberOfSeconds As Integer)
        'Posta al numero di secondi, wait ciclerà infinitamente
        'usare l'apposita Function Boolean che viene settata su True se timer trascorso

        Dim LInherit As Integer = 0 'Handle not inheritable
        Dim LStartPeriod As Integer = -1
        Dim LRet As Integer
        Dim LTimer As Integer
        Dim lTimeOutPeriod As Double
        Dim FILE_TIME As FILETIME
        Dim mTimerName As String
        'Il nome rende unico il timer per l'Applcazione
        mTimerName = My.Application.Info.AssemblyName & "Timer"
        ' bManualReset is nonzero, so the timer stays signalled until re-armed. Named timers are
        ' shared, and another call with this name gets ERROR_ALREADY_EXISTS.
        LTimer = CreateWaitableTimer(LInherit, LStartPeriod, mTimerName)
        'La call di sopra restituisvee un handle che indica un errore se il timer esiste già
        'In tal caso lo recupera e non lo reistituisce, in caso di situazione anormale usare GetLasterror
        'Vedi esempio API su Win32
        If (Err.LastDllError = ERROR_ALREADY_EXISTS) Then
        Else
            ' A new timer is first armed with all bits set, a 64-bit -1, meaning 100 ns relative.
            FILE_TIME.dwLowDateTime = -1
            FILE_TIME.dwHighDateTime = -1
            LRet = SetWaitableTimer(LTimer, FILE_TIME, 0, 0, 0, -1)
        End If
        'NOTA: 1 MS = 10**4 '100-nanoseconds, For more information, see + ns*100 on a timer handle with the + SetWaitableTimer function
        Dim HighMultiplier As Double = 2 ^ 32
        ' Seconds to 100-nanosecond units, computed in Double so large values don't overflow
        ' Integer: 5 s gives 5 * 1000 * 10000 = 50,000,000.
        lTimeOutPeriod = lNumberOfSeconds * 1000.0# * 10000.0#
        'Low values = only fractional seconds allowed. Can't
        'use this as timeout length becauise only +- 2. 1E9 seconds
        'possible that way.
        'High values = whole seconds and higher. Good for any timeout length.
        Dim FModOfTimeOutPeriod As Double
        ' A negative due time means relative to now. For 5 s, 50,000,000 / 2^32 is about 0.0116,
        ' CInt gives 0, so the high part is -1.
        FILE_TIME.dwHighDateTime = -CInt(lTimeOutPeriod / HighMultiplier) - 1
        'if high value fraction of a whole second,
        'then adjust into low value.
        'Doesn't matter that low value is beyond factor 10**7,
        'the system sees it all as value for low value variable.
        FModOfTimeOutPeriod = -HighMultiplier * (lTimeOutPeriod / HighMultiplier - Fix(lTimeOutPeriod / HighMultiplier))
        ' A remainder below the Int32 range would overflow CInt, so add 2^32 and carry one into
        ' the high part. With no remainder the low part borrows nothing, so the high part takes
        ' back its -1: 0 s gives a due time of 0 and the timer signals at once.
        If (FModOfTimeOutPeriod < -2147483648.0#) Then
            FModOfTimeOutPeriod = HighMultiplier + FModOfTimeOutPeriod
            FILE_TIME.dwHighDateTime += 1
        ElseIf (FModOfTimeOutPeriod = 0) Then
            FILE_TIME.dwHighDateTime += 1
        End If

        FILE_TIME.dwLowDateTime = CInt(FModOfTimeOutPeriod)
        LRet = SetWaitableTimer(LTimer, FILE_TIME, 0, 0, 0, -1)
        ' SetWaitableTimer returns zero on failure.
        If LRet = False Then
            'il ripristino ritorna False
            Dim oWrite As System.IO.StreamWriter
            ' This constructor overwrites Errori.txt, so only the latest error is kept.
            oWrite = New System.IO.StreamWriter(Application.StartupPath & "\Errori.txt")
            oWrite.WriteLine("Errore nel risveglio: " & CStr(LRet))
            oWrite.Close()
        End If

        Dim i As Integer
        Do
            ' With INFINITE this returns only when the timer signals (WAIT_OBJECT_0) or a message
            ' arrives. DoEvents handles messages so the form stays responsive. The loop also ends
            ' once ControlloTempo is True.
            i = MsgWaitForMultipleObjects(1, LTimer, False, INFINITE, QS_ALLINPUT)
            Application.DoEvents()
        Loop Until (i = WAIT_OBJECT_0) Or ControlloTempo
        'Chiume il timer
        CloseHandle(LTimer)
    End Sub

End Module
