' Maps P7 gauge readings onto the tank's fP7 value and its status holder fP7StatusX.
Imports DalnoLix.Entity

''' <summary>
''' Tank P7
''' 动态表温。
''' </summary>
''' <remarks></remarks>
<TankFromGauge(DalnoLix.ShareModule.EnumGaugeValueType.P7)> _
Public Class Tank_P7 : Inherits TankFromGaugeBase
    Protected Overrides Function receiveValueHandler(ByVal sender As GaugeBase, ByVal e As GaugeValueReceivedEventArgs) As Boolean
        Dim v As Double = e.mValue
        If _tank.mData.fP7StatusX.receiveData(sender, _tank.mData.fP7, v) = True Then
            Return True
        End If
    End Function

    Protected Overrides Function receiveValueStatusHandler(ByVal sender As GaugeBase, ByVal e As GaugeValueStatusChangedEventArgs) As Boolean
        ' Unlike the other handlers, there is no noneValue check. Any non-null status manager is
        ' inherited, and the function reports True even when the manager is Nothing.
        If e.mValueStatusManager Is Nothing = False Then
            _tank.mData.fP7StatusX.inheritStatus(e.mValueStatusManager)
        End If
        Return True
    End Function

    Public Sub New(ByVal pTank As TankBase)
        MyBase.New()
        _tank = pTank
    End Sub
End Class
