' Turns level gauge readings into the tank's fLevel value. It handles a configured zero string,
' unparsable and out-of-range readings, and an optional automatic empty-tank lock when the level
' drops below a threshold. Status changes are copied from the gauge and periodically pushed to the
' tank's alerts.
Imports DalnoLix.Entity
Imports DalnoLix.ShareModuleV201
Imports Lorvinix.ShareModuleV200
Imports System.Math

<TankFromGauge(DalnoLix.ShareModule.EnumGaugeValueType.mLevel)>
Public Class Tank_Level
    Inherits TankFromGaugeBase

    ''' <summary>
    ''' Counts status events so the alert sync runs once per 101 calls.
    ''' </summary>
    Private _syncAlertStatusCounter As Integer = 0

    Public Overrides Function receiveManualValue(e As GaugeValueReceivedEventArgs) As SuccessFailResult
        ' A manual level entry passes the level status to the dobber status's inherit, along with
        ' fDobberLevel.
        _tank.mData.fDobberStatusX.inherit(_tank.mData.fDobberLevel, _tank.mData.fLevelStatusX)
        Return SuccessFailResult.mSuccessResult
    End Function

    Protected Overrides Function receiveValueHandler(sender As GaugeBase, e As GaugeValueReceivedEventArgs) As Boolean
        Dim lDataObj As Double

        ' The time is stamped before the lock check, so it advances even for locked values.
        _tank.mData.fLevelTime = Date.Now()

        If _tank.mData.fLevelStatusX.valueLocked Then Return True


        '检查液位对象
        If String.Compare(MyHub.mModuleMain.mProperty.mGaugeZeroValue, Convert.ToString(e.mValue)) = 0 Then
            lDataObj = 0
        Else
            Try
                lDataObj = Convert.ToDouble(e.mValue)

            Catch ex As Exception
                MyHub.mBase.mDebugLog.writeOftenError(Me, ex, "无效的液位值", "Level.receiveValueHandler")
                _tank.mData.fLevelStatusX.trySetStatus(DalnoLix.Contracts.Base.EMDataStatus.exceptionValue, "无效的液位值")
                Return True

            End Try
        End If

        Dim lFunctionResult = _tank.mData.fLevelStatusX.checkBeforeReceive(sender, lDataObj)

        If lFunctionResult.mResult = EMSuccessFail.resultSuccess Then
            ' Example: 999998 or 1000000 is flagged exceptionValue and not stored, while 999997.9
            ' goes on to receiveData.
            If lDataObj >= 999998 Then
                _tank.mData.fLevelStatusX.trySetStatus(DalnoLix.Contracts.Base.EMDataStatus.exceptionValue, "超范围的液位值")
                Return True
            Else
                If _tank.mData.fLevelStatusX.receiveData(sender, _tank.mData.fLevel, lDataObj, True) Then
                    ' Below underTheLevelAutoEmptyLock, the lock is entered unless emptyLockHold
                    ' is set. A reading at or above the threshold clears the hold, so a later drop
                    ' can lock again.
                    If _tank.mConfig.autoEmptyLockByUnderLowLevel Then
                        If lDataObj < _tank.mConfig.underTheLevelAutoEmptyLock Then
                            If Not _tank.mConfig.emptyLockHold Then
                                Dim lFunResult = _tank.enterEmptyLock(True)
                                If lFunResult.mResult = EMHandleResult.handleOK Then
                                    MyHub.mBase.mMessageCenter.AddMessage(_tank.mTankName & "液位低于指定值，自动进入空罐锁定状态", DalnoLix.Contracts.Base.EMMessageStatus.mFinish, DalnoLix.Contracts.Base.EMGlobalMessageShowLocation.mStatusBar)
                                Else
                                    MyHub.mBase.mMessageCenter.AddMessage(_tank.mTankName & lFunResult.mValue, EMMessageStatus.mWarning, EMGlobalMessageShowLocation.mStatusBar)
                                End If

                            End If
                        Else
                            _tank.mConfig.emptyLockHold = False
                        End If
                    End If

                    Return True
                End If
            End If

        End If
        ' Every path that completes returns True, including readings that checkBeforeReceive or
        ' receiveData turn down.
        Return True
    End Function

    Public Sub New(pTank As TankBase)
        _tank = pTank
    End Sub

    Protected Overrides Function receiveValueStatusHandler(sender As GaugeBase, e As GaugeValueStatusChangedEventArgs) As Boolean
        If Not _tank.mData.fLevelStatusX.containStatus(DalnoLix.Contracts.Base.EMDataStatus.other) Then

            _tank.mData.fLevelStatusX.copyStatus(e.mValueStatusManager)

        End If

        _syncAlertStatusCounter += 1
        ' Example: calls 1 to 100 only count; call 101 resets the counter and syncs the alerts
        ' with the level status.
        If _syncAlertStatusCounter > 100 Then
            _syncAlertStatusCounter = 0
            _tank.syncAlertWithDataStatus(_tank.mData.fLevelStatusX, "fLevel")
        End If

        Return True
    End Function

End Class
