' Blocks the calling thread for one interval. Start creates an unsignaled event, and a timer runs
' TimerMethod after Interval milliseconds to set it. A second timer calls the empty Tick every
' second. Both timers are disposed once the wait ends.
Imports System.Threading
Public Class Wait

    Public Timerevent As ManualResetEvent

    Public Sub Start(ByVal Interval As Double)

        Dim ev As New ManualResetEvent(False)
        Timerevent = ev

        Dim timerDelegate As New TimerCallback(AddressOf TimerMethod)
        Dim stateTimer As New Timer(timerDelegate, ev, TimeSpan.FromMilliseconds(Interval), TimeSpan.FromMilliseconds(Interval))

        Dim mTimerDelegate As New TimerCallback(AddressOf Tick)
        Dim mStateTimer As New Timer(mTimerDelegate, Nothing, TimeSpan.FromMilliseconds(1000), TimeSpan.FromMilliseconds(1000))

        ' Returns at the first TimerMethod call, so Interval 500 waits about half a second.
        ev.WaitOne()

        stateTimer.Dispose()
        mStateTimer.Dispose()

    End Sub


    Public Sub TimerMethod(ByVal state As Object)
        Dim ev As ManualResetEvent = TryCast(state, ManualResetEvent)
        ' If state is not an event, the event stored by the latest Start is set.
        If ev Is Nothing Then ev = Timerevent
        ev.Set()
    End Sub

    Public Sub Tick(ByVal state As Object)

    End Sub


End Class
