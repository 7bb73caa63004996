' Passes dobber-level gauge readings to the tank's fDobberLevel through its status object, and
' copies the gauge's status across unless the tank status is marked other.
Imports DalnoLix.Entity
Imports Lorvinix.ShareModuleV200
Imports DalnoLix.ShareModuleV201

<TankFromGauge(DalnoLix.ShareModule.EnumGaugeValueType.mDobberLevel)>
Public Class Tank_DobberLevel
    Inherits TankFromGaugeBase

    Protected Overrides Function receiveValueHandler(sender As GaugeBase, e As GaugeValueReceivedEventArgs) As Boolean
        ' The raw e.mValue is passed without conversion; a rejected value ends in the default
        ' False.
        If _tank.mData.fDobberStatusX.receiveData(sender, _tank.mData.fDobberLevel, e.mValue, False) Then
            Return True
        End If

    End Function

    Protected Overrides Function receiveValueStatusHandler(sender As GaugeBase, e As GaugeValueStatusChangedEventArgs) As Boolean


        If Not _tank.mData.fDobberStatusX.containStatus(DalnoLix.Contracts.Base.EMDataStatus.other) Then
            _tank.mData.fDobberStatusX.copyStatus(e.mValueStatusManager)
            Return True
        End If


    End Function

    Public Sub New(pTank As TankBase)
        _tank = pTank
    End Sub

End Class
