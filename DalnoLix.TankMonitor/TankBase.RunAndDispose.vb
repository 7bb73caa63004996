' Tears down a tank's helpers, runs its periodic work, and works out its run state and status
' colour. start does server-only set-up (reference density, starting the amendment, binding
' events) when a calculator exists and is not halted, then runs one act pass. act runs at most
' about once a second. On the server it lets each gauge act under a read lock that does not wait,
' then refreshes colour, data, status monitoring and the empty-lock check. Dispose sets the halt
' flag first so act stops doing work, then releases handlers, amendments and calculators, detaches
' gauge events under write locks, and clears the references.
Imports DalnoLix.Entity
Imports Lorvinix.ShareModuleV200
Imports DalnoLix.ShareModuleV201
Imports Newtonsoft.Json
Imports Lorvinix.DBProxy
Imports DalnoLix.Base
Imports DalnoLix.HostSide
Imports DalnoLix
Imports Lorvinix
Imports Lorvinix.DBProxy.Rep
Imports System.Drawing
Imports System.Threading

Partial Public Class TankBase
    Implements ITankInfoHostView, IGaugeDataReceiver, IDisposable

#Region "constructor & fieldname"
    '局放液修条件

    '流量计算
    '结果事件

    '罐历史用
#End Region

#Region "gauge"

#End Region

#Region "Disposable"

    ' IDisposable
    Protected Overridable Sub Dispose(disposing As Boolean)

        ' Only the first call does any teardown; later calls only set disposedValue again.
        If Not Me.disposedValue Then
            ' Halting first makes act return do-nothing and getRunStatusTruly return still while
            ' teardown runs.
            Me._Halt = True
            ' Managed objects are released only when disposing is True; the reference clearing
            ' below the If runs in both cases.
            If disposing Then
                '解除event!!!
                Me.breakEvent()

                '解除罐-table handler
                If _TankFromGaugeHandlerDict IsNot Nothing AndAlso _TankFromGaugeHandlerDict.Count > 0 Then
                    ' Each handler is disposed before the dictionary is cleared, so none stays
                    ' reachable through it.
                    For Each it In _TankFromGaugeHandlerDict
                        it.Value.Dispose()
                    Next
                    _TankFromGaugeHandlerDict.Clear()
                End If

                '解除液修 event
                If Me.mLPAmendment IsNot Nothing Then
                    Me.mLPAmendment.Dispose()
                End If
                If Me._LPActiveAmendment IsNot Nothing Then
                    Me._LPActiveAmendment.Dispose()
                End If

                Try
                    '解除Calculator
                    If Me.mRWLockCalculator IsNot Nothing AndAlso Me.mRWLockCalculator.TryEnterWriteLock(2000) Then
                        Try
                            If Me._FlowCalculator IsNot Nothing Then
                                Me._FlowCalculator.Dispose()
                            End If
                            If Me.mCalculator IsNot Nothing Then
                                Me.mCalculator.Dispose()
                            End If
                        Finally
                            Me.mRWLockCalculator.ExitWriteLock()
                            ' Reached only when the write lock was taken; the lock is released
                            ' first and then disposed.
                            Me.mRWLockCalculator.Dispose()
                        End Try

                    End If

                Catch ex As ApplicationException
                    ' Only ApplicationException is caught and logged here; any other exception
                    ' leaves Dispose.
                    MyHub.mBase.mDebugLog.writerDebug("TankBase多线程冲突", "TankBase.Dispose")
                End Try


                '解除gauge event
                If Me.mRWLockGaugeList IsNot Nothing AndAlso Me.mRWLockGaugeList.TryEnterWriteLock(5000) Then
                    Try
                        If Me.mGaugeList IsNot Nothing AndAlso Me.mGaugeList.Count > 0 Then
                            For Each it In Me.mGaugeList.Values
                                ' Unsubscribing stops gauges from calling back into a tank that is
                                ' being torn down.
                                RemoveHandler it.eValueReceived, AddressOf Me.Gauge_valueReceived
                                RemoveHandler it.eStatusChanged, AddressOf Me.Gauge_StatusChanged
                                RemoveHandler it.eValueStatusChanged, AddressOf Me.Gauge_ValueStatusChanged
                                RemoveHandler it.eMissionExecute, AddressOf Me.Gauge_MissionExecute
                            Next
                            Me.mGaugeList.Clear()
                        End If
                    Finally
                        Me.mRWLockGaugeList.ExitWriteLock()
                    End Try
                End If
                If Me._RWLockStillMonitor IsNot Nothing Then
                    Me._RWLockStillMonitor.Dispose()
                End If
                ' Disposed after its write lock has been released above, or after the wait for it
                ' timed out.
                If Me.mRWLockGaugeList IsNot Nothing Then
                    Me.mRWLockGaugeList.Dispose()
                End If
                If Me._StillMonitorFieldConfigList IsNot Nothing Then
                    With Me._StillMonitorFieldConfigList
                        .ForEach(Sub(p As TankStillMonitorConfig)
                                     p.Dispose()
                                 End Sub)
                        .Clear()
                    End With
                End If

                ' Taken under _LockStillData so disposing the still data does not overlap other
                ' code that holds this lock.
                SyncLock Me._LockStillData
                    If Me._StillData IsNot Nothing Then
                        Me._StillData.Dispose()
                    End If
                End SyncLock

            End If
            ' These assignments run whether or not disposing was True.
            Me._StillData = Nothing
            Me._StillMonitorFieldConfigList = Nothing
            Me._RWLockStillMonitor = Nothing
            Me._TankFromGaugeHandlerDict = Nothing
            Me.mCalculator = Nothing
            Me.mLPAmendment = Nothing
            Me._LPActiveAmendment = Nothing
            Me._FlowCalculator = Nothing
            Me._GlobalEvent = Nothing


            Me.mGaugeList = Nothing
            Me._Data = Nothing

            Me.mConfig = Nothing
            Me.mRWLockCalculator = Nothing
            Me._RWLockStillMonitor = Nothing
            Me.mRWLockGaugeList = Nothing
        End If
        ' Set outside the guard, so the flag is True after the first call.
        Me.disposedValue = True
    End Sub
    Public Sub Dispose() Implements IDisposable.Dispose

        Me.Dispose(True)
        ' Stops the runtime from finalizing an object whose cleanup has already run.
        GC.SuppressFinalize(Me)
    End Sub

