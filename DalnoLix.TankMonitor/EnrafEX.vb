' Handles the BZ EX response for the exchange-unit setting and always ends reception afterwards.
Imports DalnoLix.Entity

<EnrafProtocolParseAttribute("B"c, "Z"c, "EX")> _
Public Class EnrafEX
    Inherits EnrafProtocolParseBase

    Public Sub New()

    End Sub

    Public Overrides Sub parse(pGauge As GaugeEnraf, pPacket As PacketEnrafResponse)
        ' The last character decides the outcome, so the result text must not be empty. With '&'
        ' only an otherAlarm status is raised and no value is reported. Otherwise the text from
        ' index 2 is reported with commonStatus.
        Dim liFinishChar As Char = pPacket.mResultValue(pPacket.mResultValue.Count - 1)
        If liFinishChar = "&"c Then
            pGauge.raiseEventValueStatusChanged(DalnoLix.ShareModule.EnumGaugeValueType.Setting_Exchange_Unit_From_To, DalnoLix.Contracts.Base.EMDataStatus.otherAlarm)
        Else
            pGauge.raiseEventValueReceivedHandler(DalnoLix.ShareModule.EnumGaugeValueType.Setting_Exchange_Unit_From_To, pPacket.mResultValue.Substring(2))
            pGauge.raiseEventValueStatusChanged(DalnoLix.ShareModule.EnumGaugeValueType.Setting_Exchange_Unit_From_To, DalnoLix.Contracts.Base.EMDataStatus.commonStatus)
        End If
        pGauge.raiseEventReceiveEnd()
    End Sub


End Class
