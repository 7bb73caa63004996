''' <summary>
''' Delegate signatures for tank-farm events: instrument messages received or not received,
''' tank-farm data changes, and changes to a tank's base data.
''' </summary>
Public Delegate Sub InstrumentMessageReceivedEventHandler(ByVal sender As Object, ByVal e As ProtocolDataEventArgs)
''' <summary>
''' The second argument is the unanswered request itself rather than an EventArgs type.
''' </summary>
Public Delegate Sub InstrumentMessageNotReceiveEventHandler(sender As Object, e As PacketRequestBase)


Public Delegate Sub TankFarmDataChangedEventHandler(ByVal sender As Object, ByVal e As TankFarmDataChangedEventArgs)

Public Delegate Sub TankBaseChangeEventHandler(ByVal sender As Object, ByVal e As TankBaseChangedEventArgs)
