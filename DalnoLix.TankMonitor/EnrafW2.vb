' Handles the BZ W2 response for TemSTD0 and passes the text on without parsing it as a number.
Imports DalnoLix.Entity

<EnrafProtocolParseAttribute("B"c, "Z"c, "W2")> _
Public Class EnrafW2
    Inherits EnrafProtocolParseBase

    Public Sub New()

    End Sub

    Public Overrides Sub parse(pGauge As GaugeEnraf, pPacket As PacketEnrafResponse)
        Dim liFinishChar As Char = pPacket.mResultValue(pPacket.mResultValue.Count - 1)
        ' A trailing '&' raises only an otherAlarm status. Otherwise the text from index 2 is
        ' reported with commonStatus, so the text needs at least two characters.
        If liFinishChar = "&"c Then
            pGauge.raiseEventValueStatusChanged(DalnoLix.ShareModule.EnumGaugeValueType.TemSTD0, DalnoLix.Contracts.Base.EMDataStatus.otherAlarm)
        Else
            pGauge.raiseEventValueReceivedHandler(DalnoLix.ShareModule.EnumGaugeValueType.TemSTD0, pPacket.mResultValue.Substring(2))
            pGauge.raiseEventValueStatusChanged(DalnoLix.ShareModule.EnumGaugeValueType.TemSTD0, DalnoLix.Contracts.Base.EMDataStatus.commonStatus)
        End If
        pGauge.raiseEventReceiveEnd()
    End Sub

End Class
