''' <summary>
''' Carries a packet and any exception raised while it was handled.
''' </summary>
Public Class ProtocolDataEventArgs
	Inherits EventArgs
	Public mCommandData As PacketProtocolBase

	Sub New(pCommandData As PacketProtocolBase)
		Me.mCommandData = pCommandData
	End Sub
	Public mException As Exception
End Class
