' Handles a tank's empty-tank lock, density history rows and history rows for host apps, and
' exposes tank values through ITankInfoHostView. enterEmptyLock sets the lock flag in the config
' and zeroes level and water level on the tank and on each gauge. checkEmptyLock is then polled:
' once all gauges have stayed above the configured level for long enough, it asks an operator
' whether to leave the lock. The answer reaches userConfrimExitEmptyLock, which may call
' cancelEmtpyFixed. Both lock changes pause the flow calculator and resume it in a Finally block,
' and density rows are written on a timer or after a density-measure gauge mission.
Imports System.Threading

Imports Lorvinix.DBProxy
Imports Lorvinix.DBProxy.DBArmor

Imports Lorvinix.ShareModuleV200

Imports DalnoLix.Entity
Imports DalnoLix.ShareModuleV201
Imports DalnoLix.Base
Imports DalnoLix.HostSide


Imports Lorvinix.OpcClient
Imports System.Linq
'''<summary>
'''   Tank的基类
'''</summary>
'''<remarks></remarks>
Partial Public Class TankBase
    Implements IGaugeDataReceiver, IDisposable, ITankInfoHostView

    Private _LPActiveAmendment As LPActiveAmendment
    ''' <summary>
    ''' Time at which checkEmptyLock first saw every gauge above the empty-lock level. It is Nothing
    ''' when no timing is running and is reset when any gauge falls to or below that level, on
    ''' entering the lock, and when the exit prompt is raised.
    ''' </summary>
    Private _emptyLockExceptionBeginTime As DateTime?
    ''' <summary>
    ''' When True, checkEmptyLock returns at once and raises no exit prompt. It is set from the
    ''' operator's check box on Cancel and cleared again by enterEmptyLock and cancelEmtpyFixed.
    ''' </summary>
    Public mNotCheckEmptyLock As Boolean
    ''' <summary>
    ''' True only while checkEmptyLock builds and queues the exit prompt; the prompt branch is
    ''' skipped while it is set.
    ''' </summary>
    Private _lock_checkEmptyLock As Boolean
    Public mLPAmendment As LPAmendment
    Protected _DataSnapeBeforeRun As TankData
    ''' <summary>
    ''' mHasFlow reads the mIn and mOut flags of this value; Nothing counts as no flow.
    ''' </summary>
    Public mRealFlow As FlowEventArgs
    ''' <summary>
    ''' Backing field of mFlowCalculator; assign through the property so the eChanged handler
    ''' follows the instance.
    ''' </summary>
    Protected _FlowCalculator As FlowCalculator
    Private _currentRunState As DalnoLix.ShareModule.EnumTankWorkState
    Public mCalculator As TankCalculator
    Private _dataCloneForCheckDataChange As TankData
    Private _StillMonitorFieldConfigList As List(Of TankStillMonitorConfig)
    Private _RWLockStillMonitor As ReaderWriterLockSlim
    Private _StillData As TankData
    Private _lastFlowMonitorTime As DateTime?
    Protected _TankFromGaugeHandlerDict As Dictionary(Of TankFromGaugeAttribute, TankFromGaugeBase)
    Protected _Data As TankData
    Public mTankHeight As Decimal
    Public mTankMinSafeHeight As Decimal
    Public mTankMaxSafeHeight As Decimal
    Public mTankVolume As Decimal
    Private _GID As Guid
    Public mHaveWater As Boolean
    Public mCalcTankShell As Boolean
    Public mCalcVapour As Boolean
    Private _FlowFitfulCoefficient As Double
    Protected _MainGauge As GaugeBase
    Protected _TankType As DalnoLix.Entity.EnumTankType
    Protected _Product As DalnoLix.Entity.ProductEntity
    Private _liqVolRatio As Double
    Private _ProductClass As DalnoLix.ShareModule.EnumProductClass
    Private _ImpurityRate As Decimal
    Private _SaveTempHisotryTime As DateTime
    Private _actLastTime As DateTime?
    Private _actLock As Boolean

