Imports System.Collections.Generic

Public Class frmMSDNTest
	Private Sub frmMSDNTest_Load(sender As Object, e As EventArgs) Handles Me.Load
		Me.Main()
	End Sub
	Private Sub ShowQueueContents(q As Queue(Of Integer))
		Dim n As Integer
		SyncLock (DirectCast(q, ICollection).SyncRoot)	' Lock the Queue before accessing it.
			For Each n In q
				Console.Write("{0} ", n)
			Next
		End SyncLock
		Console.WriteLine()
	End Sub
	Public Sub Main()
		Dim q As New Queue(Of Integer)()
		Dim e As New SyncEvents()

		Console.WriteLine("Configuring worker threads...")
		Dim p As New Producer(q, e)
		Dim c As New Consumer(q, e)
		Dim producerThread As New Threading.Thread(AddressOf p.ThreadRun)
		Dim consumerThread As New Threading.Thread(AddressOf c.ThreadRun)

		Console.WriteLine("Launching producer and consumer threads...")
		producerThread.Start()
		consumerThread.Start()

		For i As Integer = 0 To 3
			Threading.Thread.Sleep(2500)
			ShowQueueContents(q)
		Next

		Console.WriteLine("Signaling threads to terminate...")
		' Both worker loops run until this event is set, so the joins below wait on it.
		e.ExitThreadEvent.Set()

		producerThread.Join()
		consumerThread.Join()
	End Sub

End Class

''' <summary>
''' Creates two EventWaitHandle objects that
'''	will be used to synchronize the worker threads.
''' </summary>
Public Class SyncEvents
	Public Sub New()
		' Two slots; the consumer treats index 1 as the exit signal, so the order below must not
		' change.
		_eventArray = New Threading.WaitHandle(1) {}
		_newItemEvent = New Threading.AutoResetEvent(False)
		' The manual-reset exit event stays set, so both workers see it. The auto-reset new-item
		' event releases one waiter.
		_exitThreadEvent = New Threading.ManualResetEvent(False)
		_eventArray(0) = _newItemEvent
		_eventArray(1) = _exitThreadEvent
	End Sub
	Public ReadOnly Property EventArray() As Threading.WaitHandle()
		Get
			Return _eventArray
		End Get
	End Property

	Public ReadOnly Property ExitThreadEvent() As Threading.EventWaitHandle
		Get
			Return _exitThreadEvent
		End Get
	End Property

	Public ReadOnly Property NewItemEvent() As Threading.EventWaitHandle
		Get
			Return _newItemEvent
		End Get
	End Property

	Private _eventArray As Threading.WaitHandle()
	Private _newItemEvent As Threading.EventWaitHandle
	Private _exitThreadEvent As Threading.EventWaitHandle
End Class

''' <summary>
''' The class that produces data (places it on the Queue.
''' Note that this class knows nothing about the threading,
''' only about the EventWaitHandles.
''' </summary>
Public Class Producer
	Public Sub New(q As Queue(Of Integer), e As SyncEvents)
		_queue = q
		_syncEvents = e
	End Sub

	Public Sub ThreadRun()
		Dim count As Integer = 0
		Dim r As New Random()
		' A zero timeout checks the exit event without blocking.
		While Not _syncEvents.ExitThreadEvent.WaitOne(0, False)
			SyncLock (DirectCast(_queue, ICollection).SyncRoot)
				' Refills the queue to 20 items on every pass while holding the lock.
				While _queue.Count < 20
					_queue.Enqueue(r.Next(0, 100))
					_syncEvents.NewItemEvent.Set()
					count += 1
				End While
			End SyncLock
		End While
		Console.WriteLine("Producer thread: produced {0} items", count)
	End Sub

	Private _queue As Queue(Of Integer)
	Private _syncEvents As SyncEvents
End Class

''' <summary>
''' The class that consumes data. Note that this
''' class knows nothing about the threading, only
''' about the EventWaitHandles.
''' </summary>
Public Class Consumer
	Public Sub New(q As Queue(Of Integer), e As SyncEvents)
		_queue = q
		_syncEvents = e
	End Sub

	Public Sub ThreadRun()
		Dim count As Integer = 0
		' WaitAny returns the index of the signaled handle. Only 1, the exit event, ends the loop.
		' If both are set, index 0 wins.
		While Threading.WaitHandle.WaitAny(_syncEvents.EventArray) <> 1
			Dim r As Integer
			SyncLock (DirectCast(_queue, ICollection).SyncRoot)
				r = _queue.Dequeue()
			End SyncLock
			count += 1
		End While
		Console.WriteLine("Consumer Thread: consumed {0} items", count)
	End Sub

	Private _queue As Queue(Of Integer)
	Private _syncEvents As SyncEvents
End Class
