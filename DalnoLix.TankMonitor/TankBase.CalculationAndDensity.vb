' Keeps a tank's alarm status flags in line with its active alerts, reruns the tank calculator
' when monitored data changes, builds a corrected mixed density from HIMS and servo densities, and
' passes a chosen density on to the observed and reference densities. handleDataChanged compares
' the tank data with a snapshot it saved on the previous pass. It runs the calculator under a read
' lock inside a begin/cancel edit, raises eCalcEnd, runs the alert checks, and then saves a new
' snapshot and time. calcMixDensity writes the measured density and may hand it to setObsDensity,
' which can trigger calcRefDensity. The halt flags, the snapshot and the last-run time are shared
' across calls.
Imports DalnoLix.Base
Imports DalnoLix.Communication
Imports DalnoLix.Entity
Imports Lorvinix.ShareModuleV200
Imports Lorvinix.DBProxy.DBArmor
Imports Lorvinix.OpcClient
Imports DalnoLix.ShareModuleV201
Imports Lorvinix.OpcClient.OPCConst
Imports DalnoLix.HostSide
Imports Lorvinix.DBProxy
Imports DalnoLix.CalcModule
Imports DalnoLix.TankConfigCalc.EntityPlugin
Imports DalnoLix.TankConfigCalc
Imports System.Threading
Imports System.ComponentModel
Imports DalnoLix.Entity.EnumTankMonitor


Partial Public Class TankBase
    Implements ITankInfoHostView, IGaugeDataReceiver
    Implements IDisposable
    '=========calculator module

    Public Function syncAlertWithDataStatus(ByVal pDataStatus As DalnoLix.ShareModule.DataStatusManage, ByVal pAlertEntity As String) As SuccessFailResult
        ' Starts as zero, so only the flags OR-ed in below are ever removed.
        Dim lRemoveStatus As DalnoLix.Contracts.Base.EMDataStatus
        Try
            Dim lAlertList As List(Of DataAlarm) = MyHub.mModuleMain.mAlert.getActvieAlertListByObjGIDAndEntity(mGID, pAlertEntity)
            If lAlertList Is Nothing OrElse lAlertList.Count = 0 Then
                ' With no active alerts for this tank and entity, all four alarm flags are
                ' cleared, whatever the status currently holds.
                lRemoveStatus = DalnoLix.Contracts.Base.EMDataStatus.ha Or DalnoLix.Contracts.Base.EMDataStatus.hh Or DalnoLix.Contracts.Base.EMDataStatus.la Or DalnoLix.Contracts.Base.EMDataStatus.ll
            Else
                ' A flag is removed only if the status holds it and no active alert of the
                ' matching type exists. For example, with status hh and la and only a Low alert
                ' active, hh is removed and la stays.
                If pDataStatus.containStatus(DalnoLix.Contracts.Base.EMDataStatus.hh) Then
                    If Not lAlertList.Exists(Function(p1) p1.fAlertType = DalnoLix.Contracts.Base.EnumAlertType.HighHigh) Then
                        lRemoveStatus = lRemoveStatus Or DalnoLix.Contracts.Base.EMDataStatus.hh
                    End If
                End If
                If pDataStatus.containStatus(DalnoLix.Contracts.Base.EMDataStatus.ha) Then
                    If Not lAlertList.Exists(Function(p1) p1.fAlertType = DalnoLix.Contracts.Base.EnumAlertType.High) Then
                        lRemoveStatus = lRemoveStatus Or DalnoLix.Contracts.Base.EMDataStatus.ha
                    End If
                End If
                If pDataStatus.containStatus(DalnoLix.Contracts.Base.EMDataStatus.ll) Then
                    If Not lAlertList.Exists(Function(p1) p1.fAlertType = DalnoLix.Contracts.Base.EnumAlertType.LowLow) Then
                        lRemoveStatus = lRemoveStatus Or DalnoLix.Contracts.Base.EMDataStatus.ll
                    End If
                End If
                If pDataStatus.containStatus(DalnoLix.Contracts.Base.EMDataStatus.la) Then
                    If Not lAlertList.Exists(Function(p1) p1.fAlertType = DalnoLix.Contracts.Base.EnumAlertType.Low) Then
                        lRemoveStatus = lRemoveStatus Or DalnoLix.Contracts.Base.EMDataStatus.la
                    End If
                End If
            End If
            ' If nothing was collected, the mask passed here is zero.
            pDataStatus.removeStatus(lRemoveStatus, False)
            Return SuccessFailResult.mSuccessResult
        Catch ex As Exception
            ' Errors come back as a fail result carrying the exception message and are not
            ' rethrown.
            Return SuccessFailResult.createFailResult(ex.Message)
        End Try
    End Function