#Region "颜色定义"
#Region "水油界面神器颜色定义"
    ''' <summary>
    ''' Shared by all tanks. The in and out colors use the same ARGB, and so do the invalid in and
    ''' invalid out colors.
    ''' </summary>
    Public Shared sDefaultWaterBarColor As Color = Drawing.Color.FromArgb(255, 20, 30, 200)
    Public Shared sDefaultWaterTextColor As Color = Drawing.Color.BlueViolet
    Public Shared sDefaultProductBarColor As Color = Drawing.Color.FromArgb(255, 0, 255, 0)
    Public Shared sDefaultProductTextColor As Color = Drawing.Color.Wheat

    Public Shared sDefaultStatusColor As Color = Color.FromArgb(255, 0, 0, 0)
    Public Shared sDefaultAlertColor As Color = Color.Red

    Public Shared sInvalidInColor As Color = Color.FromArgb(255, 234, 10, 10)
    Public Shared sInValidOutColor As Color = Color.FromArgb(255, 234, 10, 10)
    Public Shared sInColor As Color = Color.FromArgb(255, 0, 200, 0)
    Public Shared sOutColor As Color = Color.FromArgb(255, 0, 200, 0)
    Public Shared sHistoryColor As Color = Color.Gray
    Public Shared sDeviceErrorColor As Color = Color.FromArgb(255, 255, 0, 0)
    Public Shared sHandColor As Color = Color.FromArgb(255, 200, 128, 50)
    '断链
    Public Shared sDisconnectionColor As Color = Drawing.Color.LightGray
