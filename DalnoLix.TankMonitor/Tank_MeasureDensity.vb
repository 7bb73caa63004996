' Handles measured density from gauges for one tank. Incoming readings are checked against a
' plausible range, stored into fMeasureDensity, and may trigger a recalculation of observed
' density. A locked value on fMeasureDensityStatusX blocks both readings and status updates, so a
' locked density is never overwritten from the gauge. Out-of-range values raise a gauge alert
' instead of being stored.
Imports DalnoLix.Entity

''' <summary>
''' 测量密度
''' </summary>
''' <remarks></remarks>
<TankFromGauge(DalnoLix.ShareModule.EnumGaugeValueType.MeasureDensity)> _
Public Class Tank_MeasureDensity : Inherits TankFromGaugeBase
    ''' <summary>
    ''' 接收测量密度。伺服密度也是需要通过这里。
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Protected Overrides Function receiveValueHandler(ByVal sender As GaugeBase, ByVal e As GaugeValueReceivedEventArgs) As Boolean
        If _tank.mData.fMeasureDensityStatusX.valueLocked() = True Then
            Return False
        End If
        Dim vValue As Double
        Try
            vValue = e.mValue
            ' _lastReceiveTime is stamped before the range check, so it moves even when
            ' setMeasureDensity rejects the value.
            _lastReceiveTime = Date.Now()

            ' Readings from the LTD Modbus RTU gauge type are tagged as LTD density, and every
            ' other sender is tagged as measured density.
            If TypeOf sender Is GaugeModbusRTULTD Then
                setMeasureDensity(vValue, EnumTankMonitor.EMDensityMeasureType.LTD密度, "LTD密度")
            Else
                setMeasureDensity(vValue, EnumTankMonitor.EMDensityMeasureType.测量密度, "测量密度")
            End If
            Return True
        Catch ex As Exception
            ' After the exception is logged, the function returns the Boolean default, False.
            MyHub.mBase.mDebugLog.writeOftenError(Me, ex, "TankBaseWithGauge.ValueReceived.measureDensity", "TankBaseWithGauge.ValueReceived.measureDensity")
        End Try
    End Function

    ''' <summary>
    ''' 设置密度值，检测密度是否是异常值，
    ''' 并设置是否“能计算观察密度”的标记。
    ''' </summary>
    ''' <param name="pDensity">测量密度值</param>
    ''' <param name="pDensityType">密度值类型。用于设置是否以该密度值计算观察密度。</param>
    ''' <param name="pDensityInfo">密度信息。用于设置密度数值的状态。</param>
    ''' <remarks></remarks>
    Public Function setMeasureDensity(ByVal pDensity As Decimal, ByVal pDensityType As EnumTankMonitor.EMDensityMeasureType, _
                            pDensityInfo As String) As EMHandleResult
        Dim isError As Boolean = False
        ' A value is accepted only from 200 to 2000 inclusive. For example, 150 or 2100 raises the
        ' alert and returns handleFail, while 850 is stored.
        If Double.IsInfinity(pDensity) OrElse Double.IsNaN(pDensity) Then
            isError = True
        ElseIf pDensity < 200 Then
            ' 取消密度数值的报警功能，如果数值异常，只添加一个报警，且不更改状态
            isError = True
        ElseIf pDensity > 2000 Then
            isError = True
        End If
        If isError = True Then
            MyHub.mModuleMain.mAlert.addGaugeAlert(_tank.mGID, "密度数据异常", "当前罐的测量密度值异常:", pDensity, DalnoLix.Contracts.Base.EnumAlertType.仪表数据错误,
                                                   _tank.mTankName, _tank.mGID, TankAlert.mDensityValueErrorAlertClassGID)
            Return EMHandleResult.handleFail
        End If


        ' setValueOnly writes the value, and the status is then set separately to commonStatus
        ' with the caller's info text.
        _tank.mData.fMeasureDensityStatusX.setValueOnly(_tank.mData.fMeasureDensity, pDensity)
        _tank.mData.fMeasureDensityStatusX.trySetStatus(DalnoLix.Contracts.Base.EMDataStatus.commonStatus, pDensityInfo)

        ' mObsDensityFrom is a bit flag. Observed density is recalculated from the measured
        ' value only when the other-density source (otherDensity) is set.
        If (_tank.mConfig.mInnerExtend.mObsDensityFrom And DalnoLix.Entity.EMDensitySource.otherDensity) > 0 Then
            ' Passes the measured-density status holder, so observed density follows the value
            ' just stored.
            _tank.setObsDensity(_tank.mData.fMeasureDensityStatusX,
                                EnumTankMonitor.EMDensityMeasureType.测量密度, "其他密度")
        End If
    End Function

    Protected Overrides Function receiveValueStatusHandler(ByVal sender As GaugeBase, ByVal e As GaugeValueStatusChangedEventArgs) As Boolean
        ' While the value is locked, gauge status is ignored and False is returned.
        If _tank.mData.fMeasureDensityStatusX.valueLocked() = False Then
            _tank.mData.fMeasureDensityStatusX.inheritStatus(e.mValueStatusManager)
            Return True
        End If
        Return False
    End Function

    Public Sub New(ByVal pTank As TankBase)
        MyBase.New()
        _tank = pTank
    End Sub
End Class
