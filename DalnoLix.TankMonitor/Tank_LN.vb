''' <summary>
''' Handles LN readings for one tank. It converts the received value to Double, stores it in the
''' tank's extended command data and re-raises it as a named "LN" event. Conversion or storage
''' errors are logged instead of thrown, and status changes are accepted without any effect.
''' </summary>
<TankFromGauge(DalnoLix.ShareModule.EnumGaugeValueType.LN)> _
Public Class Tank_LN
    Inherits TankFromGaugeBase

    Protected Overrides Function receiveValueHandler(ByVal sender As GaugeBase, e As DalnoLix.ShareModule.GaugeValueReceivedEventArgs) As Boolean
        Try
            '收到第N个罐的液位
            Dim theValue = Convert.ToDouble(e.mValue)
            _tank.mData.mInnerExtend.mEnrafGPUExtendCommand.mLN = theValue
            ' Raised only after the field is stored, so listeners that read the tank data see the
            ' new value.
            _tank.raiseReceiveExtendCommandDataEvent("LN", theValue)
        Catch ex As Exception
            MyHub.mBase.mDebugLog.writeOftenError(Me, ex, "", "Tank_LN")
        End Try
    End Function

    Protected Overrides Function receiveValueStatusHandler(ByVal sender As GaugeBase, e As GaugeValueStatusChangedEventArgs) As Boolean
        Dim valueStatus = e.mValueStatus
        Return True
    End Function

    Public Sub New(ByVal pTank As TankBase)
        _tank = pTank
    End Sub
End Class