#End Region

#Region "run thread"

    Public Overridable Function act() As SuccessFailResult
        ' Returns do-nothing while halted, after disposal, or while the main module is suspended.
        If Me.mHalt OrElse Me.disposedValue OrElse MyHub.mModuleMain.mSuspend Then Return SuccessFailResult.mDoNothingResult
        ' _actLock is a plain flag, not a lock object. It is cleared in Finally, so even the early
        ' returns below release it.
        If Me._actLock Then Return SuccessFailResult.mDoNothingResult
        Try
            Me._actLock = True
            '无需频繁更新状态
            If Not Me._actLastTime.HasValue Then
                ' The first pass records the time and runs. Example: last pass at 0.0 s; a call at
                ' 0.6 s gives 600 < 1000 and returns do-nothing; a call at 1.2 s runs and resets
                ' the stamp.
                Me._actLastTime = DateTime.Now
            Else
                Dim lSpan As TimeSpan = DateTime.Now.Subtract(Me._actLastTime.Value)
                If lSpan.TotalMilliseconds < 1000 Then Return SuccessFailResult.mDoNothingResult
                Me._actLastTime = DateTime.Now
            End If
            ' A client does not drive gauges. updateTankStatusColor only sets the default colour
            ' there, and then eCalcEnd is raised.
            If Not MyHub.mBase.mLocalIsServer Then
                '客户端 直接获取draw颜色
                Me.updateTankStatusColor()
                If Me.eCalcEndEvent IsNot Nothing Then
                    RaiseEvent eCalcEnd(Me, EventArgs.Empty)
                End If
            Else

                ' Copying the lock to a local keeps ExitReadLock on the same object even if
                ' Dispose clears the field meanwhile.
                Dim lGaugeLock = Me.mRWLockGaugeList
                ' A timeout of 0 means no waiting: when a writer such as Dispose holds the lock,
                ' gauges are skipped for this pass.
                If lGaugeLock IsNot Nothing AndAlso lGaugeLock.TryEnterReadLock(0) Then
                    Try
                        If Me.mGaugeList IsNot Nothing Then
                            For Each gauge In Me.mGaugeList.Values
                                gauge.act()
                            Next
                        End If
                    Finally
                        lGaugeLock.ExitReadLock()
                    End Try
                End If

                ' Colour is updated first, then data changes, the stock status check and the
                ' empty-tank lock check.
                Me.updateTankStatusColor()
                Me.handleDataChanged()
                '检查囤积状态
                Me.statusMonitor()

                '检查空罐锁定
                Me.checkEmptyLock()

            End If

            Return SuccessFailResult.mSuccessResult
        Catch ex As Exception
            ' Any exception becomes a fail result and is logged only when the hub's debug log
            ' exists.
            Dim lResult As SuccessFailResult = SuccessFailResult.createFailResult(ex)
            If MyHub.mBase IsNot Nothing AndAlso MyHub.mBase.mDebugLog IsNot Nothing Then
                MyHub.mBase.mDebugLog.writeOftenError(Me, ex, "", "TankBase.runThread")
            End If
            Return lResult.getSelf()
        Finally
            Me._actLock = False
        End Try
    End Function


    Public Overridable Function start() As SuccessFailResult
        ' Set-up runs only on the server, with a calculator that is not halted; otherwise start
        ' just runs act.
        If MyHub.mBase.mLocalIsServer AndAlso Me.mCalculator IsNot Nothing AndAlso Not Me.mCalculator.mHalt Then
            Me.initCalcRefDensity()
            If Me.mLPAmendment IsNot Nothing Then
                Me.mLPAmendment.start()
            End If
            Me.bindEvent()
        End If
        ' Returns act's result, which can be do-nothing, for example when halted or when the last
        ' pass was less than 1000 ms ago.
        Return Me.act()

    End Function

