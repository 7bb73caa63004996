' Receives servo density for a tank into fServoDensity, stamping _lastReceiveTime only when
' receiveData accepts the value. It copies gauge status onto fServoDensityX unless the holder
' carries noneValue.
Imports DalnoLix.Entity

''' <summary>
''' 伺服密度
''' </summary>
''' <remarks></remarks>
<TankFromGauge(DalnoLix.ShareModule.EnumGaugeValueType.伺服密度)> _
Public Class Tank_ServoDensity : Inherits TankFromGaugeBase
    Protected Overrides Function receiveValueHandler(ByVal sender As GaugeBase, ByVal e As GaugeValueReceivedEventArgs) As Boolean
        Try
            Dim vValue As Double = e.mValue
            ' Accepted and rejected values both return True; only an exception, which is logged,
            ' returns False.
            If _tank.mData.fServoDensityX.receiveData(sender, _tank.mData.fServoDensity, vValue, True) = True Then
                _lastReceiveTime = Date.Now
                Return True
            End If
            Return True
        Catch ex As Exception
            MyHub.mBase.mDebugLog.writeOftenError(Me, ex, "TankBaseWithGauge.ValueReceived.servoDensity", "TankBaseWithGauge.ValueReceived.servoDensity")
            Return False
        End Try
    End Function

    Protected Overrides Function receiveValueStatusHandler(ByVal sender As GaugeBase, ByVal e As GaugeValueStatusChangedEventArgs) As Boolean
        If _tank.mData.fServoDensityX.containStatus(DalnoLix.Contracts.Base.EMDataStatus.noneValue) = False Then
            ' When the holder contains noneValue, the function ends without a Return and yields
            ' False.
            _tank.mData.fServoDensityX.copyStatus(e.mValueStatusManager)
            Return True
        End If
    End Function

    Public Sub New(ByVal pTank As TankBase)
        MyBase.New()
        _tank = pTank
    End Sub

End Class
