''' <summary>
''' Delegates for instrument events: one carries received ProtocolDataEventArgs, the other an
''' unreceived PacketRequestBase.
''' </summary>
Public Module TankProtocolDefind
    Public Delegate Sub InstrumentMessageReceivedEventHandler(sender As Object, e As ProtocolDataEventArgs)
    Public Delegate Sub InstrumentMessageNotReceiveEventHandler(sender As Object, e As PacketRequestBase)
End Module
