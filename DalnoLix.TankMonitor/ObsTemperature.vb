' Routes observed-temperature gauge readings and status changes into the tank's data. Each value
' is stamped with the current time and handed to the temperature status object. A gauge status is
' copied over unless the tank status already holds the other flag.
Imports DalnoLix.Entity
Imports Lorvinix.ShareModuleV200

<TankFromGauge(DalnoLix.ShareModule.EnumGaugeValueType.mObsTemperature)>
Public Class ObsTemperature
    Inherits TankFromGaugeBase

    Protected Overrides Function receiveValueHandler(sender As GaugeBase, e As GaugeValueReceivedEventArgs) As Boolean

        _tank.mData.fObsTemperatureTime = System.DateTime.Now
        If _tank.mData.fObsTemperatureStatusX.receiveData(sender, _tank.mData.fObsTemperature, Convert.ToDouble(e.mValue), False) Then
            Return True
        Else
            Return False
        End If

    End Function

    Public Sub New(pTank As TankBase)
        _tank = pTank
    End Sub

    Protected Overrides Function receiveValueStatusHandler(sender As GaugeBase, e As GaugeValueStatusChangedEventArgs) As Boolean

        ' When the other flag is present, nothing is copied and the function ends with VB's
        ' default False.
        If Not _tank.mData.fObsTemperatureStatusX.containStatus(DalnoLix.Contracts.Base.EMDataStatus.other) Then
            _tank.mData.fObsTemperatureStatusX.copyStatus(e.mValueStatusManager)
            Return True
        End If


    End Function

End Class
