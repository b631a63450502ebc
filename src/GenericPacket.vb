''' <summary>
''' Records one packet's direction or bad-transmission state, its text data, and its timestamp.
''' </summary>
Friend Class GenericPacket
	Public Enum PacketInfo
		Incoming
		Outgoing
		BadTransmission
	End Enum
	Public Property Info As PacketInfo
	Public Property Data As String
	Public Property Timestamp As Date
	Public Sub New(Direction As PacketInfo, Data As String, Timestamp As Date)
		Me.Info = Direction
		Me.Data = Data
		Me.Timestamp = Timestamp
	End Sub
End Class
