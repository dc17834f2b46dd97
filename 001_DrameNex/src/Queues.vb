Option Strict On
Option Explicit On
Option Infer Off

Imports System.Reflection

Module Queues
    ' Queues
    Friend CQRequests As List(Of Byte()) = New List(Of Byte())
    ''' <summary>
    ''' Requests, events and priorities are parallel lists, so every add or remove must touch all
    ''' three at the same index under CQLock.
    ''' </summary>
    Friend CQEvents As List(Of EventHandlerTypes.CommsEvent) = New List(Of EventHandlerTypes.CommsEvent)
    Friend CQPriorities As List(Of Short) = New List(Of Short)
    Friend CQUpdated As Boolean
    Friend CQWaitForSingleStep As Boolean = False
    Friend CQSingleStep As Boolean = False
    Friend CQDelay As Short = 0
    Friend CQWaitForShowQueueTicks As Short = 0
    Friend CQLock As New System.Threading.ReaderWriterLockSlim

    Friend Sub CommsQueue_Clear()
        ' -1 waits with no timeout.
        CQLock.TryEnterWriteLock(-1)
        CQRequests.Clear()
        CQEvents.Clear()
        CQPriorities.Clear()
        CQLock.ExitWriteLock()
        CommsQueue_Updated()
    End Sub
    Friend Function CommsQueue_Preview() As Byte()
        CQLock.TryEnterReadLock(-1)
        Try
            If CQRequests.Count = 0 Then Return New Byte(0) {}
            Return CQRequests.Item(0)
        Finally
            CQLock.ExitReadLock()
        End Try
    End Function

    Friend Sub CommsQueue_Pluck(ByRef command As Byte(), ByRef handler As EventHandlerTypes.CommsEvent)
        ' An empty queue yields a single zero byte and CommsEvent.None.
        CQLock.TryEnterWriteLock(-1)
        If CQRequests.Count = 0 Then
            command = New Byte(0) {}
            handler = EventHandlerTypes.CommsEvent.None
            CQLock.ExitWriteLock()
            Return
        End If
        ' Copies the bytes so the caller gets an array separate from the queued one.
        ReDim command(CQRequests(0).Length - 1)
        Buffer.BlockCopy(CQRequests(0), 0, command, 0, CQRequests(0).Length)
        handler = CQEvents(0)
        CQRequests.RemoveAt(0)
        CQEvents.RemoveAt(0)
        CQPriorities.RemoveAt(0)
        CQLock.ExitWriteLock()
        CommsQueue_Updated()
    End Sub

    Friend Sub CommsQueue_AddCommand(ByRef command As Byte(), ByVal handler As EventHandlerTypes.CommsEvent, ByVal priority As Short)
        CQLock.TryEnterWriteLock(-1)
        Dim index As Short = 0
        ' Stops after the last entry whose priority is at least the new one, so higher priorities
        ' run first and equal ones keep arrival order. Example: with priorities 5,3,3, a new 3
        ' goes to index 3 and a new 4 to index 1.
        While index < CQRequests.Count AndAlso priority <= CQPriorities.Item(index)
            index += 1S
        End While
        ' A null command is queued as a single zero byte, and because it is ByRef the caller's
        ' variable gets that array too.
        If command Is Nothing Then command = New Byte(0) {}
        If index = CQRequests.Count Then
            CQRequests.Add(command)
            CQEvents.Add(handler)
            CQPriorities.Add(priority)
        Else
            CQRequests.Insert(index, command)
            CQEvents.Insert(index, handler)
            CQPriorities.Insert(index, priority)
        End If
        CQLock.ExitWriteLock()
        CommsQueue_Updated()
    End Sub

    Private Sub CommsQueue_Updated()
        ' Called from either thread.
        '
        '   Instead of calling a method to update the queue, here, I set
        '   a flag and wait for the DrameNex thread to begin processing
        '   the updated queue. A timer event checks for queue updates
        '   every 200 ms. So, we might have a 200 ms delay. We also might
        '   have a problem with a timer event being blocked and trying to
        '   start a new timer event (the same one) while its first thread
        '   of execution is blocked.
        CQUpdated = True
        If CQSingleStep Then CQWaitForSingleStep = True
        ' Converts CQDelay seconds into 200 ms timer ticks, so 3 gives 15. Above 6553 the CShort
        ' conversion overflows.
        CQWaitForShowQueueTicks = CShort(CQDelay * 1000 \ 200)
    End Sub

    '
    ' Event Queue (from comms runtime when queue goes to zero)
    '
    Friend EQEvents As List(Of EventHandlerTypes.CommsEvent) = New List(Of EventHandlerTypes.CommsEvent)

    Friend Sub EventQueue_Clear()
        EQEvents.Clear()
    End Sub
    Friend Sub EventQueue_Add(ByVal handler As EventHandlerTypes.CommsEvent)
        ' A zero handler is never queued.
        If handler <> 0 Then
            EQEvents.Add(handler)
        End If
    End Sub

    Friend Sub EventQueue_Pluck(ByRef handler As EventHandlerTypes.CommsEvent)
        If EQEvents.Count = 0 Then
            handler = EventHandlerTypes.CommsEvent.None
            Return
        End If
        handler = EQEvents(0)
        EQEvents.RemoveAt(0)
    End Sub

End Module
