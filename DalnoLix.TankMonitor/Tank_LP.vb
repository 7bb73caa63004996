''' <summary>
''' Handles LP readings for one tank. It stores the value converted to Double, together with the
''' time it was received, and re-raises it as a named "LP" event. It reports True only after all of
''' these steps succeed. Errors are logged instead of thrown.
''' </summary>
<TankFromGauge(DalnoLix.ShareModule.EnumGaugeValueType.LP)> _
Public Class Tank_LP
    Inherits TankFromGaugeBase


    Protected Overrides Function receiveValueHandler(ByVal sender As GaugeBase, e As DalnoLix.ShareModule.GaugeValueReceivedEventArgs) As Boolean

        '2015-07-08 VB 槽罐如果使用了损坏的仪表会报错,需要修正为如果extend为空直接不要理会这个地磅数据,20150621修正此错误
        If _tank Is Nothing OrElse _tank.mData Is Nothing OrElse _tank.mData.mInnerExtend Is Nothing Then
            ' When the tank, its data or its extend object is missing, the reading is dropped and
            ' reported as not handled, before any conversion is tried.
            Return False
        End If

        Try
            '收到罐内压力LP
            Dim theValue = Convert.ToDouble(e.mValue)
            _tank.mData.mInnerExtend.mEnrafGPUExtendCommand.mLP = theValue
            ' Records the local arrival time together with the value, so readers can tell how old
            ' the last LP is.
            _tank.mData.mInnerExtend.mEnrafGPUExtendCommand.mLPTime = Date.Now
            _tank.raiseReceiveExtendCommandDataEvent("LP", theValue)
            Return True
        Catch ex As Exception
            MyHub.mBase.mDebugLog.writeOftenError(Me, ex, "", "Tank_LP")
        End Try
    End Function

    Protected Overrides Function receiveValueStatusHandler(ByVal sender As GaugeBase, e As GaugeValueStatusChangedEventArgs) As Boolean
        Dim valueStatus = e.mValueStatus
        Return True
    End Function

    Public Sub New(ByVal pTank As TankBase)
        _tank = pTank
    End Sub
End Class
