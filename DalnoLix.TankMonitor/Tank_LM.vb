''' <summary>
''' Handles LM readings for one tank. It converts the received value to Double, stores it in the
''' tank's extended command data and re-raises it as a named "LM" event. Conversion or storage
''' errors are logged instead of thrown, and status changes are accepted without any effect.
''' </summary>
<TankFromGauge(DalnoLix.ShareModule.EnumGaugeValueType.LM)> _
Public Class Tank_LM
    Inherits TankFromGaugeBase

    Protected Overrides Function receiveValueHandler(ByVal sender As GaugeBase, e As DalnoLix.ShareModule.GaugeValueReceivedEventArgs) As Boolean
        Try
            '收到高速毛刺液位LM
            Dim theValue = Convert.ToDouble(e.mValue)
            _tank.mData.mInnerExtend.mEnrafGPUExtendCommand.mLM = theValue
            ' Raised only after the field is stored, so listeners that read the tank data see the
            ' new value.
            _tank.raiseReceiveExtendCommandDataEvent("LM", theValue)
        Catch ex As Exception
            MyHub.mBase.mDebugLog.writeOftenError(Me, ex, "", "Tank_LM")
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
