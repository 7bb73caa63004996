' Handles the BZ RF response, which is stored as mRF and reported as BTOFR. A valid number is
' saved on the gauge's extension data and reported. Its status is otherAlarm when the result ends
' in '&' and commonStatus otherwise. A failed parse yields exceptionValue, and reception always
' ends afterwards.
Imports DalnoLix.Entity
Imports Lorvinix.ShareModuleV200

<EnrafProtocolParseAttribute("B"c, "Z"c, "RF")> _
Public Class EnrafRF
    Inherits EnrafProtocolParseBase

    Public Sub New()

    End Sub

    Public Overrides Sub parse(pGauge As GaugeEnraf, pPacket As PacketEnrafResponse)
        Dim liFinishChar As Char = pPacket.mResultValue(pPacket.mResultValue.Count - 1)

        ' Requires pGauge.mData and its extension to be set, because the value is written there
        ' before it is reported.
        Dim liResult = ProtocolParseBase.parseNumerString(pPacket.mResultValue, 2, -1)

        If liResult.mResult = EMHandleResult.handleOK Then

            pGauge.mData.mInnerExtend.mEnrafGPUExtendCommand.mRF = liResult.mValue

            pGauge.raiseEventValueReceivedHandler(DalnoLix.ShareModule.EnumGaugeValueType.BTOFR, pGauge.mData.mInnerExtend.mEnrafGPUExtendCommand.mRF)

            If liFinishChar = "&"c Then
                pGauge.raiseEventValueStatusChanged(DalnoLix.ShareModule.EnumGaugeValueType.BTOFR, DalnoLix.Contracts.Base.EMDataStatus.otherAlarm)
            Else
                pGauge.raiseEventValueStatusChanged(DalnoLix.ShareModule.EnumGaugeValueType.BTOFR, DalnoLix.Contracts.Base.EMDataStatus.commonStatus)
            End If
        Else
            pGauge.raiseEventValueStatusChanged(DalnoLix.ShareModule.EnumGaugeValueType.BTOFR, DalnoLix.Contracts.Base.EMDataStatus.exceptionValue)
        End If
        liResult = Nothing
        pGauge.raiseEventReceiveEnd()
    End Sub
End Class
