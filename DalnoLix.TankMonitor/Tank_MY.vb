' Routes gauge MY readings and status changes into the tank's fMY value and its status holder
' fMYStatusX. The TankFromGauge attribute ties the class to that value type, and the constructor
' binds it to one tank.
Imports DalnoLix.Entity

''' <summary>
''' Tank MY 
''' MY is eX major Y minor.
''' </summary>
''' <remarks></remarks>
<TankFromGauge(DalnoLix.ShareModule.EnumGaugeValueType.MY)> _
Public Class Tank_MY : Inherits TankFromGaugeBase
    Protected Overrides Function receiveValueHandler(ByVal sender As GaugeBase, ByVal e As GaugeValueReceivedEventArgs) As Boolean
        Dim v As Double = e.mValue
        ' When receiveData rejects the value, the function falls through and yields the Boolean
        ' default, False.
        If _tank.mData.fMYStatusX.receiveData(sender, _tank.mData.fMY, v) = True Then
            Return True
        End If
    End Function

    Protected Overrides Function receiveValueStatusHandler(ByVal sender As GaugeBase, ByVal e As GaugeValueStatusChangedEventArgs) As Boolean
        If _tank.mData.fMYStatusX.containStatus(DalnoLix.Contracts.Base.EMDataStatus.noneValue) = False Then
            _tank.mData.fMYStatusX.inheritStatus(e.mValueStatusManager)
            Return True
        End If
    End Function

    Public Sub New(ByVal pTank As TankBase)
        MyBase.New()
        _tank = pTank
    End Sub
End Class
