Imports System.Threading
Public Class Wait

    Public Timerevent As ManualResetEvent

    ''' <summary>
    ''' Blocks the calling thread until Interval milliseconds have passed.
    ''' </summary>
    Public Sub Start(ByVal Interval As Double)

        ' A fresh event each call, so an earlier Set cannot release this wait.
        Timerevent = New ManualResetEvent(False)

        Dim timerDelegate As New TimerCallback(AddressOf TimerMethod)
        Dim stateTimer As New Timer(timerDelegate, Nothing, TimeSpan.FromMilliseconds(Interval), TimeSpan.FromMilliseconds(Interval))

        Dim mTimerDelegate As New TimerCallback(AddressOf Tick)
        Dim mStateTimer As New Timer(mTimerDelegate, Nothing, TimeSpan.FromMilliseconds(1000), TimeSpan.FromMilliseconds(1000))

        Timerevent.WaitOne()

    End Sub


    Public Sub TimerMethod(ByVal state As Object)
        Timerevent.Set()
    End Sub

    Public Sub Tick(ByVal state As Object)

    End Sub


End Class