#Region "自动计算事件"
    ''' <summary>
    ''' Raised by handleDataChanged only after a calculator run that obtained the read lock.
    ''' </summary>
    Public Event eCalcEnd As EventHandler

    ''' <summary>
    ''' 从通讯实时数据验证算法
    ''' </summary>
    ''' <returns></returns>
    Public Function calculate() As SuccessFailResult Implements ITankInfoHostView.calculate
        ' A tank without a calculator gets a fail result instead of an exception.
        If mCalculator Is Nothing Then
            Return SuccessFailResult.createFailResult("当前罐没有关联有效计算器")
        End If
        Return mCalculator.run.toSuccessFailResult()
    End Function
    ''' <summary>
    ''' 检测通讯数据是否改变，改变的话，做自动计算
    ''' </summary>
    ''' <remarks></remarks>

    Private Sub handleDataChanged()
        ' Nothing is checked or saved while the host or the tank is halted or there is no data, so
        ' the snapshot stays as it was.
        If MyHub.mBase Is Nothing OrElse MyHub.mBase.mHalt OrElse mHalt OrElse Me._Data Is Nothing Then Return

        ' With no snapshot yet, as on the first pass, the data counts as changed.
        Dim lCheckDataChange As Boolean = True
        If Me._dataCloneForCheckDataChange IsNot Nothing Then
            lCheckDataChange = False
            ' If TankData exposed no properties, the method returns before the time check, so it
            ' never calculates and never takes a snapshot.
            Dim lProperty() = GetType(TankData).GetProperties()
            If lProperty.Length > 0 Then
                ' A changed product name is enough on its own. Otherwise only properties carrying
                ' the import-data or manual-enable attribute (inherited attributes included) are
                ' compared, and the first difference ends the loop.
                If Not Object.Equals(Me._Data.fProductName, Me._dataCloneForCheckDataChange.fProductName) Then
                    lCheckDataChange = True
                Else
                    For Each lPi In lProperty
                        If lPi.IsDefined(GetType(DalnoLix.Entity.ATImportDataAttribute), True) OrElse lPi.IsDefined(GetType(DalnoLix.Entity.ATManualEnableAttribute), True) Then
                            If Not Object.Equals(lPi.GetValue(Me._dataCloneForCheckDataChange, Nothing), lPi.GetValue(Me._Data, Nothing)) Then
                                lCheckDataChange = True
                                Exit For
                            End If
                        End If
                    Next
                End If
            Else
                Return
            End If
        End If
        ' A pass runs anyway once more than 3 seconds have passed since the last one. For example,
        ' a last run at 10:00:00 and now 10:00:03.5 gives 3.5 > 3, so it calculates.
        Dim lTime As TimeSpan = DateTime.Now.Subtract(Me._LastTime)
        If lTime.TotalSeconds > 3 Then
            lCheckDataChange = True
        End If

        If Not lCheckDataChange Then
            Return
        End If
        Try
            ' Local calculation is skipped when the protocol's comm config sets mCalcByCIU; the
            ' alert checks below still run.
            If Me.mContextProtocol Is Nothing OrElse Not Me.mContextProtocol.mCommConfig.mCalcByCIU Then
                ' If the read lock is not obtained within 100 ms, this pass skips the calculation
                ' but still checks alerts and updates the snapshot.
                If Not mHalt AndAlso mRWLockCalculator IsNot Nothing AndAlso mRWLockCalculator.TryEnterReadLock(100) Then
                    Try
                        ' Halt is checked again because it may have been set while waiting for the
                        ' lock.
                        If mHalt Then Return
                        If Me.mCalculator IsNot Nothing Then
                            ' The edit is always closed in Finally, even when run throws, so the
                            ' data is not left in edit mode.
                            Me.mData.beginEdit()
                            Try
                                If Me.mCalculator IsNot Nothing AndAlso Not Me.mCalculator.mHalt Then
                                    Me.mCalculator.run()
                                End If
                            Finally
                                Me.mData.cancelEdit(False)
                            End Try
                            ' Subscribers are notified while the read lock is still held.
                            If eCalcEndEvent IsNot Nothing Then RaiseEvent eCalcEnd(Me, EventArgs.Empty)
                        End If
                    Finally
                        mRWLockCalculator.ExitReadLock()
                    End Try
                End If
            End If

            ' User-defined alerts are checked on every detected change, whether or not a
            ' calculation ran.
            MyHub.mModuleMain.mAlert.checkTankAlertByUserDefind(Me)
            '当进行所有操作检测后，再执行报警是否自动完成的检查
            MyHub.mModuleMain.mAlert.checkOneTankAlertAutoCompleted(Me)
        Catch ex As ApplicationException
            ' Only ApplicationException is caught here. Any other exception leaves the method
            ' before the snapshot and time are updated.
            MyHub.mBase.mDebugLog.writeOftenError(Me, ex, Nothing, "TankBase.handleDataChanged")
        End Try

        ' Saving the snapshot and time after processing makes the next comparison and the 3-second
        ' window start from this state.
        Me._dataCloneForCheckDataChange = Me._Data.Clone()
        Me._LastTime = DateTime.Now
    End Sub

#Region "密度"
    ''' <summary>
    ''' Returns handleOK only when the observed density is configured to come from the mix density;
    ''' the measured density can still be written when it returns handleFail.
    ''' </summary>
    Public Function calcMixDensity(ByVal pDensityType As EMDensityMeasureType) As EMHandleResult
        If Not Me.mConfig.mEnableMixDensity Then
            Return EMHandleResult.handleFail
        End If
        ' For a HIMS-triggered call, bit 1 of the factor type must be set, or nothing is computed.
        If (pDensityType And EMDensityMeasureType.HIMSDensity) > 0 Then
            If (Me.mConfig.mInnerExtend.mMixDensity.mFactorType And 1) = 0 Then
                Return EMHandleResult.handleFail
            End If
        End If
        Dim lDensity As Decimal
        ' There are four cases: neither density marks an exception, one density alone is copied as
        ' is, and both densities give a corrected average.
        If Me.mData.fHIMSDensity Is Nothing AndAlso Me.mData.fServoDensity Is Nothing Then
            Me.mData.fMeasureDensityStatusX.trySetStatus(DalnoLix.Contracts.Base.EMDataStatus.exceptionValue, "无HIMS密度和伺服密度")
        ElseIf Me.mData.fHIMSDensity Is Nothing AndAlso Me.mData.fServoDensity IsNot Nothing Then
            Me.mData.fMeasureDensityStatusX.setValueOnly(Me.mData.fMeasureDensity, Me.mData.fServoDensity)
            Me.mData.fMeasureDensityStatusX.trySetStatus(DalnoLix.Contracts.Base.EMDataStatus.other, "无HIMS密度，使用伺服平均密度")
        ElseIf Me.mData.fServoDensity Is Nothing AndAlso Me.mData.fHIMSDensity IsNot Nothing Then
            Me.mData.fMeasureDensityStatusX.setValueOnly(Me.mData.fMeasureDensity, Me.mData.fHIMSDensity)
            Me.mData.fMeasureDensityStatusX.trySetStatus(DalnoLix.Contracts.Base.EMDataStatus.other, "无伺服平均密度，使用Hims密度")
        Else
            ' A non-OK sampling result flags the status, but its value is still used and
            ' corrected.
            Dim lResult = Me.mConfig.mInnerExtend.mMixDensity.getSamplingAvgDensity(Me.mData.mDensityMeter)
            ' Any result other than handleOK marks the value invalid, but the averaged value is
            ' still stored below.
            If lResult.mResult <> EMHandleResult.handleOK Then
                Me.mData.fMeasureDensityStatusX.trySetStatus(DalnoLix.Contracts.Base.EMDataStatus.exceptionValue, lResult.mInfo)
            End If
            lDensity = lResult.mValue
            ' When low-level disabling is on, a level at or below the factor level skips both
            ' corrections; a null comparison counts as false, so the corrections apply.
            Dim lDoLevelChanged As Boolean? = If(Me.mConfig.mInnerExtend.mMixDensity.mDisableFactorWhenLowLevel, Me.mData.fLevel <= Me.mConfig.mInnerExtend.mMixDensity.mFactorLevel, False)
            If Not lDoLevelChanged.GetValueOrDefault() Then
                ' Bit 1 rounds the average for the density unit and adds (HIMS − servo) × active
                ' factor. For example, an average of 800.12, HIMS 801, servo 800 and factor 0.5
                ' give 800.12 + 1 × 0.5 = 800.62, assuming 800.12 is unchanged by rounding.
                If (Me.mConfig.mInnerExtend.mMixDensity.mFactorType And 1) > 0 Then
                    Dim lddd = Me.mData.fHIMSDensity - Me.mData.fServoDensity
                    Dim lVD As Double = lddd
                    lDensity = MyHub.mModuleMain.mUnitManager.roundNumberByDefaultUnitClass(DalnoLix.Contracts.Base.EMUnitClass.Density, lDensity)
                    lDensity += lVD * Me.mConfig.mInnerExtend.mMixDensity.mActiveFactor
                End If
                ' Bit 2 adds the fixed settled factor; with both bits set, both corrections are
                ' added.
                If (Me.mConfig.mInnerExtend.mMixDensity.mFactorType And 2) > 0 Then
                    lDensity += Me.mConfig.mInnerExtend.mMixDensity.mSettledFactor
                End If
            End If
            Me.mData.fMeasureDensityStatusX.setValueOnly(Me.mData.fMeasureDensity, lDensity)
            Me.mData.fMeasureDensityStatusX.trySetStatus(DalnoLix.Contracts.Base.EMDataStatus.other, "混合修正密度")
        End If
        ' The measured density becomes the observed density only when the mix source bit is
        ' configured.
        If (Me.mConfig.mInnerExtend.mObsDensityFrom And DalnoLix.Entity.EMDensitySource.mixDensity) > 0 Then
            Me.setObsDensity(Me.mData.fMeasureDensityStatusX, EMDensityMeasureType.MeasureDensity, "混合修正密度")
            Return EMHandleResult.handleOK
        End If
        Return EMHandleResult.handleFail
    End Function

    ''' <summary>
    ''' 设置观测密度，条件是弹性配置了，由HIMS密度转换
    ''' </summary>
    ''' <remarks></remarks>
    Public Overridable Sub setObsDensity(ByVal pDensityX As TankDataStatus, ByVal pDensityType As EMDensityMeasureType, ByVal pDensityInfo As String)
        '优化一批流程
        '1=未调整过的密度进来。
        '2和密度的状态有关的地方：自动转体积时，使用密度的时候，要判断密度是否有效
        If Not pDensityX.isEffectiveStatus() Then Return
        ' Without an effective density status or a temperature, the observed density is left
        ' untouched.
        If Me.mData.fTemperature Is Nothing Then Return
        ' And binds tighter than OrElse, so each source flag pairs with its own density type.
        ' The other-density source also accepts the measured (mix) density type.
        If (Me.mConfig.mInnerExtend.mObsDensityFrom And DalnoLix.Entity.EMDensitySource.himsDensity) > 0 AndAlso pDensityType = EMDensityMeasureType.HIMSDensity _
            OrElse (Me.mConfig.mInnerExtend.mObsDensityFrom And DalnoLix.Entity.EMDensitySource.servoDensity) > 0 AndAlso pDensityType = EMDensityMeasureType.ServoDensity _
            OrElse (Me.mConfig.mInnerExtend.mObsDensityFrom And DalnoLix.Entity.EMDensitySource.mixDensity) > 0 AndAlso pDensityType = EMDensityMeasureType.MeasureDensity _
            OrElse (Me.mConfig.mInnerExtend.mObsDensityFrom And DalnoLix.Entity.EMDensitySource.otherDensity) > 0 AndAlso pDensityType = EMDensityMeasureType.MeasureDensity Then
            ' Values are copied only when auto-conversion is on; otherwise a matching source still
            ' changes nothing.
            If Me.mConfig.fAutoConversion Then
                Me._Data.fObsDensityStatusX.inherit(Me._Data.fObsDensity, pDensityX)
                Me._Data.fObsTemperatureStatusX.inherit(Me._Data.fObsTemperature, Me._Data.fTemperatureStatusX)
                If mCalculator IsNot Nothing Then
                    If mCalculator.mProductCalculator IsNot Nothing Then
                        ' Leftover non-effective flags are cleared before recalculating, so an
                        ' earlier failure does not stick to the new reference density.
                        Me.mData.fRefDensityStatusX.removeNoneffectiveStatus()
                        mCalculator.mProductCalculator.calcRefDensity()
                    Else
                        Me.mData.fRefDensityStatusX.trySetStatus(DalnoLix.Contracts.Base.EMDataStatus.exceptionValue, "未配置产品")
                    End If

                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' HIMS takes precedence over servo, and servo over mix; only the first configured source is
    ''' applied.
    ''' </summary>
    Private Sub initCalcRefDensity()
        If (Me.mConfig.mInnerExtend.mObsDensityFrom And DalnoLix.Entity.EMDensitySource.himsDensity) > 0 Then
            setObsDensity(Me.mData.fHIMSDensityX, EMDensityMeasureType.HIMSDensity, "HIMS密度")
        ElseIf (Me.mConfig.mInnerExtend.mObsDensityFrom And DalnoLix.Entity.EMDensitySource.servoDensity) > 0 Then
            setObsDensity(Me.mData.fServoDensityX, EMDensityMeasureType.ServoDensity, "伺服密度")
        ElseIf (Me.mConfig.mInnerExtend.mObsDensityFrom And DalnoLix.Entity.EMDensitySource.mixDensity) > 0 Then
            setObsDensity(Me.mData.fMeasureDensityStatusX, EMDensityMeasureType.MeasureDensity, "混合修正密度")
        End If
    End Sub

    ''' <summary>
    ''' A manually entered observed density is never overwritten by this overload.
    ''' </summary>
    Public Sub setObsDensity(ByVal pObsDensity As Decimal, ByVal pObsTemperature As Decimal, ByVal pStatusType As DalnoLix.Contracts.Base.EMDataStatus, ByVal pStatusMessage As String)
        If Not Me._Data.fObsDensityStatusX.containStatus(DalnoLix.Contracts.Base.EMDataStatus.manualValue) Then
            Me._Data.fObsDensityStatusX.removeNoneffectiveStatus()
            Me._Data.fObsDensityStatusX.setValueOnly(Me._Data.fObsDensity, pObsDensity)
            Me._Data.fObsTemperatureStatusX.removeNoneffectiveStatus()
            Me._Data.fObsTemperatureStatusX.setValueOnly(Me._Data.fObsTemperature, pObsTemperature)
            ' A status type of zero adds no extra status flag.
            If Not pStatusType = 0 Then
                Me._Data.fObsDensityStatusX.addMultiStatus(pStatusType, pStatusMessage)
            End If
            ' Only this overload stamps the observed-density time.
            Me.mData.fObsDensityTime = DateTime.Now
        End If
    End Sub

    ''' <summary>
    ''' Copies both value and status from the given sources, is blocked by a manual value, and
    ''' leaves the timestamp unchanged.
    ''' </summary>
    Public Sub setObsDensity(ByVal pObsDensityX As DalnoLix.ShareModule.DataStatusManage, ByVal pObsTemperatureX As DalnoLix.ShareModule.DataStatusManage)
        If Not Me._Data.fObsDensityStatusX.containStatus(DalnoLix.Contracts.Base.EMDataStatus.manualValue) Then
            Me._Data.fObsDensityStatusX.inherit(Me._Data.fObsDensity, pObsDensityX)
            Me._Data.fObsTemperatureStatusX.inherit(Me._Data.fObsTemperature, pObsTemperatureX)
        End If
    End Sub
    ''' <summary>
    ''' Empty overridable hook.
    ''' </summary>
    Protected Overridable Sub measureDensityChanged(ByVal sender As Object, ByVal e As EventArgs)
    End Sub
#End Region
#End Region

#Region "have events"
#Region "通讯相关"
    Public Event eReceiveData As TankDataChangeEventHandler
    Public Event eConfigChanged As TankConfigChangeEventHandler
    Public Event eRunStateChanged As EventHandler(Of TankWorkStateChangedEventArgs)
    Public Event eRunStateConfigChanged As EventHandler(Of TankWorkStateChangedEventArgs)
    Public Event eDisConnectionChanged As EventHandler
    Public Event eFlowConfigChanged As EventHandler


    ''' <summary>
    ''' Raised only when at least one handler is attached.
    ''' </summary>
    Public Sub raiseEventFlowConfigChanged()
        If eFlowConfigChangedEvent IsNot Nothing Then RaiseEvent eFlowConfigChanged(Me, EventArgs.Empty)
    End Sub

    Public Event eExtendPropertyChanged As PropertyChangedEventHandler
    Public Sub raiseEventExtendPropertyChanged(Optional pPropertyName As String = "")
        If eExtendPropertyChangedEvent IsNot Nothing Then RaiseEvent eExtendPropertyChanged(Me, New PropertyChangedEventArgs(pPropertyName))
    End Sub

    ''' <summary>
    ''' Suppressed while the tank is halted; the event carries the change type and the current data.
    ''' </summary>
    Public Sub raiseReceiveDataEvent(pValueType As EnumTankChanged)
        If Not mHalt AndAlso eReceiveDataEvent IsNot Nothing Then
            RaiseEvent eReceiveData(Me, New TankChangedEventArgs(pValueType, mData))
        End If
    End Sub

    ''' <summary>
    ''' Uses the same eReceiveData event, tagged ExtendCommand, and carries the command name and
    ''' value.
    ''' </summary>
    Public Sub raiseReceiveExtendCommandDataEvent(ByVal pCommand As String, ByVal pValue As Object)
        If Not mHalt AndAlso eReceiveDataEvent IsNot Nothing Then
            RaiseEvent eReceiveData(Me, New TankChangedEventArgs(pCommand, pValue, EnumTankChanged.ExtendCommand, mData))
        End If
    End Sub


#End Region

#End Region


End Class
