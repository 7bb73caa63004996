' Handles HIMS and plain density readings for a tank. A new value is optionally smoothed by the
' tank's HIMS filter, adjusted by a level-based correction table, then stored in fHIMSDensity.
' After each accepted value, handleHIMS may promote it to the observed density. A history record
' is saved when the value changed or the save interval has passed.
Imports DalnoLix.Entity
Imports DalnoLix.ShareModuleV201
Imports Lorvinix.ShareModuleV200
Imports DalnoLix.Base

''' <summary>
''' Both value types route to this one handler, which AllowMultiple on the attribute permits.
''' </summary>
<TankFromGauge(DalnoLix.ShareModule.EnumGaugeValueType.mHIMSDensity)>
<TankFromGauge(DalnoLix.ShareModule.EnumGaugeValueType.mDensity)>
Public Class Tank_HimsDensity
    Inherits TankFromGaugeBase

    ''' <summary>
    ''' Nothing unless correction is enabled in the tank's inner config; each use checks for
    ''' Nothing.
    ''' </summary>
    Private _HimsDensityCorrection As DensityCorrection

    Public Overrides Function receiveManualValue(e As GaugeValueReceivedEventArgs) As SuccessFailResult
        Try
            ' A manual value is not stored here; only the observed-density decision is re-run.
            handleHIMS()
            Return SuccessFailResult.mSuccessResult

        Catch ex As Exception
            MyHub.mBase.mDebugLog.writeOftenError(Me, ex, "TankBaseWithGauge.receiveManualValue", "TankBaseWithGauge.receiveManualValue")
        End Try
    End Function

    Protected Overrides Function receiveValueHandler(sender As GaugeBase, e As GaugeValueReceivedEventArgs) As Boolean
        Dim lNewHIMSDensityValue As Double

        ' A locked value is left alone but still reported as handled.
        If _tank.mData.fHIMSDensityX.valueLocked() Then Return True

        lNewHIMSDensityValue = Convert.ToDouble(e.mValue)

        Try

            Dim lValue As Double
            If _tank.mConfig.mHIMSFluctuationFilter Then
                Dim lResultFilter = _tank.himsFilter(lNewHIMSDensityValue)
                If lResultFilter.mResult <> EMSuccessFail.resultSuccess Then
                    Return False
                End If
                lValue = lResultFilter.mValue
            Else
                lValue = lNewHIMSDensityValue
            End If

            '密度温度修正器自动更新
            Dim lDensityCorrection As Double
            If Not _HimsDensityCorrection Is Nothing AndAlso Not _HimsDensityCorrection.mHalt Then
                ' The correction is looked up by the current level, using 0 when the level is
                ' Nothing, and added only when non-zero.
                lDensityCorrection = _HimsDensityCorrection.getCorrectionValueByTable(CDbl(_tank.mData.fLevel.GetValueOrDefault(0)))
                If lDensityCorrection <> 0 Then lValue += lDensityCorrection
            End If

            Dim lOldValue As Double? = _tank.mData.fHIMSDensity

            If _tank.mData.fHIMSDensityX.receiveData(sender, _tank.mData.fHIMSDensity, lValue, True) Then
                '成功更新密度
                Me.handleHIMS()

                ' When the previous density was Nothing, the inequality yields Nothing, so only
                ' the elapsed-minutes test can trigger a save. On the first accepted value,
                ' _lastReceiveTime is still MinValue, so that test passes.
                If lOldValue <> _tank.mData.fHIMSDensity OrElse System.DateTime.Now.Subtract(Me._lastReceiveTime).TotalMinutes > MyHub.mModuleMain.mProperty.mSaveActiveDataHistoryMinute Then
                    '保存密度历史
                    _tank.saveDensityHistory(sender, EMDensityHistorySaveFlag.mDensity)
                    Me._lastReceiveTime = System.DateTime.Now
                End If

                Return True

            End If

            Return False

        Catch ex As Exception
            MyHub.mBase.mDebugLog.writeOftenError(Me, ex, "TankBaseWithGauge.ValueReceived.QQ", "TankBaseWithGauge.ValueReceived.QQ")
            Return False
        End Try

    End Function

    Private Sub handleHIMS()
        '如果mix有效，HIMS密度不启用
        If (Not _tank.mConfig.mEnableMixDensity OrElse _tank.calcMixDensity(EnumTankMonitor.EMDensityMeasureType.mHIM) = EMHandleResult.handleFail) Then

            ' HIMS becomes the observed density only when the configured source flags include the
            ' HIM bit.
            If (CType(_tank.mConfig.mInnerExtend.mObsDensityFrom, Integer) And EnumTankMonitor.EMDensityMeasureType.mHIM) > 0 Then
                _tank.setObsDensity(_tank.mData.fHIMSDensityX, EnumTankMonitor.EMDensityMeasureType.mHIM, "HIMS密度")
            End If
        End If


    End Sub


    Public Sub New(pTank As TankBase)
        _tank = pTank
        ' init is called before run; without the config flag no corrector exists and the
        ' correction step is skipped.
        If pTank.mConfig.mInnerExtend.mEnableHimsDensityCorrection Then
            _HimsDensityCorrection = New DensityCorrection(pTank)
            _HimsDensityCorrection.init()
            _HimsDensityCorrection.run()
        End If
    End Sub

    Protected Overrides Function receiveValueStatusHandler(sender As GaugeBase, e As GaugeValueStatusChangedEventArgs) As Boolean
        If Not _tank.mData.fHIMSDensityX.containStatus(DalnoLix.Contracts.Base.EMDataStatus.other) Then
            _tank.mData.fHIMSDensityX.copyStatus(e.mValueStatusManager)
            Return True
        End If
    End Function


#Region "IDisposable Support"
    Private disposedValue As Boolean ' 检测冗余的调用

    ' IDisposable
    Protected Overrides Sub Dispose(disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then
                ' The corrector is disposed only on explicit disposal, but the reference is
                ' cleared in both cases before the base Dispose runs.
                If Not _HimsDensityCorrection Is Nothing Then
                    _HimsDensityCorrection.Dispose()
                End If
            End If

            _HimsDensityCorrection = Nothing
        End If
        Me.disposedValue = True
        MyBase.Dispose(disposing)
    End Sub


#End Region

End Class
