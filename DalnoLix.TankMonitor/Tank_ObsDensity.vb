' Takes observed density for a tank from gauges whose data object is GaugePLusData. It reads
' obsDensity from that object rather than from the event value, and it copies gauge status onto
' fObsDensityStatusX unless the holder carries noneValue.
Imports DalnoLix.Entity

''' <summary>
''' 罐观察密度
''' </summary>
''' <remarks></remarks>
<TankFromGauge(DalnoLix.ShareModule.EnumGaugeValueType.ObsDensity)> _
Public Class Tank_ObsDensity : Inherits TankFromGaugeBase
    Protected Overrides Function receiveValueHandler(ByVal sender As GaugeBase, ByVal e As GaugeValueReceivedEventArgs) As Boolean
        ' For any other data type the function falls through and returns False.
        If TypeOf sender.mData Is GaugePLusData Then
            Dim vPlusData As GaugePLusData = sender.mData
            'no need transitionTime. because tank model updata. it is DB data. not history value.
            If _tank.mData.fObsDensityStatusX.receiveData(sender, _tank.mData.fObsDensity, vPlusData.obsDensity, True) = True Then
                Return True
            End If
            Return False
        End If
    End Function

    Protected Overrides Function receiveValueStatusHandler(ByVal sender As GaugeBase, ByVal e As GaugeValueStatusChangedEventArgs) As Boolean
        If _tank.mData.fObsDensityStatusX.containStatus(DalnoLix.Contracts.Base.EMDataStatus.noneValue) = False Then
            ' copyStatus is used here, where the pressure and MY handlers call inheritStatus.
            _tank.mData.fObsDensityStatusX.copyStatus(e.mValueStatusManager)
            Return True
        End If
        Return False
    End Function

    Public Sub New(ByVal pTank As TankBase)
        MyBase.New()
        _tank = pTank
    End Sub
End Class
