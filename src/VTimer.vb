''' <summary>
''' Stopwatch built on the timeGetTime counter, which counts milliseconds from system start;
''' every duration is a difference of two readings.
''' </summary>
Public Class VTimer
    'Chrono base Timer Class
    Protected i_ApiTimer As Integer = 0  'API timer value
    Protected i_StartTime As Integer = 0 'Api timer start value
    Protected i_InterApiTimer As Integer = 0 'Intermediate api timer value
    'Milliseconds since the system started, as winmm's timeGetTime gives them on Windows
    Private Function timeGetTime() As Integer
        Return Environment.TickCount
    End Function
    Public MidnightAdd As Integer = 0
    Private ChckMidnight As Boolean = False
    Public ReadOnly Property TimeCount() As Integer
        'Duration of last chrono (start and stop) (TimeCount=StopTime-StartTime)
        Get
            TimeCount = i_ApiTimer
        End Get
    End Property
    Public Sub StartTime()
        'Sets StartTime Timer to actual Api Timer value
        i_StartTime = timeGetTime()
    End Sub
    Public ReadOnly Property IntermedTime() As Integer
        'The value of the intermediate chrono 
        Get
            ' Once per pass through the counter's first second, the previous intermediate reading
            ' is added to MidnightAdd. The flag blocks repeats until the counter passes 1000 ms.
            If timeGetTime() >= 0 And timeGetTime() <= 1000 And ChckMidnight = False Then
                MidnightAdd += i_InterApiTimer
                ChckMidnight = True
            ElseIf timeGetTime() > 1000 Then
                ChckMidnight = False
            End If
            ' The counter wraps and, read as an Integer, turns negative after about 24.8 days: the
            ' difference is taken as a Long and kept to its low 32 bits, as the unsigned counter has it.
            i_InterApiTimer = CInt((CLng(timeGetTime()) - i_StartTime) And &HFFFFFFFFL)

            Return i_InterApiTimer
        End Get
    End Property
    Public Sub StopTime()
        'Stops the chrono; it gets the chrono endtime and sets result into TimeCount
        i_ApiTimer = CInt((CLng(timeGetTime()) - i_StartTime) And &HFFFFFFFFL)
        ' Also stamps the module-level ChJobEnd with wall-clock time.
        ChJobEnd = Now
    End Sub
    ''' <summary>
    ''' i_StartTime and MidnightAdd are kept.
    ''' </summary>
    Public Sub ResetTimer()
        'Just resets Timers (soft reset), impossible duration exactatly equal 0 (lost 1/65mS by executing only)
        i_ApiTimer = 0
        i_InterApiTimer = 0
    End Sub
End Class
