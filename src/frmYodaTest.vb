Imports System.Collections.Generic
Imports System.Threading

Partial Public Class frmYodaTest
	Public Sub New()
		InitializeComponent()
	End Sub
	Private Sub frmYodaTest_Load(sender As Object, e As EventArgs) Handles Me.Load
		Main()
	End Sub
	Private Shared queue As ProducerConsumer
	Public Shared Sub Main()
		queue = New ProducerConsumer()
		Dim ct As New Thread(AddressOf ConsumerJob)
		ct.Start()
		' Fixed seeds give the same 0–999 ms sleep pattern on every run.
		Dim r As New Random(0)
		Dim i As Integer = 0
		While i < 10
			Console.WriteLine("Producing {0}", i)
			queue.Produce(i)
			Thread.Sleep(r.Next(1000))
			' Ten items, 0 to 9, are produced.
			i += 1
		End While

	End Sub ' Main

	Public Shared Sub ConsumerJob()
		Dim r As New Random(1)
		Dim i As Integer = 0
		' Takes ten items to match the ten produced. Consume blocks while the queue is empty.
		While i < 10
			Dim o As Object = queue.Consume()
			Console.WriteLine(vbTab & vbTab & vbTab & vbTab & "Consuming {0}", o)
			Thread.Sleep(r.Next(1000))
			i += 1
		End While
	End Sub
End Class

''' <summary>
''' This class provides the synchronization we need 
''' for this thread test. The Produce method adds 
''' items to the list. The consume method removes items
''' from the list. Note that both methods are synchronized
''' and that both methods use the Monitor Wait, Pulse 
''' paradigm for signaling between threads. See the 
''' documentation for the .NET framework for more 
''' information.
''' </summary>
Friend Class ProducerConsumer
	Private ReadOnly listLock As New Object()
	Private queue As New Queue()
	Public Sub Produce(o As Object)
		SyncLock listLock
			queue.Enqueue(o)
			Monitor.Pulse(listLock)
		End SyncLock
	End Sub

	Public Function Consume() As Object
		SyncLock listLock
			' Count is checked again after each wake, because a wake does not promise an item.
			While queue.Count = 0
				Monitor.Wait(listLock)
			End While
			Return queue.Dequeue()
		End SyncLock
	End Function
End Class
