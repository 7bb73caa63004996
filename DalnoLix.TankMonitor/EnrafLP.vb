' Handles the BZ LP response as BM back pressure. A successful parse stores the value and its
' receive time on the gauge's extension data, reports it, and sets a status from the last
' character. A failed parse marks the value as exceptionValue. Reception then ends.
Imports DalnoLix.Entity
Imports Lorvinix.ShareModuleV200


<EnrafProtocolParseAttribute("B"c, "Z"c, "LP")> _
Public Class EnrafLP
    Inherits EnrafProtocolParseBase


    Public Sub New()

    End Sub

    Public Overrides Sub parse(ByVal pGauge As GaugeEnraf, ByVal pPacket As PacketEnrafResponse)
        ' If the gauge, its data or the extension is missing, the method returns at once without
        ' raising the receive-end event.
        If pGauge Is Nothing Then Exit Sub
        If pGauge.mData Is Nothing Then Exit Sub
        If pGauge.mData.mInnerExtend Is Nothing Then Exit Sub

        Dim liFinishChar As Char = pPacket.mResultValue(pPacket.mResultValue.Count - 1)
        Dim liResult = ProtocolParseBase.parseNumerString(pPacket.mResultValue, 2, -1)
        If liResult.mResult = EMHandleResult.handleOK Then
            pGauge.mData.mInnerExtend.mEnrafGPUExtendCommand.mLP = liResult.mValue
            ' The timestamp is set only on a valid parse, so mLPTime records the last good
            ' reading.
            pGauge.mData.mInnerExtend.mEnrafGPUExtendCommand.mLPTime = DateTime.Now
            pGauge.raiseEventValueReceivedHandler(DalnoLix.ShareModule.EnumGaugeValueType.BMBackPressure, pGauge.mData.mInnerExtend.mEnrafGPUExtendCommand.mLP)
            If liFinishChar = "&"c Then
                pGauge.raiseEventValueStatusChanged(DalnoLix.ShareModule.EnumGaugeValueType.BMBackPressure, DalnoLix.Contracts.Base.EMDataStatus.otherAlarm)
            Else
                pGauge.raiseEventValueStatusChanged(DalnoLix.ShareModule.EnumGaugeValueType.BMBackPressure, DalnoLix.Contracts.Base.EMDataStatus.commonStatus)
            End If
        Else
            pGauge.raiseEventValueStatusChanged(DalnoLix.ShareModule.EnumGaugeValueType.BMBackPressure, DalnoLix.Contracts.Base.EMDataStatus.exceptionValue)
        End If
        liResult = Nothing

        pGauge.raiseEventReceiveEnd()
    End Sub

End Class
