' Blocking queue shared between threads: Produce enqueues and wakes one waiting consumer, and
' Consume blocks until an item exists.
Imports System.Collections
Imports System.Threading

Friend Class ProducerConsumerCouple
	Private ReadOnly listLock As New Object()
	Private queue As New Queue()
	Public Sub Produce(o As Object)
		SyncLock listLock
			queue.Enqueue(o)
			Monitor.Pulse(listLock)
		End SyncLock
	End Sub

	Public Function Consume() As Object
		Dim o As Object
		SyncLock listLock
			' A loop rechecks after waking, since another consumer may empty the queue first.
			While queue.Count = 0
				Monitor.Wait(listLock)
			End While
			o = queue.Dequeue()
		End SyncLock
		Return o
	End Function
End Class