#End Region


    ''' <summary>
    ''' 刷新罐的状态颜色
    ''' server端刷新数据和颜色
    ''' client端会根据更新的属性判断颜色   这里用来，给server和客户端初始化颜色用
    ''' 只有server端执行
    ''' </summary>
    ''' <remarks></remarks>
    Private Function updateTankStatusColor() As Boolean
        ' A client always gets the default colour and returns False without comparing it to
        ' the old colour.
        If Not MyHub.mBase.mLocalIsServer Then
            Me._StatusColor = sDefaultStatusColor
            Return False
        Else
            '没有gauge 通讯不上 以红色显示
            Dim lColor As Color = sDefaultStatusColor
            ' A missing protocol, an unfound CIU or no connection gives the device-error colour,
            ' ahead of every flow check.
            If Me.mContextProtocol Is Nothing OrElse Not Me.mContextProtocol.mCIUFound OrElse Not Me.mCommConnection Then
                lColor = sDeviceErrorColor
            Else
                ' Flow above 1 counts as inflow. Example: flow 5 with the set state output gives
                ' the invalid-in colour; set to input or auto, it gives the in colour.
                If Me.mData.fVolumeFlow > 1 Then
                    If mRunStateSet <> DalnoLix.ShareModule.EnumTankWorkState.input AndAlso mRunStateSet <> DalnoLix.ShareModule.EnumTankWorkState.auto Then
                        lColor = sInvalidInColor
                    Else
                        lColor = sInColor
                    End If
                ElseIf Me.mData.fVolumeFlow < -1 Then
                    If Me.mRunStateSet <> DalnoLix.ShareModule.EnumTankWorkState.output AndAlso Me.mRunStateSet <> DalnoLix.ShareModule.EnumTankWorkState.auto Then
                        lColor = sInValidOutColor
                    Else
                        lColor = sOutColor
                    End If
                ElseIf Me.mData.fDisconnection Then
                    lColor = sDisconnectionColor
                ElseIf Me.mData.fLevelStatusX.containStatus(DalnoLix.Contracts.Base.EMDataStatus.other) Then
                    lColor = sHistoryColor
                End If
            End If
            ' Returns True only when the colour differs from the stored one, so callers can react
            ' only to real changes.
            If lColor <> Me._StatusColor Then
                Me._StatusColor = lColor
                Return True
            Else
                Return False
            End If
        End If

    End Function


    ''' <summary>
    '''     罐的实际工作状态
    ''' </summary>
    ''' <returns></returns>
    Public Function getRunStatusTruly() As DalnoLix.ShareModule.EnumTankWorkState Implements ITankInfoHostView.getRunStatusTruly
        ' A halted tank always reports still.
        If Me.mHalt Then
            Return DalnoLix.ShareModule.EnumTankWorkState.still
        ElseIf Not Me.mCommConnection Then
            ' Without a connection only the configured direction is kept; auto or still gives
            ' still.
            If Me.mRunStateSet = DalnoLix.ShareModule.EnumTankWorkState.input Then
                '空罐锁定在非通信状态也要保留
                Return DalnoLix.ShareModule.EnumTankWorkState.input
            ElseIf Me.mRunStateSet = DalnoLix.ShareModule.EnumTankWorkState.output Then
                Return DalnoLix.ShareModule.EnumTankWorkState.output
            Else
                Return DalnoLix.ShareModule.EnumTankWorkState.still
            End If
        Else
            ' With a connection a measured input or output wins. Any other measured state falls
            ' back to the configured direction, and then to still.
            If Me.mData.fRunState = DalnoLix.ShareModule.EnumTankWorkState.input Then
                Return DalnoLix.ShareModule.EnumTankWorkState.input
            ElseIf Me.mData.fRunState = DalnoLix.ShareModule.EnumTankWorkState.output Then
                Return DalnoLix.ShareModule.EnumTankWorkState.output
            ElseIf Me.mRunStateSet = DalnoLix.ShareModule.EnumTankWorkState.input Then
                Return DalnoLix.ShareModule.EnumTankWorkState.input
            ElseIf Me.mRunStateSet = DalnoLix.ShareModule.EnumTankWorkState.output Then
                Return DalnoLix.ShareModule.EnumTankWorkState.output
            Else
                Return DalnoLix.ShareModule.EnumTankWorkState.still
            End If
        End If
    End Function

    Public ReadOnly Property isInvalidStatus As Boolean
        Get
            ' Example: set input and measured output gives True; set auto, or measured still,
            ' gives False.
            Return Me.mRunStateSet <> DalnoLix.ShareModule.EnumTankWorkState.auto AndAlso Me.mData.fRunState <> DalnoLix.ShareModule.EnumTankWorkState.still AndAlso Me.mData.fRunState <> Me.mRunStateSet
        End Get
    End Property

    Public Function setRunState(pSetState As DalnoLix.ShareModule.EnumTankWorkState, Optional pSaveToDB As Boolean = False) As HandleResult
        Try
            ' The old configured state is captured before the edit so the change event can report
            ' old and new values.
            Dim lRunStateConfig As DalnoLix.ShareModule.EnumTankWorkState = Me.mConfig.fRunStateSet
            Dim lLastData As TankData = Me.mData
            Me.mConfig.beginEdit()
            ' endEdit runs in Finally, so the edit is closed even if the assignment throws.
            Try
                Me.mConfig.fRunStateSet = pSetState
            Finally
                Me.mConfig.endEdit(True)
            End Try

            If Me.mConfig.fRunStateSet = DalnoLix.ShareModule.EnumTankWorkState.still OrElse Me.mConfig.fRunStateSet = DalnoLix.ShareModule.EnumTankWorkState.auto Then
                ' Setting still or auto on a tank without flow forces the measured state to still
                ' and raises the run-state change events with the old and new values.
                If Not Me.mHasFlow AndAlso Me.mData.fRunState <> DalnoLix.ShareModule.EnumTankWorkState.still Then
                    Dim lOldState As DalnoLix.ShareModule.EnumTankWorkState = Me.mData.fRunState
                    Me.mData.fRunState = DalnoLix.ShareModule.EnumTankWorkState.still
                    Me.raiseRunStateChangedEvents(lOldState, Me.mData.fRunState)
                End If
            End If
            ' The receive-data event is always raised; the config-change event only when the
            ' configured value actually differs.
            Me.raiseReceiveDataEvent(EnumTankChanged.runState)
            If Me.eRunStateConfigChangedEvent IsNot Nothing AndAlso lRunStateConfig <> Me.mConfig.fRunStateSet Then
                RaiseEvent eRunStateConfigChanged(Me, New TankWorkStateChangedEventArgs(lRunStateConfig, Me.mConfig.fRunStateSet))
            End If
            If Me.mConfig.fRunStateSet = DalnoLix.ShareModule.EnumTankWorkState.input Then
                ' Switching to input cancels the fixed empty state through
                ' cancelEmtpyFixed(False).
                Me.cancelEmtpyFixed(False)
            End If
            If pSaveToDB Then
                ' The configuration is written to the database only when the caller asks for it.
                saveConfig()
            End If
            Return HandleResult.mOKResult
        Catch ex As Exception
            ' Exceptions are returned as a not-OK result with the message prefixed by the method
            ' name.
            Return HandleResult.createNotOKResult(EMHandleResult.handleFail, "TankBase.setRunState:" & ex.Message)

        End Try
    End Function


    Public Function getBaseAlertByProperty(pProperty As String) As List(Of Base_Alarm)
        ' Alarms are looked up by this tank's GID and the given property name.
        Return MyHub.mModuleMain.mAlert.getBaseAlertListByAlertProperty(Me.mGID, pProperty)
    End Function

    Public Property mHalt As Boolean
        Set(value As Boolean)
            Me._Halt = value
        End Set
        Get
            Return Me._Halt
        End Get
    End Property


#Region "delay"
    Private _mInitOK As Boolean
    Public Property mInitOK As Boolean
        Set(value As Boolean)
            Me._mInitOK = value
        End Set
        Get
            Return Me._mInitOK
        End Get
    End Property
#End Region


    Private Sub configValueChanged(sender As Object, e As Lorvinix.DBProxy.ValueChangedEventArgs)

    End Sub
    Private Sub configExtendValueChanged(sender As Object, e As Lorvinix.DBProxy.ValueChangedEventArgs)
    End Sub

    Private Sub configMixDensityValueChanged(sender As Object, e As Lorvinix.DBProxy.ValueChangedEventArgs)
        ' A mix-density config change recalculates the density with the mix measure type.
        calcMixDensity(EnumTankMonitor.EMDensityMeasureType.mix)
    End Sub

End Class
