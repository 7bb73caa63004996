''' <summary>
''' Contract for a tank protocol host exposing its protocol, port name, queued requests and whether
''' a CIU was found, and raising missed-message and connection-change events.
''' </summary>
Public Interface ITankProtocolHostView

    ReadOnly Property mProtocolType As EnumProtocolType

    ReadOnly Property mWaitCommandQueue As System.Collections.Generic.Queue(Of PacketRequestBase)

    ReadOnly Property mCIUFound As Boolean

    ReadOnly Property mPortName As String


    Event eMessageNotReceived As TankProtocolDefind.InstrumentMessageNotReceiveEventHandler


Event eCommConnectionChanged As EventHandler(Of CommConnectChangedArgs)
End Interface
