' Handles the BZ LN response for the light level. It parses the number, stores it in the gauge's
' Enraf extension data, reports it and sets its status, then ends reception.
Imports DalnoLix.Entity
Imports Lorvinix.ShareModuleV200

<EnrafProtocolParseAttribute("B"c, "Z"c, "LN")> _
Public Class EnrafLN
    Inherits EnrafProtocolParseBase


    Public Sub New()

    End Sub

    Public Overrides Sub parse(ByVal pGauge As GaugeEnraf, ByVal pPacket As PacketEnrafResponse)
        Dim liFinishChar As Char = pPacket.mResultValue(pPacket.mResultValue.Count - 1)
        ' Parsed with the same offsets as the other numeric Enraf parsers. Any outcome other than
        ' handleOK reports exceptionValue and no value.
        Dim liResult = ProtocolParseBase.parseNumerString(pPacket.mResultValue, 2, -1)
        If liResult.mResult = EMHandleResult.handleOK Then

            pGauge.mData.mInnerExtend.mEnrafGPUExtendCommand.mLN = liResult.mValue

            ' The stored field is what gets reported, so listeners see the same value that is kept
            ' on the gauge.
            pGauge.raiseEventValueReceivedHandler(DalnoLix.ShareModule.EnumGaugeValueType.LightLevel, pGauge.mData.mInnerExtend.mEnrafGPUExtendCommand.mLN)
            ' Even with a trailing '&' the value is still reported; only the status becomes
            ' otherAlarm.
            If liFinishChar = "&"c Then
                pGauge.raiseEventValueStatusChanged(DalnoLix.ShareModule.EnumGaugeValueType.LightLevel, DalnoLix.Contracts.Base.EMDataStatus.otherAlarm)
            Else
                pGauge.raiseEventValueStatusChanged(DalnoLix.ShareModule.EnumGaugeValueType.LightLevel, DalnoLix.Contracts.Base.EMDataStatus.commonStatus)
            End If
        Else
            pGauge.raiseEventValueStatusChanged(DalnoLix.ShareModule.EnumGaugeValueType.LightLevel, DalnoLix.Contracts.Base.EMDataStatus.exceptionValue)
        End If
        liResult = Nothing

        pGauge.raiseEventReceiveEnd()
    End Sub

End Class
