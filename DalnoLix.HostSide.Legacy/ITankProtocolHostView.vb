' Exposes a tank protocol link's type, port name, CIU-found flag and queue of waiting requests,
' and raises events when a message goes unanswered or the connection changes.
Imports DalnoLix.Entity

''' <summary> Interface for mainform display</summary>
Public Interface ITankProtocolHostView

    ReadOnly Property mProtocolType() As EnumProtocolType
    ReadOnly Property mWaitCommandQueue() As Queue(Of PacketRequestBase)
    ReadOnly Property mCIUFound() As Boolean
    ReadOnly Property mPortName() As String

    Event eMessageNotReceived As TankProtocolDefind.InstrumentMessageNotReceiveEventHandler
    Event eCommConnectionChanged As EventHandler(Of CommConnectChangedArgs)

End Interface
