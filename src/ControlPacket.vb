''' <summary>
''' Pairs an acknowledge flag with an integer payload, both set at construction.
''' </summary>
Friend Class ControlPacket
	Public Property IsAcknowledge As Boolean
	Public Property Data As Integer
	Public Sub New(IsAck As Boolean, PacketData As Integer)
		Me.IsAcknowledge = IsAck
		Me.Data = PacketData
	End Sub
End Class
