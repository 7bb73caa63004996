' Feeds CE gauge values into the tank's fCE field through its status object, and merges gauge
' status changes into that status.
Imports DalnoLix.Entity
Imports DalnoLix.ShareModuleV201
Imports Lorvinix.ShareModuleV200

<TankFromGauge(DalnoLix.ShareModule.EnumGaugeValueType.mCE)>
Public Class Tank_CE
    Inherits TankFromGaugeBase

    Protected Overrides Function receiveValueHandler(sender As GaugeBase, e As GaugeValueReceivedEventArgs) As Boolean

        Dim lNewCEValue As Double
        lNewCEValue = Convert.ToDouble(e.mValue)

        ' If receiveData rejects the value, the function falls through to VB's default False.
        If _tank.mData.fCEStatusX.receiveData(sender, _tank.mData.fCE, lNewCEValue, False) Then
            Return True
        End If

    End Function
    Protected Overrides Function receiveValueStatusHandler(sender As GaugeBase, e As GaugeValueStatusChangedEventArgs) As Boolean

        If Not _tank.mData.fCEStatusX.containStatus(DalnoLix.Contracts.Base.EMDataStatus.other) Then
            ' Unlike the other handlers, this uses inheritStatus rather than copyStatus; it is
            ' skipped while the status holds other.
            _tank.mData.fCEStatusX.inheritStatus(e.mValueStatusManager)
            Return True
        End If

    End Function

    Public Sub New(pTank As TankBase)
        _tank = pTank
    End Sub

End Class
