''' <summary>
''' Copies the Q1 reading into the tank's extended command data when that command object exists.
''' Both handlers report False.
''' </summary>
<TankFromGauge(DalnoLix.ShareModule.EnumGaugeValueType.Qone)>
Public Class Tank_Q1
    Inherits TankFromGaugeBase

    Protected Overrides Function receiveValueHandler(ByVal sender As GaugeBase, e As DalnoLix.ShareModule.GaugeValueReceivedEventArgs) As Boolean
        If _tank.mData.mInnerExtend.mEnrafGPUExtendCommand IsNot Nothing Then
            _tank.mData.mInnerExtend.mEnrafGPUExtendCommand.mQ1 = e.mValue
        End If
        Return False
    End Function

    Protected Overrides Function receiveValueStatusHandler(ByVal sender As GaugeBase, e As GaugeValueStatusChangedEventArgs) As Boolean
        Return False
    End Function

    Public Sub New(ByVal pTank As TankBase)
        _tank = pTank
    End Sub
End Class
