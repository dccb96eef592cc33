' Stand-in for the Windows timing calls (winmm timeGetTime, kernel32 Sleep,
' QueryPerformanceCounter, QueryPerformanceFrequency) that the program declared from Windows DLLs,
' which do not exist under Mono. Same names and signatures, managed timing; compiled into the program.
Imports System.Diagnostics

Public Module WinApi

    ''' <summary>Milliseconds since this process started timing (wraps like the 32-bit original).</summary>
    Public Function timeGetTime() As Long
        Return Stopwatch.GetTimestamp() * 1000 \ Stopwatch.Frequency And &HFFFFFFFFL
    End Function

    Public Sub Sleep(ByVal dwMilliseconds As Long)
        System.Threading.Thread.Sleep(CInt(dwMilliseconds))
    End Sub

    Public Function QueryPerformanceCounter(ByRef lpPerformanceCount As Long) As Boolean
        lpPerformanceCount = Stopwatch.GetTimestamp()
        Return True
    End Function

    Public Function QueryPerformanceFrequency(ByRef lpFrequency As Long) As Boolean
        lpFrequency = Stopwatch.Frequency
        Return True
    End Function

End Module
