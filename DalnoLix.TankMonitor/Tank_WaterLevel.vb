' Stores gauge water level readings in fWaterLevel and keeps fWaterLevelStatusX in line with the
' gauge's status.
Imports DalnoLix.Entity

''' <summary>
''' 水位
''' </summary>
''' <remarks></remarks>
<TankFromGauge(DalnoLix.ShareModule.EnumGaugeValueType.水位)> _
Public Class Tank_WaterLevel
    Inherits TankFromGaugeBase

    Protected Overrides Function receiveValueHandler(ByVal sender As GaugeBase, ByVal e As GaugeValueReceivedEventArgs) As Boolean
        If _tank.mData.fWaterLevelStatusX.receiveData(sender, _tank.mData.fWaterLevel, CDbl(e.mValue)) = True Then
            ' Non-effective status is removed only after receiveData accepts the reading.
            _tank.mData.fWaterLevelStatusX.removeNoneffectiveStatus()
            Return True
        End If
        Return False
    End Function


    Public Sub New(ByVal pTank As TankBase)
        MyBase.New()
        _tank = pTank
    End Sub

    Protected Overrides Function receiveValueStatusHandler(ByVal sender As GaugeBase, ByVal e As GaugeValueStatusChangedEventArgs) As Boolean
        If _tank.mData.fWaterLevelStatusX.containStatus(DalnoLix.Contracts.Base.EMDataStatus.noneValue) = False Then
            ' Status is inherited only when the holder lacks noneValue and differs from the
            ' incoming manager. True is returned only if inheritStatus reports success; otherwise
            ' the function yields False.
            If _tank.mData.fWaterLevelStatusX.Equals(_tank.mData.fWaterLevelStatusX, e.mValueStatusManager) = False Then
                If _tank.mData.fWaterLevelStatusX.inheritStatus(e.mValueStatusManager).mResult = EMSuccessFail.resultSuccess Then
                    Return True
                End If
            End If
        End If
    End Function
End Class
