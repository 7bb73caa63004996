' Passes temperature readings and status changes from gauges to the tank's fTemperature value
' through fTemperatureStatusX.
Imports DalnoLix.Entity

''' <summary>
''' 温度
''' </summary>
''' <remarks></remarks>
<TankFromGauge(DalnoLix.ShareModule.EnumGaugeValueType.温度)> _
Public Class Tank_Temperature
    Inherits TankFromGaugeBase
    Protected Overrides Function receiveValueHandler(sender As GaugeBase, e As GaugeValueReceivedEventArgs) As Boolean
        ' The reading is converted to Decimal with CDec before receiveData, and the result of
        ' receiveData is returned as is.
        If _tank.mData.fTemperatureStatusX.receiveData(sender, _tank.mData.fTemperature, CDec(e.mValue)) = True Then
            Return True
        End If
        Return False
    End Function


    Public Sub New(ByVal pTank As TankBase)
        MyBase.New()
        _tank = pTank
    End Sub

    Protected Overrides Function receiveValueStatusHandler(sender As GaugeBase, e As GaugeValueStatusChangedEventArgs) As Boolean
        ' Status copies are skipped while the holder contains noneValue, and False is returned.
        If _tank.mData.fTemperatureStatusX.containStatus(DalnoLix.Contracts.Base.EMDataStatus.noneValue) = False Then
            _tank.mData.fTemperatureStatusX.copyStatus(e.mValueStatusManager)
            Return True
        End If
        Return False
    End Function
End Class
