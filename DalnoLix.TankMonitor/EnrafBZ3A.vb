' Handles the BZ 3A response: reports the result text after its first two characters as the duty
' code, then signals the end of reception.
Imports DalnoLix.Entity

<EnrafProtocolParseAttribute("B"c, "Z"c, "3A")> _
Public Class EnrafBZ3A
    Inherits EnrafProtocolParseBase

    Public Sub New()

    End Sub

    Public Overrides Sub parse(pGauge As GaugeEnraf, pPacket As PacketEnrafResponse)
        pGauge.raiseEventValueReceivedHandler(DalnoLix.ShareModule.EnumGaugeValueType.DutyCode, pPacket.mResultValue.Substring(2))
        pGauge.raiseEventReceiveEnd()
    End Sub

End Class
