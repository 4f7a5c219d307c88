' Blocks the caller for Interval milliseconds by waiting on an event that a thread-pool timer
' sets.
Imports System.Threading

Public Class Wait

    Public Timerevent As ManualResetEvent

    Public Sub [Start](ByVal Interval As Double)

        If Timerevent IsNot Nothing Then Timerevent.Dispose()
        ' Each call starts with a fresh unsignaled event, so an earlier signal cannot end this
        ' wait early.
        Timerevent = New ManualResetEvent(False)

        Dim ticktimer As Timer
        Dim waitTimer As Timer = New Timer(AddressOf TimerMethod, Nothing, TimeSpan.FromMilliseconds(Interval), TimeSpan.FromMilliseconds(Interval))
        ticktimer = New Timer(AddressOf Tick, Nothing, TimeSpan.FromMilliseconds(1000), TimeSpan.FromMilliseconds(1000))

        ' Returns only once TimerMethod sets the event; both timers are disposed afterwards.
        Timerevent.WaitOne()
        waitTimer.Dispose()
        ticktimer.Dispose()


    End Sub

    Public Sub TimerMethod(ByVal state As Object)

        Timerevent.Set()
    End Sub

    Public Sub Tick(ByVal state As Object)


    End Sub

End Class