#End Region
#End Region

    ''' <summary>
    ''' Writes one density history row for pGauge from the tank's current data. With mTiming it
    ''' first returns if fewer than the configured minutes have passed since the last save: with 10
    ''' minutes set and the last save 7 minutes ago, nothing is written. Other flags skip this timer
    ''' test.
    ''' </summary>
    Public Sub saveDensityHistory(ByVal pGauge As GaugeBase, ByVal pFlag As EMDensityHistorySaveFlag)
        If pFlag = EMDensityHistorySaveFlag.mTiming Then
            Dim mSpan As TimeSpan = DateTime.Now.Subtract(_saveDensityLastTime)
            If mSpan.TotalMinutes < MyHub.mModuleMain.mProperty.mSaveActiveDataHistoryMinute Then Return
        End If

        ' A row needs both level and temperature, because both go through CDbl. Without them
        ' nothing is written and the save time does not move.
        If mData.fLevel.HasValue AndAlso mData.fTemperature.HasValue Then
            Dim mItem As New History_Tank_Density
            mItem.fSaveTime = DateTime.Now
            mItem.fGaugeGID = pGauge.mGID
            With mItem
                .fLevel = CDbl(mData.fLevel.Value)
                .fTem = CDbl(mData.fTemperature.Value)
                .fHims = mData.fHIMSDensity
                .fObsDensity = mData.fObsDensity
                .fObsTem = mData.fObsTemperature
                .fRefDensity = mData.fRefDensity
                .fServoAvg = mData.fServoDensity
                .fP1 = mData.fP1
                .fP7 = mData.fP7
                .mInnerExtend = mData.mDensityMeter
                .fSaveFlag = pFlag
            End With
            ' The save time is set before the insert, so a failing insert still delays the next
            ' timed save.
            Using mDB As New DADensityHistory(mGID)
                _saveDensityLastTime = DateTime.Now
                mDB.insertAndSubmit(mItem, False)
            End Using
        End If
    End Sub

    ''' <summary>
    ''' Only a DensityMeasure mission, while neither the hub base nor this tank is halted, saves a
    ''' row flagged mMission and may update the observed density.
    ''' </summary>
    Private Sub Gauge_MissionExecute(ByVal sender As GaugeBase, ByVal e As GaugeMissionEventArgs)
        If MyHub.mBase IsNot Nothing AndAlso Not MyHub.mBase.mHalt AndAlso Not mHalt AndAlso e.mGaugeMission = DalnoLix.ShareModule.EnumGaugeMission.DensityMeasure Then
            saveDensityHistory(sender, EMDensityHistorySaveFlag.mMission)
            ' The servo reading falls back to being the observed density when mix density is
            ' off or its calculation ends with handleFail. This only happens when
            ' mObsDensityFrom has the 8 flag set.
            If Not mConfig.mEnableMixDensity OrElse calcMixDensity(EnumTankMonitor.EMDensityMeasureType.Servo) = EMHandleResult.handleFail Then
                If (CInt(mConfig.mInnerExtend.mObsDensityFrom) And 8) > 0 Then
                    setObsDensity(mData.fServoDensityX, EnumTankMonitor.EMDensityMeasureType.Servo, "伺服密度")
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Polled check that returns mEndResult when there is nothing to watch: the lock is off,
    ''' prompting is turned off, or there is no gauge lock. It also returns mEndResult when any
    ''' gauge's fTempLevel is at or below underTheLevelAutoEmptyLock, and mContinueResult otherwise.
    ''' The gauge list is read under its read lock, which Finally releases even on the early return.
    ''' </summary>
    Public Function checkEmptyLock() As ProcessResult
        If Not mConfig.emptyLock OrElse mNotCheckEmptyLock OrElse mRWLockGaugeList Is Nothing Then Return ProcessResult.mEndResult
        mRWLockGaugeList.EnterReadLock()
        Try
            For Each mGauge As GaugeBase In mGaugeList.Values
                If mGauge.mData.fTempLevel <= mConfig.underTheLevelAutoEmptyLock Then
                    _emptyLockExceptionBeginTime = Nothing
                    Return ProcessResult.mEndResult
                End If
            Next
        Finally
            mRWLockGaugeList.ExitReadLock()
        End Try
        ' The first pass with all gauges above the level only starts the timer and returns without
        ' prompting.
        If Not _emptyLockExceptionBeginTime IsNot Nothing Then
            _emptyLockExceptionBeginTime = DateTime.Now
            Return ProcessResult.mContinueResult
        Else
            ' With 5 minutes configured, a pass 6 minutes after the first sighting raises the
            ' prompt. The timer is cleared at that point, so another prompt needs another full
            ' period of gauges staying above the level.
            Dim mInt As TimeSpan = DateTime.Now.Subtract(_emptyLockExceptionBeginTime.Value)
            If mInt.TotalMinutes > _CanelEmtpyLockConfirmMinute AndAlso Not _lock_checkEmptyLock Then
                Try
                    _lock_checkEmptyLock = True
                    _emptyLockExceptionBeginTime = Nothing
                    ' The operator's answer is delivered to userConfrimExitEmptyLock, and mGID
                    ' ties the message to this tank.
                    Dim mMessage = MyHub.mBase.mMessageCenter.createRequestMessage(mTankName & "罐有液位变动，是否退出空罐锁定?", AddressOf userConfrimExitEmptyLock, EMConfirmType.mOKCancel, mGID, 60, Nothing)
                    ' The key mNotCheckEmptyLock must match the key read back in
                    ' userConfrimExitEmptyLock.
                    mMessage.addCheckValue("mNotCheckEmptyLock", "勾选后,本次空罐锁定时不再提示是否退出锁定状态，将由人工退出锁定状态", False)
                    mMessage.setSoundInfo(MyHub.mBase.mAppSetting.getModuleSettingValue(ExtendModuleEnum.TankMonitor, "mExitEmptyTankLockSound", "SENT"), 1)
                    MyHub.mBase.mMessageCenter.addMessageObject(mMessage)
                    Return ProcessResult.mContinueResult
                Finally
                    _lock_checkEmptyLock = False
                End Try
            Else
                Return ProcessResult.mContinueResult
            End If
        End If
    End Function

    ''' <summary>
    ''' Callback for the exit prompt. OK leaves the lock through cancelEmtpyFixed with a config
    ''' save, then logs the operator's name and shows the text on the status bar. Cancel only copies
    ''' the check box into mNotCheckEmptyLock. When the box is ticked, later checks stop prompting
    ''' until enterEmptyLock or cancelEmtpyFixed clears the flag.
    ''' </summary>
    Private Sub userConfrimExitEmptyLock(ByVal pMessage As ETCombinedMessage)
        Dim mMessage As String = String.Empty
        If pMessage.fHandleResult = EMMessageHandleResult.OK Then
            cancelEmtpyFixed(True)
            mMessage = "操作员" & MyHub.mBase.mUserName & "确认" & mTankName & "退出空罐锁定"
            MyHub.mBase.mAppLog.addUserLog(EMLogType.mTrace, ExtendModuleEnum.TankMonitor, mMessage)
            MyHub.mBase.mMessageCenter.addMessage(mMessage, EMMessageStatus.Info, EMGlobalMessageShowLocation.StatusBar)
        ElseIf pMessage.fHandleResult = EMMessageHandleResult.Cancel Then
            If pMessage.mCheckValueDict.ContainsKey("mNotCheckEmptyLock") Then
                mNotCheckEmptyLock = pMessage.mCheckValueDict("mNotCheckEmptyLock").mValue
                If mNotCheckEmptyLock Then
                    mMessage = "操作员" & MyHub.mBase.mUserName & "设置" & mTankName & "在本次空罐锁定时不再提示，将由人工退出锁定"
                    MyHub.mBase.mAppLog.addUserLog(EMLogType.mTrace, ExtendModuleEnum.TankMonitor, mMessage)
                    MyHub.mBase.mMessageCenter.addMessage(mMessage, EMMessageStatus.Info, EMGlobalMessageShowLocation.StatusBar)
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Refuses with handleFail and a message unless getRunStatusTruly reports still. Otherwise it
    ''' sets emptyLock in the config and clears the prompt state. It then writes 0 to level and
    ''' water level for each gauge that has data and for the tank, each inside beginEdit/endEdit
    ''' with endEdit in Finally. With pSaveDB it saves the tank, and it then raises eConfigChanged
    ''' with TANK_EmptyLock.
    ''' </summary>
    Public Function enterEmptyLock(Optional ByVal pSaveDB As Boolean = False) As HandleResult(Of String)
        Dim mResult As New HandleResult(Of String)
        Dim mSetLevelBig As Boolean = True

        If Me.getRunStatusTruly <> DalnoLix.ShareModule.EnumTankWorkState.still Then
            mResult.mResult = EMHandleResult.handleFail
            mResult.mValue = "罐正在作业活动状态，不能锁定空罐"
            Return mResult
        End If

        Try
            ' The flow calculator stays paused for the whole change and is resumed in the outer
            ' Finally, even if a step throws.
            If mFlowCalculator IsNot Nothing Then mFlowCalculator.suspend()

            With mConfig
                .beginEdit()
                Try
                    .emptyLock = True
                Finally
                    .endEdit(True)
                End Try
            End With

            mNotCheckEmptyLock = False
            _emptyLockExceptionBeginTime = Nothing
            Dim mList As List(Of GaugeBase) = getGaugeList()

            For Each mGauge As GaugeBase In mList
                ' Gauges without data are skipped before beginEdit, because the Finally block
                ' calls endEdit on the same object.
                If mGauge.mData Is Nothing Then Continue For
                Try
                    mGauge.mData.beginEdit()
                    '测量值置空
                    If mGauge.mData IsNot Nothing Then
                        If mSetLevelBig Then
                            mGauge.mData.fLevelStatusX.setValueOnly(mGauge.mData.fLevel, 0.0D)
                            mGauge.mData.fWaterLevelStatusX.setValueOnly(mGauge.mData.fWaterLevel, 0.0D)
                        End If
                    End If
                Finally
                    mGauge.mData.endEdit(True)
                End Try

            Next

            Try
                mData.beginEdit()
                '置空
                If mSetLevelBig Then
                    mData.fLevelStatusX.setValueOnly(mData.fLevel, 0.0D)
                    mData.fWaterLevelStatusX.setValueOnly(mData.fWaterLevel, 0.0D)
                End If
            Finally
                mData.endEdit(True)
            End Try
            mResult.mResult = EMHandleResult.handleOK

            If pSaveDB Then Me.save()

            If eConfigChangedEvent IsNot Nothing Then
                RaiseEvent eConfigChanged(Me, New TankBaseChangedEventArgs(EnumTankBaseChanged.TANK_EmptyLock, Me))
            End If

        Finally
            If mFlowCalculator IsNot Nothing Then mFlowCalculator.comeback()
        End Try
        Return mResult
    End Function

    ''' <summary>
    ''' Leaves the empty lock. It clears emptyLock and sets emptyLockHold in the config, then
    ''' removes the fixed status from the tank's level and from each gauge's level. With pSaveDB
    ''' only the config is saved. Unlike enterEmptyLock it does not check the run state, and it
    ''' pauses the flow calculator in the same way.
    ''' </summary>
    Public Function cancelEmtpyFixed(Optional ByVal pSaveDB As Boolean = False) As HandleResult(Of String)
        Dim mResult As New HandleResult(Of String)

        Dim mList As List(Of GaugeBase) = getGaugeList()
        Try
            If mFlowCalculator IsNot Nothing Then mFlowCalculator.suspend()

            With mConfig
                .beginEdit()
                Try
                    .emptyLock = False
                    .emptyLockHold = True

                Finally
                    .endEdit(True)
                End Try
            End With
            mData.fLevelStatusX.removeStatus(DalnoLix.Contracts.Base.EMDataStatus.fixed, False)
            For Each mGauge As GaugeBase In mList
                If mGauge.mData IsNot Nothing Then
                    mGauge.mData.fLevelStatusX.removeStatus(DalnoLix.Contracts.Base.EMDataStatus.fixed, False)
                End If
            Next

            If pSaveDB Then Me.saveConfig()

            ' Prompting is switched back on, so the next lock starts with prompts enabled.
            mNotCheckEmptyLock = False
            mResult.mResult = EMHandleResult.handleOK
            Return mResult
        Finally
            If mFlowCalculator IsNot Nothing Then mFlowCalculator.comeback()
        End Try
    End Function

    ''' <summary>
    ''' Meter class of the main gauge, so mMainGauge must be set before this is read.
    ''' </summary>
    Public ReadOnly Property mMeasureType As String Implements ITankInfoHostView.mMeasureType
        Get
            Return mMainGauge.getMeterClassName
        End Get
    End Property

    ''' <summary>
    ''' The private members below expose the tank's own members under the ITankInfoHostView names.
    ''' </summary>
    Private ReadOnly Property mConfig1 As ITankConfigInfoHostView Implements ITankInfoHostView.mConfig
        Get
            Return mConfig
        End Get
    End Property

    Private ReadOnly Property mData2 As ITankDataInfoHostView Implements ITankInfoHostView.mData
        Get
            Return mData
        End Get
    End Property

    Private ReadOnly Property mGID1 As Guid Implements ITankInfoHostView.mGID
        Get
            Return mGID
        End Get
    End Property

    ''' <summary>
    ''' The Decimal safe heights are widened to Double for the interface.
    ''' </summary>
    Private ReadOnly Property mTankMaxSafeHeight1 As Double Implements ITankInfoHostView.mTankMaxSafeHeight
        Get
            Return mTankMaxSafeHeight
        End Get
    End Property

    Private ReadOnly Property mTankMinSafeHeight1 As Double Implements ITankInfoHostView.mTankMinSafeHeight
        Get
            Return mTankMinSafeHeight
        End Get
    End Property

    Private ReadOnly Property mTankName1 As String Implements ITankInfoHostView.mTankName
        Get
            Return mTankName
        End Get
    End Property

    Public ReadOnly Property fServoMeasureTime As Date? Implements ITankInfoHostView.fServoMeasureTime
        Get
            Return mData.fServoMeasureTime
        End Get
    End Property

    ''' <summary>
    ''' Saves a snapshot of mData for app pAppGID as a row flagged mHostView. Only non-empty user
    ''' data strings overwrite the cloned values. Nothing is saved while the tank is halted or the
    ''' connection is not Free. Exceptions are logged, not thrown, so the caller gets no sign of
    ''' failure.
    ''' </summary>
    Private Sub saveHistoryDataForApp(ByVal pAppGID As Guid, ByVal pUserData1 As String, ByVal pUserData2 As String, ByVal pUserData3 As String) Implements ITankInfoHostView.saveHistoryDataForApp
        If mHalt Then Return
        Dim mSaveFlag As EMHistorySaveType = EMHistorySaveType.mHostView
        If MyHub.mBase.mConnectionBusy <> EMConnectionBusy.Free Then
            MyHub.mBase.mDebugLog.writerTrace("saveHistoryDataForApp异常返回,数据库状态：" & MyHub.mBase.mConnectionBusy.ToString, "TankBase.saveHistoryDataForApp")
            Return
        End If

        Try
            Using mDB As New TankHistoryDataDBAccess(mGID)

                Dim mItemHis As TankHistoryData = TankHistoryData.cloneFromTankData(mData)
                mItemHis.fSaveType = mSaveFlag

                mItemHis.fAppGID = pAppGID
                If Not String.IsNullOrEmpty(pUserData1) Then
                    mItemHis.fUserData1 = pUserData1
                End If
                If Not String.IsNullOrEmpty(pUserData2) Then
                    mItemHis.fUserData2 = pUserData2
                End If
                If Not String.IsNullOrEmpty(pUserData3) Then
                    mItemHis.fUserData3 = pUserData3
                End If
                mDB.insertAndSubmit(mItemHis, False)
            End Using
        Catch ex As System.Data.SqlClient.SqlException
            MyHub.mBase.mDebugLog.writeOftenError(Me, ex, "TankBase.saveHistoryDataForApp1", "TankBase.saveHistoryDataForApp1")
        Catch ex As ApplicationException
            MyHub.mBase.mDebugLog.writeOftenError(Me, ex, "TankBase.saveHistoryDataForApp2", "TankBase.saveHistoryDataForApp2")
        Catch ex1 As Exception
            MyHub.mBase.mDebugLog.writeOftenError(Me, ex1, "TankBase.saveHistoryDataForApp3", "TankBase.saveHistoryDataForApp3")
        End Try
    End Sub

    ''' <summary>
    ''' The app's last history row of this tank (saveHistoryDataForApp), matched on the user data
    ''' the app gives; empty user data matches any.
    ''' </summary>
    Private Function getHistoryDataForApp(ByVal pAppGID As Guid, ByVal pUserData1 As String, ByVal pUserData2 As String, ByVal pUserData3 As String) As SuccessFailResult(Of ITankHistoryHostView) Implements ITankInfoHostView.getHistoryDataForApp
        Try
            Using mDB As New TankHistoryDataDBAccess(mGID)
                ' Loads every row of the app for this tank, from a fixed early date to one day
                ' past now. The rows are then filtered in memory, and the newest by fSaveTime
                ' wins.
                Dim xLoad = mDB.load(pAppGID, New List(Of Guid) From {mGID}, New Date(1900, 1, 1), Date.Now.AddDays(1))
                If xLoad.mResult <> EMSuccessFail.resultSuccess Then Return SuccessFailResult(Of ITankHistoryHostView).createFailResult(xLoad.mInfo)
                Dim xLast = xLoad.mValue.Where(Function(p) (String.IsNullOrEmpty(pUserData1) OrElse p.fUserData1 = pUserData1) AndAlso
                                                       (String.IsNullOrEmpty(pUserData2) OrElse p.fUserData2 = pUserData2) AndAlso
                                                       (String.IsNullOrEmpty(pUserData3) OrElse p.fUserData3 = pUserData3)).
                                         OrderByDescending(Function(p) p.fSaveTime).FirstOrDefault()
                If xLast Is Nothing Then Return SuccessFailResult(Of ITankHistoryHostView).createFailResult(mTankName & "没有应用的历史数据")
                Return SuccessFailResult(Of ITankHistoryHostView).createSuccessResult(xLast)
            End Using
        Catch ex As Exception
            MyHub.mBase.mDebugLog.writeOftenError(Me, ex, "TankBase.getHistoryDataForApp", "TankBase.getHistoryDataForApp")
            Return SuccessFailResult(Of ITankHistoryHostView).createFailResult(ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' A manual value from an add-in goes the way of any manual value (receiveManualValue).
    ''' </summary>
    Private Function setManualValueForAddin(ByVal pValueType As Integer, ByVal pNewValue As Decimal) As SuccessFailResult Implements ITankInfoHostView.setManualValueForAddin
        Return receiveManualValue(New GaugeValueReceivedEventArgs(pValueType, pNewValue))
    End Function

    ''' <summary>
    ''' The empty-tank lock sets the tank's values to zero (enterEmptyLock).
    ''' </summary>
    Private Function setAllZeroForEmptyFixed() As SuccessFailResult Implements ITankInfoHostView.setAllZeroForEmptyFixed
        ' On failure the text comes from enterEmptyLock, for example when the tank is not still.
        Dim xResult = enterEmptyLock(True)
        If xResult.mResult = EMHandleResult.handleOK Then Return SuccessFailResult.mSuccessResult
        Return SuccessFailResult.createFailResult(xResult.mValue)
    End Function

    Private Sub raiseEventTankDataChanged(ByVal pValueType As EMTankDataChanged) Implements ITankInfoHostView.raiseEventTankDataChanged
        ' The value is converted to EnumTankChanged by its number, so the two enums must keep
        ' matching values.
        raiseReceiveDataEvent(CType(pValueType, EnumTankChanged))
    End Sub

    Public Event eFlowChanged As EventHandler

    ''' <summary>
    ''' Returns the snapshot taken before the run when one exists, and otherwise the current data.
    ''' </summary>
    Public Function getSnapeBeforeRun() As TankSnapeData
        If _DataSnapeBeforeRun IsNot Nothing Then
            Return TankSnapeData.cloneFromTankData(_DataSnapeBeforeRun)
        Else
            Return TankSnapeData.cloneFromTankData(mData)
        End If
    End Function

    ''' <summary>
    ''' True only when mRealFlow exists and reports in-flow or out-flow.
    ''' </summary>
    Public ReadOnly Property mHasFlow As Boolean
        Get
            If mRealFlow IsNot Nothing Then
                If mRealFlow.mIn OrElse mRealFlow.mOut Then
                    Return True
                End If
            End If
            Return False
        End Get
    End Property

    ''' <summary>
    ''' The setter moves the eChanged handler from the old calculator to the new one, so only the
    ''' current calculator calls flowChanged. Assigning Nothing just unhooks the old one. Assigning
    ''' the same instance again removes the handler and adds it back, leaving exactly one.
    ''' </summary>
    Public Property mFlowCalculator As FlowCalculator
        Get
            Return _FlowCalculator
        End Get
        Set(ByVal value As FlowCalculator)
            If _FlowCalculator IsNot Nothing Then
                RemoveHandler _FlowCalculator.eChanged, AddressOf flowChanged
            End If
            _FlowCalculator = value
            If _FlowCalculator IsNot Nothing Then
                AddHandler _FlowCalculator.eChanged, AddressOf flowChanged
            End If
        End Set
    End Property

End Class
