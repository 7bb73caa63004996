' Keeps the in-memory tank farm: tank and gauge configurations, their live data rows, and the
' TankBase and GaugeBase objects built from them, with each list guarded by its own reader-writer
' lock. init loads everything from the database, builds tanks from active configurations and then
' gauges (server gauges bound to protocols, client gauges not). start then creates the timer whose
' ticks either drive tanks and save data and history (server) or reload data from the database
' (client). Queries hand out copies of the lists and dictionaries, while the tank and gauge
' objects inside stay shared. A daily balance stores one snapshot of the tank data rows per
' calendar day on a shift change or at a configured minute, and Dispose saves, unhooks and clears
' everything in a fixed order.
Imports System.Collections.Generic
Imports System.Linq
Imports System.Threading
Imports System.Threading.Timer
Imports Lorvinix.DBProxy.DBArmor
Imports DalnoLix.Base
Imports DalnoLix.Entity
Imports System.Reflection
Imports Lorvinix.ShareModuleV200
Imports DalnoLix.ShareModuleV201
Imports DalnoLix.HostSide

'控制器缓存
Public Class TankFarm
    Implements IHostTankFarmHostView
    Implements IDisposable

#Region " 每日结算 "
    ''' <summary>
    ''' Raised on a thread-pool thread after a balance row and its snapshots are committed; the
    ''' argument carries the inserted balance row.
    ''' </summary>
    Public Event eDailyBalance As EventHandler(Of OneTEventArgs(Of ETDailyBalance))
    ''' <summary>
    ''' Subscribes all three daily balance triggers: shift off, shift on and the system timer's
    ''' eOverMinute. Each handler checks mDailyBalanceType itself, so only the configured trigger
    ''' acts. Any source that is Nothing is skipped.
    ''' </summary>
    Private Sub bindEventForDailyBalance()
        If (MyHub.mBase Is Nothing) Then Return

        If (Not MyHub.mBase.mUserManager Is Nothing AndAlso Not MyHub.mBase.mUserManager.mWorkShift Is Nothing) Then
            AddHandler MyHub.mBase.mUserManager.mWorkShift.eOff, AddressOf userWorkOff
            AddHandler MyHub.mBase.mUserManager.mWorkShift.eOn, AddressOf userWorkOn
        End If
        If (Not MyHub.mBase.mSystemTimer Is Nothing) Then
            AddHandler MyHub.mBase.mSystemTimer.eOverMinute, AddressOf ifCanDailyBalanceByTimer
        End If
    End Sub
    ''' <summary>
    ''' Reverses bindEventForDailyBalance with the same null checks. Removing a handler that was
    ''' never added does nothing, so this can run more than once.
    ''' </summary>
    Private Sub breakEventForDailyBalance()
        If (MyHub.mBase Is Nothing) Then Return

        If (Not MyHub.mBase.mUserManager Is Nothing AndAlso Not MyHub.mBase.mUserManager.mWorkShift Is Nothing) Then
            RemoveHandler MyHub.mBase.mUserManager.mWorkShift.eOff, AddressOf userWorkOff
            RemoveHandler MyHub.mBase.mUserManager.mWorkShift.eOn, AddressOf userWorkOn
        End If
        If (Not MyHub.mBase.mSystemTimer Is Nothing) Then
            RemoveHandler MyHub.mBase.mSystemTimer.eOverMinute, AddressOf ifCanDailyBalanceByTimer
        End If
    End Sub
    ''' <summary>
    ''' Runs from Dispose after breakEvents has already removed these handlers, so repeating the
    ''' removal changes nothing. Clearing eDailyBalanceEvent drops every subscriber even when
    ''' pDisposing is False, so the farm no longer holds references to them.
    ''' </summary>
    Private Sub disposeDailyBalance(pDisposing As Boolean)
        If (Me.disposedValue) Then Return

        If (pDisposing) Then
            If (Not MyHub.mBase Is Nothing) Then
                If (Not MyHub.mBase.mUserManager Is Nothing AndAlso Not MyHub.mBase.mUserManager.mWorkShift Is Nothing) Then
                    RemoveHandler MyHub.mBase.mUserManager.mWorkShift.eOff, AddressOf userWorkOff
                    RemoveHandler MyHub.mBase.mUserManager.mWorkShift.eOn, AddressOf userWorkOn
                End If
                If (Not MyHub.mBase.mSystemTimer Is Nothing) Then
                    RemoveHandler MyHub.mBase.mSystemTimer.eOverMinute, AddressOf ifCanDailyBalanceByTimer
                End If
            End If
        End If

        eDailyBalanceEvent = Nothing
    End Sub
    ''' <summary>
    ''' The shift handlers act only when the configured balance type matches their event. With
    ''' dbWorkOff configured, a shift start does nothing.
    ''' </summary>
    Private Sub userWorkOff(sender As Object, e As UserEventArgs)
        If (Not MyHub.mModuleMain.mProperty.mDailyBalanceType = EMDailyBalanceType.dbWorkOff) Then Return
        dailyBalance(EMDailyBalanceType.dbWorkOff)
    End Sub
    Private Sub userWorkOn(sender As Object, e As UserEventArgs)
        If (Not MyHub.mModuleMain.mProperty.mDailyBalanceType = EMDailyBalanceType.dbWorkOn) Then Return
        dailyBalance(EMDailyBalanceType.dbWorkOn)
    End Sub
    ''' <summary>
    ''' Called once per eOverMinute, and mDailyBalanceTimer is compared as a minute of the day. CInt
    ''' rounds TotalMinutes to the nearest whole number: at 08:00:40 the value 480.67 becomes 481,
    ''' matching a setting of 481 rather than 480. A second match on the same day is stopped by the
    ''' existence check in dailyBalance.
    ''' </summary>
    Private Sub ifCanDailyBalanceByTimer(sender As Object, e As EventArgs)
        If (Not MyHub.mModuleMain.mProperty.mDailyBalanceType = EMDailyBalanceType.dbTimer) Then Return
        If (MyHub.mModuleMain.mProperty.mDailyBalanceTimer = CInt(DateTime.Now.TimeOfDay.TotalMinutes)) Then
            dailyBalance(EMDailyBalanceType.dbTimer)
        End If
    End Sub
    ''' <summary>
    ''' Writes at most one balance per calendar day, keyed on today's year, month and day. The
    ''' balance row and the tank snapshots share one transaction, so either both are stored or
    ''' neither.
    ''' </summary>
    Private Sub dailyBalance(pType As EMDailyBalanceType)
        Dim aDailyBalanceDate = DateTime.Today
        Dim aNewRow As ETDailyBalance
        Dim aHR As HandleResult(Of String)

        Using aDAB As New DADailyBalance
            aDAB.mCondition.fYear = Convert.ToInt16(aDailyBalanceDate.Year)
            aDAB.mCondition.fMonth = Convert.ToInt16(aDailyBalanceDate.Month)
            aDAB.mCondition.fDay = Convert.ToInt16(aDailyBalanceDate.Day)
            ' A second trigger on the same day, such as shift off followed by the configured
            ' minute, stops here.
            If (aDAB.mFunctions.existByKey()) Then
                Return
            End If

            aDAB.createDefaultData()

            aNewRow = aDAB.mDefaultData
            aNewRow.fYear = aDailyBalanceDate.Year
            aNewRow.fMonth = aDailyBalanceDate.Month
            aNewRow.fDay = aDailyBalanceDate.Day
            ' fMainGID links this balance row to every snapshot row that createSnape writes.
            aNewRow.fMainGID = Guid.NewGuid
            aNewRow.fTime = DateTime.Now
            aNewRow.fType = pType
            aNewRow.fSubmitUser = MyHub.mBase.mUserManager.userGID
            aNewRow.fSubmitUserName = MyHub.mBase.mUserName

            ' The transaction opened on aDAB is handed to createSnape so that the snapshot insert
            ' joins it.
            aDAB.beginTran()
            Try
                aHR = createSnape(aDAB.mTran, aDAB.mDefaultData)
                ' createSnape returns 8 only after it has inserted snapshot rows, and 1 when there
                ' was no tank data to copy. Any result other than 8 rolls back, so a farm with no
                ' tank data stores no balance row that day and a later trigger can try again.
                If (aHR.mResult = 8) Then
                    aDAB.insertAndSubmit(aDAB.mDefaultData, False)
                    aDAB.commitTran()

                    ' The event is queued to the thread pool only after commit. Subscriber work
                    ' therefore does not run while the access object and transaction are still in
                    ' use, and a subscriber exception cannot undo the committed balance.
                    ThreadPool.QueueUserWorkItem(AddressOf raiseEventDailyBalanceEnd, aDAB.mDefaultData)
                Else
                    aDAB.rollbackTran()
                End If
            Catch ex As Exception
                ' Any exception from the snapshot or the insert rolls both back; the day stays
                ' without a balance and the next trigger retries.
                aDAB.rollbackTran()
                MyHub.mBase.mDebugLog.writerError(Me, ex)
            End Try
        End Using
    End Sub
    ''' <summary>
    ''' Thread-pool callback; pState is the ETDailyBalance row passed by dailyBalance. Subscriber
    ''' exceptions are caught and logged here, because an unhandled exception on a pool thread ends
    ''' the process.
    ''' </summary>
    Private Sub raiseEventDailyBalanceEnd(pState As Object)
        Try
            RaiseEvent eDailyBalance(Me, New OneTEventArgs(Of ETDailyBalance)(pState))
        Catch ex As Exception
            If (Not MyHub.mBase Is Nothing AndAlso Not MyHub.mBase.mDebugLog Is Nothing) Then
                MyHub.mBase.mDebugLog.writeOftenError(Me, ex, "", "TankFarm.raiseEventDailyBalanceEnd")
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Copies every current tank data row into a TankSnapeData tagged with the balance's fMainGID
    ''' and inserts them all on the given transaction. getTankDataList returns a copied list, so the
    ''' loop does not hold the tank data lock. Rows whose clone is Nothing are skipped, and if none
    ''' remain the result is 1 and nothing is written.
    ''' </summary>
    Private Function createSnape(pTrans As Data.SqlClient.SqlTransaction, pTaskRow As ETDailyBalance) As HandleResult(Of String)
        Dim aSourceList = getTankDataList()
        If (aSourceList Is Nothing OrElse aSourceList.Count <= 0) Then
            Return New HandleResult(Of String)(1)
        End If

        Dim aDestList = New List(Of TankSnapeData)
        For Each aTank In aSourceList
            Dim aSetpe = TankSnapeData.cloneFromTankData(aTank)
            If (aSetpe Is Nothing) Then
                Continue For
            End If

            aSetpe.fMainGID = pTaskRow.fMainGID

            aDestList.Add(aSetpe)
        Next

        If (aDestList.Count <= 0) Then
            Return New HandleResult(Of String)(1)
        End If

        Using aDA = New TankSnapeDBAccess
            If (Not pTrans Is Nothing) Then
                aDA.mTran = pTrans
            End If
            aDA.insertAllAndSubmit(aDestList)
        End Using

        Return New HandleResult(Of String)(8)
    End Function

#End Region

#Region " 接口方法 "
    ''' <summary>
    ''' Uses the try-lock variant: if the tank dictionary cannot be read within 3 seconds the caller
    ''' gets an empty list instead of blocking.
    ''' </summary>
    Public Function getTankInfoList() As IList(Of ITankInfoHostView) Implements IHostTankFarmHostView.getTankInfoList
        Return getTankObjectDict(True).Select(Function(p) p.Value).Cast(Of ITankInfoHostView).ToList()
    End Function

    ''' <summary>
    ''' Builds a new list cast to the interface, but the configuration objects in it are the farm's
    ''' own. The list is read without the configuration lock.
    ''' </summary>
    Private Function IHostTankFarmHostView_getTankConfigList() As IList(Of ITankConfigInfoHostView) Implements IHostTankFarmHostView.getTankConfigList
        If ((_TankConfigList Is Nothing)) Then Return Nothing

        Return _TankConfigList.Cast(Of ITankConfigInfoHostView).ToList
    End Function
    Private Function IHostTankFarmHostView_getTankDataList() As IList(Of ITankDataInfoHostView) Implements IHostTankFarmHostView.getTankDataList
        If ((_TankDataList Is Nothing)) Then Return Nothing

        Return _TankDataList.Cast(Of ITankDataInfoHostView).ToList
    End Function
    ''' <summary>
    ''' Accepts either a tank GID or a gauge GID; see getTankByObjectGID.
    ''' </summary>
    Public Function getTankInfoByGID(pObjectGID As Guid) As ITankInfoHostView Implements IHostTankFarmHostView.getTankInfoByGID
        Return getTankByObjectGID(pObjectGID)
    End Function

    ''' <summary>
    ''' Builds a separate TankBase from the same configuration and a Clone of the live data,
    ''' initialised with init(True). It is never added to the farm, so changes to it do not reach
    ''' the shared tank.
    ''' </summary>
    Public Function getNewTankByGID(pObjectGID As Guid) As ITankInfoHostView Implements IHostTankFarmHostView.getNewTankByGID
        Dim aSource = getTankByObjectGID(pObjectGID)
        If (aSource Is Nothing) Then Return Nothing

        Dim aDest = New TankBase(aSource.mConfig, aSource.mData.Clone)
        aDest.init(True)

        Return aDest
    End Function

    ''' <summary>
    ''' Loads history rows for an application GID, a set of tanks and a time range. A failed load
    ''' keeps its failure information but carries Nothing as the value; a successful one casts the
    ''' rows to the host-view interface.
    ''' </summary>
    Public Function getHistoryList(pAppGID As Guid, pTankGIDList As List(Of Guid), pBeginTime As DateTime, pEndTime As DateTime) As SuccessFailResult(Of IList(Of ITankHistoryHostView)) Implements IHostTankFarmHostView.getHistoryList
        Using aDA As New TankHistoryDataDBAccess
            Dim aHR = aDA.load(pAppGID, pTankGIDList, pBeginTime, pEndTime)
            If (aHR.mResult <> EMSuccessFail.resultSuccess) Then
                Return aHR.toSuccessFailResult(Of IList(Of ITankHistoryHostView))(Nothing)
            End If

            Return aHR.toSuccessFailResult(Of IList(Of ITankHistoryHostView))(aHR.mValue.Cast(Of ITankHistoryHostView).ToList)
        End Using
    End Function
#End Region

#Region " 事件处理 "
    ''' <summary>
    ''' Removing before adding keeps exactly one subscription even when bindEvents runs more than
    ''' once.
    ''' </summary>
    Protected Sub bindEventForTask()
        If (MyHub.mModuleMain.mTankTask Is Nothing) Then Return

        RemoveHandler MyHub.mModuleMain.mTankTask.eTaskChanged, AddressOf TaskChanged
        AddHandler MyHub.mModuleMain.mTankTask.eTaskChanged, AddressOf TaskChanged
    End Sub
    Protected Sub breakEventForTask()
        If (MyHub.mModuleMain.mTankTask Is Nothing) Then Return

        RemoveHandler MyHub.mModuleMain.mTankTask.eTaskChanged, AddressOf TaskChanged
    End Sub
    ''' <summary>
    ''' Asks the operator, on the server only, to align a tank's work state with a task. When a task
    ''' starts executing, receive and test-in tasks offer a switch to input, and send and out tasks
    ''' a switch to output; no prompt appears when the tank is already in that state. When the task
    ''' finishes or is cancelled, a return to auto is offered only while the tank is still in the
    ''' state matching the task's direction.
    ''' </summary>
    Private Sub TaskChanged(pTaskData As TM_Data_TankTask)
        If (pTaskData Is Nothing OrElse Not MyHub.mBase.mLocalIsServer) Then Return

        ' The tank is resolved through the module's farm instance, and a task for a tank that is
        ' not active is ignored.
        Dim aTankObject = MyHub.mModuleMain.mTankFarm.getTank(pTaskData.fTankGID)
        If (aTankObject Is Nothing) Then Return
        If (pTaskData.fStatus = DalnoLix.Contracts.Base.StatusEnum.PC_Executing) Then
            If (pTaskData.fTaskType = EMTankTask.TankReceiveData OrElse pTaskData.fTaskType = EMTankTask.TestInTank) Then
                If (aTankObject.mRunStateSet <> DalnoLix.ShareModule.EnumTankWorkState.input AndAlso MsgBox("是否将罐" + aTankObject.mTankName + "的作业状态设置为进罐?", MsgBoxStyle.YesNo, MyHub.mBase.appTitle) = MsgBoxResult.Yes) Then
                    aTankObject.setRunState(DalnoLix.ShareModule.EnumTankWorkState.input, True)
                End If
            ElseIf (pTaskData.fTaskType = EMTankTask.TankSendData OrElse pTaskData.fTaskType = EMTankTask.OutTank) Then
                If (aTankObject.mRunStateSet <> DalnoLix.ShareModule.EnumTankWorkState.output AndAlso MsgBox("是否将罐" + aTankObject.mTankName + "的作业状态设置为出罐?", MsgBoxStyle.YesNo, MyHub.mBase.appTitle) = MsgBoxResult.Yes) Then
                    aTankObject.setRunState(DalnoLix.ShareModule.EnumTankWorkState.output, True)
                End If
            End If

            ' The empty-lock prompt appears for every executing task, including task types that
            ' matched neither direction above.
            If (aTankObject.mConfig.emptyLock) Then
                If (MsgBox("当前罐处于空罐锁定，是否取消空罐锁定?空罐锁定时不能正常显示液位！", MsgBoxStyle.YesNo, MyHub.mBase.appTitle) = MsgBoxResult.Yes) Then
                    aTankObject.cancelEmtpyFixed(True)
                End If
            End If
        ElseIf (pTaskData.fStatus = DalnoLix.Contracts.Base.StatusEnum.PC_Finished OrElse pTaskData.fStatus = DalnoLix.Contracts.Base.StatusEnum.PC_Canceled) Then
            If (pTaskData.fTaskType = EMTankTask.TankReceiveData OrElse pTaskData.fTaskType = EMTankTask.TestInTank) Then
                ' Compares against the set state mRunStateSet, so a tank an operator already moved
                ' off input is left alone.
                If (aTankObject.mRunStateSet = DalnoLix.ShareModule.EnumTankWorkState.input AndAlso MsgBox("是否将罐" + aTankObject.mTankName + "的作业状态设置为自动状态?", MsgBoxStyle.YesNo, MyHub.mBase.appTitle) = MsgBoxResult.Yes) Then
                    aTankObject.setRunState(DalnoLix.ShareModule.EnumTankWorkState.auto, True)
                End If
            ElseIf (pTaskData.fTaskType = EMTankTask.TankSendData OrElse pTaskData.fTaskType = EMTankTask.OutTank) Then
                If (aTankObject.mRunStateSet = DalnoLix.ShareModule.EnumTankWorkState.output AndAlso MsgBox("是否将罐" + aTankObject.mTankName + "的作业状态设置为自动状态?", MsgBoxStyle.YesNo, MyHub.mBase.appTitle) = MsgBoxResult.Yes) Then
                    aTankObject.setRunState(DalnoLix.ShareModule.EnumTankWorkState.auto, True)
                End If
            End If
        End If
    End Sub

#End Region

#Region " 液位仪 "
    ''' <summary>
    ''' Loads only active gauge configurations, so _GaugeConfigList and every gauge built from it
    ''' exclude inactive ones. Each configuration is linked to the protocol manager's communication
    ''' list; createGauge later rejects one whose mCommunicationConfig is still Nothing.
    ''' </summary>
    Protected Sub loadGaugeBase()
        Using aDA = New TM_Gauge_ConfigDA(False)
            _GaugeConfigList = aDA.getListByStatus(DalnoLix.Contracts.Base.StatusEnum.PC_Actived)
        End Using
        ' The site has LTD gauges when one is configured (the LNG views, ribbon and gauge duties follow it).
        MyHub.mBase.mHaveLTD = _GaugeConfigList.Any(Function(p) p.fGaugeType = DalnoLix.ShareModule.EnumGaugeClass.LTDGauge)

        For Each aConfig In _GaugeConfigList
            aConfig.linkCommunication(MyHub.mModuleMain.mProtocolManager.mCommunicationList)
        Next
    End Sub

    ''' <summary>
    ''' Merges the three data tables (plain, LTD and plus gauge rows) into one list. Each row then
    ''' gets its gauge type and address from its configuration, plus per-gauge multi-point
    ''' temperature and, when the servo bit is set, multi-point density. Rows without a matching
    ''' configuration keep what was loaded. An empty configuration list returns an empty list
    ''' without touching the database, and exceptions propagate to the caller.
    ''' </summary>
    Protected Overridable Function loadGaugeData() As List(Of GaugeData)
        Dim aDataList As New List(Of GaugeData)

        If (_GaugeConfigList Is Nothing OrElse _GaugeConfigList.Count <= 0) Then
            Return aDataList
        End If

        Using aDA As New GaugeDataDBAccess
            aDataList.AddRange(aDA.load(_GaugeConfigList))
        End Using

        Using aDA As New GaugeLTDDataDBAccess
            Dim aLTDList = aDA.load(_GaugeConfigList)
            If (Not aLTDList Is Nothing AndAlso aLTDList.Count > 0) Then
                For Each aData In aLTDList
                    aDataList.Add(aData)
                Next
            End If
        End Using

        Using aDA As New GaugePlusDataDBAccess
            Dim aLTDList = aDA.load(_GaugeConfigList)
            If (Not aLTDList Is Nothing AndAlso aLTDList.Count > 0) Then
                For Each aData In aLTDList
                    aDataList.Add(aData)
                Next
            End If
        End Using

        ' Type and address always come from the configuration, so a changed configuration
        ' overrides what the data row stored.
        For Each aData In aDataList
            Dim aConfig = _GaugeConfigList.Find(Function(p) (p.fGID = aData.fGaugeGID))
            If (Not aConfig Is Nothing) Then
                aData.fGaugeType = aConfig.fGaugeType
                aData.fGaugeAddress = aConfig.fMeterAddress

                ' fDensityMeasureType is used as bit flags. The servo (multi-point) density list is loaded
                ' only when the SERVO bit is set.
                If ((CInt(aConfig.fDensityMeasureType) And EnumTankMonitor.EMDensityMeasureType.SERVO) > 0) Then
                    Using aDaMultiDensity = New ServoMultiDensityDBAccess
                        aData.mMultiDensityList = aDaMultiDensity.getListByGauge(aData.fGaugeGID)
                    End Using
                End If

                ' Multi-temperature is loaded for every row that has a configuration, whatever its
                ' gauge type.
                Using aDA = New MultiTemperatureDBAccess
                    aData.mMultiTemperature = aDA.getListByGauge(aData.fGaugeGID)
                End Using
            End If
        Next

        Return aDataList
    End Function
    ''' <summary>
    ''' Returns a new dictionary that callers can iterate without the lock, but the GaugeBase
    ''' objects in it are shared with the farm.
    ''' </summary>
    Public Function getGaugeDict() As Dictionary(Of Guid, GaugeBase)
        _RWLockGaugeList.EnterReadLock()
        Try
            Return _GaugeList.ToDictionary(Function(p) p.Key, Function(p1) p1.Value)
        Finally
            _RWLockGaugeList.ExitReadLock()
        End Try
    End Function

    Public Function getGaugeList() As List(Of GaugeBase)
        _RWLockGaugeList.EnterReadLock()
        Try
            Return _GaugeList.Values.ToList
        Finally
            _RWLockGaugeList.ExitReadLock()
        End Try
    End Function
    ''' <summary>
    ''' Returns a snapshot list of the shared GaugeData objects, taken under the gauge data read
    ''' lock.
    ''' </summary>
    Public Function getGaugeDataList() As List(Of GaugeData)
        _RWLockDataGauge.EnterReadLock()
        Try
            Return _GaugeDataList.ToList
        Finally
            _RWLockDataGauge.ExitReadLock()
        End Try
    End Function
    Private Function IHostTankFarmHostView_getGaugeDataList() As IList(Of DalnoLix.Contracts.TankMonitor.IGaugeDataHostView) Implements IHostTankFarmHostView.getGaugeDataList
        Return getGaugeDataList().Cast(Of DalnoLix.Contracts.TankMonitor.IGaugeDataHostView).ToList
    End Function
    ''' <summary>
    ''' Returns all loaded gauge configurations, which loadGaugeBase already limits to active ones.
    ''' </summary>
    Public Function getGaugeConfigList() As List(Of TM_Gauge_Config)
        _RWLockGaugeConfig.EnterReadLock()
        Try
            Return _GaugeConfigList.ToList
        Finally
            _RWLockGaugeConfig.ExitReadLock()
        End Try
    End Function

    ''' <summary>
    ''' Returns only configurations that produced a gauge object. Configurations that createGauge
    ''' rejected (no communication, unknown protocol, type mismatch, inactive tank) are left out.
    ''' </summary>
    Public Function getActiveGaugeConfigList() As List(Of TM_Gauge_Config)
        _RWLockGaugeList.EnterReadLock()
        Try
            Dim aResult As New List(Of TM_Gauge_Config)
            For Each aGauge In _GaugeList.Values
                aResult.Add(aGauge.mConfig)
            Next

            Return aResult
        Finally
            _RWLockGaugeList.ExitReadLock()
        End Try
    End Function
#End Region

#Region " 罐 "
    ''' <summary>
    ''' Returns a copy of the active tank dictionary. With pIsTry, the read lock is awaited for at
    ''' most 3 seconds and a timeout gives an empty dictionary. Without it the call blocks, and any
    ''' exception is logged and also yields an empty dictionary, so callers cannot tell an empty
    ''' farm from a failure.
    ''' </summary>
    Public Function getTankObjectDict(Optional pIsTry As Boolean = False) As Dictionary(Of Guid, TankBase)
        If (pIsTry) Then
            If (_RWLockActiveTankObjectDict.TryEnterReadLock(3000)) Then
                Try
                    Return _ActiveTankObjectDict.ToDictionary(Function(p) p.Key, Function(p1) p1.Value)
                Finally
                    _RWLockActiveTankObjectDict.ExitReadLock()
                End Try
            End If

            Return New Dictionary(Of Guid, TankBase)
        Else
            Try
                _RWLockActiveTankObjectDict.EnterReadLock()
                Try
                    Return _ActiveTankObjectDict.ToDictionary(Function(p) p.Key, Function(p1) p1.Value)
                Finally
                    _RWLockActiveTankObjectDict.ExitReadLock()
                End Try
            Catch ex As Exception
                MyHub.mBase.mDebugLog.writeOftenError(Me, ex, "TankFarmForData.getTankList", "TankFarmForData.getTankList")
                Return New Dictionary(Of Guid, TankBase)
            End Try
        End If
    End Function

    ''' <summary>
    ''' A tank or gauge by its GID as a result (an unknown GID is a fail result naming it), and
    ''' copies of the farm's tanks and gauges, as the output module calls them.
    ''' </summary>
    Public Overridable Function getTankByGIDWR(pTankGID As Guid) As SuccessFailResult(Of TankBase)
        Dim aTank = getTank(pTankGID)
        If (aTank Is Nothing) Then Return SuccessFailResult(Of TankBase).createFailResult(String.Format("Tank {0} is not in the tank list", pTankGID))
        Return SuccessFailResult(Of TankBase).createSuccessResult(aTank)
    End Function

    Public Overridable Function getGaugeByGIDWR(pGaugeGID As Guid) As SuccessFailResult(Of GaugeBase)
        Dim aGauge = getGauge(pGaugeGID)
        If (aGauge Is Nothing) Then Return SuccessFailResult(Of GaugeBase).createFailResult(String.Format("Gauge {0} is not in the gauge list", pGaugeGID))
        Return SuccessFailResult(Of GaugeBase).createSuccessResult(aGauge)
    End Function

    Public Overridable Function getTankDictionaryWR() As SuccessFailResult(Of Dictionary(Of Guid, TankBase))
        Return SuccessFailResult(Of Dictionary(Of Guid, TankBase)).createSuccessResult(getTankObjectDict())
    End Function

    Public Overridable Function getGaugeDictionaryWR() As SuccessFailResult(Of Dictionary(Of Guid, GaugeBase))
        Return SuccessFailResult(Of Dictionary(Of Guid, GaugeBase)).createSuccessResult(getGaugeDict())
    End Function

    ''' <summary>
    ''' Returns the values of a copied dictionary; pIsTry behaves as in getTankObjectDict.
    ''' </summary>
    Public Function getTankList(Optional pIsTry As Boolean = False) As List(Of TankBase)
        Return getTankObjectDict(pIsTry).Select(Function(p) p.Value).ToList
    End Function

    ''' <summary>
    ''' Returns a copy of the data list; a lock or other exception is logged and gives an empty
    ''' list. The heartbeat and the daily snapshot both read through here.
    ''' </summary>
    Public Function getTankDataList() As List(Of TankData)
        Try
            _RWLockDataTank.EnterReadLock()
            Try
                Return _TankDataList.ToList()
            Finally
                _RWLockDataTank.ExitReadLock()
            End Try
        Catch ex As Exception
            MyHub.mBase.mDebugLog.writeOftenError(Me, ex, "TankFarmForData.getTankList", "TankFarmForData.getTankList")
            Return New List(Of TankData)
        End Try
    End Function
    ''' <summary>
    ''' Includes inactive configurations; any exception returns Nothing instead of a list.
    ''' </summary>
    Public Function getTankConfigList() As List(Of DalnoLix.Entity.Config_Tank)
        Try
            _RWLockTankConfigList.EnterReadLock()
            Try
                Return _TankConfigList.ToList()
            Finally
                _RWLockTankConfigList.ExitReadLock()
            End Try
        Catch ex As Exception
            Return Nothing
        End Try
    End Function
    Public Function getActiveTankConfigList() As List(Of DalnoLix.Entity.Config_Tank)
        Try
            _RWLockTankConfigList.EnterReadLock()
            Try
                Return _TankConfigList.Where(Function(p) p.fStatus = DalnoLix.Contracts.Base.StatusEnum.PC_Actived).ToList()
            Finally
                _RWLockTankConfigList.ExitReadLock()
            End Try
        Catch ex As Exception
            Return Nothing
        End Try
    End Function
    ''' <summary>
    ''' First throws when no configuration has the GID, and the Catch turns that into Nothing, so an
    ''' unknown GID and an error look the same.
    ''' </summary>
    Public Function getTankConfig(pTankGID As Guid) As DalnoLix.Entity.Config_Tank
        Try
            _RWLockTankConfigList.EnterReadLock()
            Try
                Return _TankConfigList.First(Function(p) p.fGID = pTankGID)
            Finally
                _RWLockTankConfigList.ExitReadLock()
            End Try
        Catch ex As Exception
            Return Nothing
        End Try
    End Function
    ''' <summary>
    ''' Uses exact string equality against configurations of every status.
    ''' </summary>
    Public Function haveTankInConfig(pTankName As String) As Boolean
        Try
            _RWLockTankConfigList.EnterReadLock()
            Try
                Return _TankConfigList.Any(Function(p) p.fTankName = pTankName)
            Finally
                _RWLockTankConfigList.ExitReadLock()
            End Try
        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' An exception returns Nothing, which VB converts to False for a Boolean result.
    ''' </summary>
    Public Function haveTankInConfig(pTankGID As Guid) As Boolean
        Try
            _RWLockTankConfigList.EnterReadLock()
            Try
                Return _TankConfigList.Any(Function(p) p.fGID = pTankGID)
            Finally
                _RWLockTankConfigList.ExitReadLock()
            End Try
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Saves tank configuration, gauge configuration, tank data and gauge data in that order,
    ''' returning the first failure. Do-nothing results (halted, busy connection, client side) are
    ''' not failures, so the sequence continues past them. Force is False here, so nothing is
    ''' written once mHalt is set.
    ''' </summary>
    Public Function save() As SuccessFailResult
        Dim aHR = saveTankConfig(False)
        If (aHR.mResult = EMSuccessFail.resultFail) Then
            Return aHR.getSelf
        End If
        aHR = Nothing

        Dim aHR2 = saveGaugeConfig(False)
        If (aHR2.mResult = EMSuccessFail.resultFail) Then
            Return aHR2.getSelf
        End If
        aHR2 = Nothing

        Dim aHR3 = saveTankData(False)
        If (aHR3.mResult = EMSuccessFail.resultFail) Then
            Return aHR3.getSelf
        End If
        aHR3 = Nothing

        Dim aHR4 = saveGaugeData(False)
        If (aHR4.mResult = EMSuccessFail.resultFail) Then
            Return aHR4.getSelf
        End If
        aHR4 = Nothing

        Return SuccessFailResult.mSuccessResult
    End Function

    ''' <summary>
    ''' pForce is an Object so the save methods can double as ThreadPool callbacks; CBool(Nothing)
    ''' is False, so Nothing means not forced. Dispose passes True so the final save runs whatever
    ''' mHalt holds.
    ''' </summary>
    Public Function saveTankConfig(pForce As Object) As SuccessFailResult
        If (mHalt AndAlso Not CBool(pForce)) Then
            Return SuccessFailResult.mDoNothingResult
        End If

        Try
            ' The write lock keeps readers and refreshConfig out while the whole list is
            ' submitted.
            _RWLockTankConfigList.EnterWriteLock()

            Using aDA = New Config_TankDBAccess
                Try
                    Return (aDA.submit(_TankConfigList, "")).toSuccessFailResult
                Finally
                    _RWLockTankConfigList.ExitWriteLock()
                End Try
            End Using
        Catch ex As Exception
            MyHub.mBase.mDebugLog.writerError(Me, ex, "TankFarm.saveTankConfig")
            Return SuccessFailResult.createFailResult(ex.Message)
        End Try
    End Function
    Public Function saveGaugeConfig(pForce As Object) As SuccessFailResult
        If (mHalt AndAlso Not CBool(pForce)) Then
            Return SuccessFailResult.mDoNothingResult
        End If

        Try
            _RWLockGaugeConfig.EnterWriteLock()
            Using aDA = New TM_Gauge_ConfigDA(False)
                Try
                    Return (aDA.submit(_GaugeConfigList, "")).toSuccessFailResult
                Finally
                    _RWLockGaugeConfig.ExitWriteLock()
                End Try
            End Using
        Catch ex As Exception
            MyHub.mBase.mDebugLog.writerError(Me, ex, "TankFarm.saveGaugeConfig")
            Return SuccessFailResult.createFailResult(ex.Message)
        End Try
    End Function
    ''' <summary>
    ''' Saves only on the server, with a free connection and while not halted unless forced. Each
    ''' row's dataChanged is cleared before the save. A read-lock wait over 3 seconds skips the save
    ''' with a do-nothing result.
    ''' </summary>
    Public Function saveTankData(pForce As Object) As SuccessFailResult
        If (mHalt AndAlso Not CBool(pForce)) Then Return SuccessFailResult.mDoNothingResult

        If (MyHub.mBase.mConnectionBusy <> EMConnectionBusy.Free) Then Return SuccessFailResult.mDoNothingResult

        If (MyHub.mBase.mLocalIsServer = False) Then Return SuccessFailResult.mDoNothingResult

        Try
            If (_RWLockDataTank.TryEnterReadLock(3000)) Then
                Try
                    Using aDA As New TankDataDBAccess
                        _TankDataList.ForEach(Sub(p)
                                                  p.dataChanged = False
                                              End Sub)

                        Return aDA.save(_TankDataList)
                    End Using
                Finally
                    _RWLockDataTank.ExitReadLock()
                End Try
            End If

            Return SuccessFailResult.mDoNothingResult
        Catch sqlex As SqlClient.SqlException
            ' Clearing every SQL connection pool after a SQL failure makes the next save open new
            ' connections instead of reusing pooled ones.
            SqlClient.SqlConnection.ClearAllPools()
            MyHub.mBase.mDebugLog.writeOftenError(Me, sqlex, "TankFarm.saveTankData", "TankFarm.saveTankData")
            Return SuccessFailResult.createFailResult(sqlex.Message)
        Catch ex As Exception
            If (Not MyHub.mBase Is Nothing AndAlso Not MyHub.mBase.mDebugLog Is Nothing) Then
                MyHub.mBase.mDebugLog.writeOftenError(Me, ex, "TankFarm.saveTankData2", "TankFarm.saveTankData2")
            End If
            Return SuccessFailResult.createFailResult(ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Server-only save that writes gauge rows to three tables by type, then calls each gauge's
    ''' saveExtend. A gauge-data lock timeout skips the table writes but still goes on to saveExtend
    ''' and ends with a success result.
    ''' </summary>
    Public Function saveGaugeData(pForce As Object) As SuccessFailResult
        If (mHalt AndAlso Not CBool(pForce)) Then Return SuccessFailResult.mDoNothingResult

        If (MyHub.mBase.mConnectionBusy <> EMConnectionBusy.Free) Then Return SuccessFailResult.mDoNothingResult

        If (MyHub.mBase.mLocalIsServer = False) Then Return SuccessFailResult.mDoNothingResult

        If (_GaugeDataList Is Nothing OrElse _GaugeDataList.Count <= 0) Then Return SuccessFailResult.mDoNothingResult

        Try
            If (_RWLockDataGauge.TryEnterReadLock(3000)) Then
                Try
                    ' Works on a copy so that the RemoveAll calls below leave the shared list
                    ' untouched.
                    Dim aList = _GaugeDataList.ToList
                    Using aDA As New GaugePlusDataDBAccess
                        ' Order matters: plus rows are removed after their save and LTD rows after
                        ' theirs, so the plain table receives only what remains. A list of two
                        ' plus, one LTD and four plain rows sends 2, 1 and 4 rows to the three
                        ' access objects.
                        aDA.save(aList.FindAll(Function(p) TypeOf (p) Is GaugePLusData))
                    End Using
                    aList.RemoveAll(Function(p) TypeOf (p) Is GaugePLusData)

                    Using aDA As New GaugeLTDDataDBAccess
                        aDA.save(aList.FindAll(Function(p) TypeOf (p) Is GaugeLTDData))
                    End Using
                    aList.RemoveAll(Function(p) TypeOf (p) Is GaugeLTDData)

                    Using aDA As New GaugeDataDBAccess
                        aDA.save(aList)
                    End Using
                Finally
                    _RWLockDataGauge.ExitReadLock()
                End Try
            End If
        Catch sqlex As SqlClient.SqlException
            SqlClient.SqlConnection.ClearAllPools()
            MyHub.mBase.mDebugLog.writeOftenError(Me, sqlex, "TankFarm.saveGaugeData", "TankFarm.saveGaugeData1")
            Return SuccessFailResult.createFailResult(sqlex.Message)
        Catch ex As Exception
            If (Not MyHub.mBase Is Nothing AndAlso Not MyHub.mBase.mDebugLog Is Nothing) Then
                MyHub.mBase.mDebugLog.writeOftenError(Me, ex, "TankFarm.saveGaugeData2", "TankFarm.saveGaugeData2")
            End If
            Return SuccessFailResult.createFailResult(ex.Message)
        End Try

        Try
            ' saveExtend runs under the gauge dictionary read lock; a 3-second timeout skips it
            ' without a failure result.
            If (_RWLockGaugeList.TryEnterReadLock(3000)) Then
                Try
                    For Each aGauge In _GaugeList.Values
                        aGauge.saveExtend()
                    Next
                Finally
                    _RWLockGaugeList.ExitReadLock()
                End Try
            End If
        Catch ex As Exception
            MyHub.mBase.mDebugLog.writeOftenError(Me, ex, "TankFarm.saveGaugeData", "TankFarm.saveGaugeData3")
            Return SuccessFailResult.createFailResult(ex.Message)
        End Try

        Return SuccessFailResult.mSuccessResult
    End Function

    ''' <summary>
    ''' Replaces the configuration list reference with a fresh ordered load; existing tank objects
    ''' are not rebuilt. Any exception is swallowed and leaves the old list in place.
    ''' </summary>
    Public Sub refreshConfig()
        Using aDA As New Config_TankDBAccess
            Try
                _RWLockTankConfigList.EnterWriteLock()
                Try
                    _TankConfigList = aDA.loadByOrder
                Finally
                    _RWLockTankConfigList.ExitWriteLock()
                End Try
            Catch ex As Exception
            End Try
        End Using
    End Sub


    ''' <summary>
    ''' Builds one server gauge from its configuration. It returns quietly on a missing
    ''' configuration, missing communication, unknown protocol GID or inactive tank, and shows a
    ''' message box when the protocol cannot drive that gauge type. Otherwise it finds or creates
    ''' the data row, creates the gauge object, links it both ways to its tank and protocol, binds
    ''' status ranges and registers it in _GaugeList.
    ''' </summary>
    Private Sub createGauge(pGaugeConfig As TM_Gauge_Config)
        If (pGaugeConfig Is Nothing) Then Return
        If (pGaugeConfig.mCommunicationConfig Is Nothing) Then Return
        If (Not MyHub.mModuleMain.mProtocolManager.mProtocolList.ContainsKey(pGaugeConfig.fCommGID)) Then
            Exit Sub
        End If

        Dim aProtocal As TankProtocolBase = MyHub.mModuleMain.mProtocolManager.mProtocolList(pGaugeConfig.fCommGID)
        If (Not TMEnumProvider.correspondProtocol8Meter(aProtocal.mProtocolType, pGaugeConfig.fGaugeType)) Then
            MsgBox("仪表对应的串口通讯协议与仪表类型不符，无法启用仪表" + CType(pGaugeConfig.fMeterAddress, String), MsgBoxStyle.OkOnly, MyHub.mBase.appTitle)
            Exit Sub
        End If

        Dim aGauge As GaugeBase
        ' The tank must already exist, which is why init creates tanks before gauges.
        If (_ActiveTankObjectDict.ContainsKey(pGaugeConfig.fTankGID) = False) Then Exit Sub

        '链接仪表配置和仪表数据
        _RWLockDataGauge.EnterUpgradeableReadLock()
        ' The upgradeable read lock keeps the lookup and the later insert together with no other
        ' writer in between; only one thread can hold it at a time.
        Try
            Dim aGaugeData = _GaugeDataList.Find(Function(p) p.fGaugeGID = pGaugeConfig.fGID)
            If (aGaugeData Is Nothing) Then
                ' A new row gets the data class for the gauge type and the protocol's CIU setting,
                ' which getNewGauge relies on when it casts to GaugePLusData.
                aGaugeData = GaugeFactory.getGaugeDataByType(pGaugeConfig.fGaugeType, aProtocal.mCommConfig.mCalcByCIU)
                aGaugeData.fGaugeGID = pGaugeConfig.fGID
                aGaugeData.fGaugeType = pGaugeConfig.fGaugeType
                With aGaugeData
                    ' Timestamps one day in the past mark the row as stale until the gauge first
                    ' reports, and the level and temperature statuses start as no-value.
                    .fLevelTime = New Nullable(Of DateTime)(DateTime.Now.AddDays(-1))
                    .fWaterLevelTime = .fLevelTime
                    .fMeasureDensityTime = .fLevelTime
                    .fLPTime = .fLevelTime
                    .fErrorTime = .fLevelTime

                    .fLevelStatusX.trySetStatus(DalnoLix.Contracts.Base.EMDataStatus.noneValue, "无液位值")
                    .fTemperatureStatusX.trySetStatus(DalnoLix.Contracts.Base.EMDataStatus.noneValue, "无温度值")
                End With

                _RWLockDataGauge.EnterWriteLock()
                Try
                    _GaugeDataList.Add(aGaugeData)
                Finally
                    _RWLockDataGauge.ExitWriteLock()
                End Try
            End If

            With aGaugeData
                .fTankGID = pGaugeConfig.fTankGID
                .fCommGID = pGaugeConfig.fCommGID
                ' The master flag comes from the configured duty; createClientGauge derives it
                ' from fIsAssistant instead.
                .fMasterGauge = (pGaugeConfig.fGaugeDuty = DalnoLix.Entity.EMGaugeDuty.dtMaster)
                .fGaugeAddress = pGaugeConfig.fMeterAddress
            End With

            ' Nothing means an unrecognised protocol type; the data row stays in the list but no
            ' gauge object is made.
            aGauge = getNewGauge(pGaugeConfig, aProtocal, aGaugeData)
            If (aGauge Is Nothing) Then Exit Sub

            Dim aTank As TankBase = _ActiveTankObjectDict(pGaugeConfig.fTankGID)
            ' The gauge is initialised before linking. The tank holds the gauge and the gauge
            ' points back at the tank, and the same two-way link is made with the protocol before
            ' its events are bound.
            aGauge.init()
            aTank.addGauge(aGauge)
            aGauge.mContextTank = aTank

            aProtocal.addGauge(aGauge)
            aGauge.mContextProtocol = aProtocal
            aGauge.bindProtocolEvent()

            '配置仪表数据状态指示器的范围
            Dim aGaugeDataType = GetType(GaugeData)
            Dim aProps = aGaugeDataType.GetProperties()
            ' A status field that only its status string names (ATStatusXString, as the level's) is
            ' bound too, once: the fields a value names (with their ranges) come first.
            Dim aBoundFields As New HashSet(Of String)
            If (aProps.Length > 0) Then
                ' OrderBy on a Boolean key puts False first, so properties carrying ATStatusXValue
                ' come before those with only ATStatusXString.
                For Each aProp As PropertyInfo In aProps.OrderBy(Function(p) Not p.IsDefined(GetType(DalnoLix.ShareModule.ATStatusXValueAttribute), True))
                    If (aProp.IsDefined(GetType(DalnoLix.ShareModule.ATStatusXValueAttribute), True) OrElse aProp.IsDefined(GetType(DalnoLix.Entity.ATStatusXStringAttribute), True)) Then
                        Dim aAttribute As Object = If(Attribute.GetCustomAttribute(aProp, GetType(DalnoLix.ShareModule.ATStatusXValueAttribute)), Attribute.GetCustomAttribute(aProp, GetType(DalnoLix.Entity.ATStatusXStringAttribute)))

                        ' aAttribute is typed Object, so mStatusXName is resolved late-bound at
                        ' run time and both attribute types must expose it.
                        Dim aStatusXField = aGaugeDataType.GetField(aAttribute.mStatusXName)
                        ' HashSet.Add returns False for a name already bound. A status field
                        ' shared by a value property and a string property is therefore bound
                        ' once, with the value property's range.
                        If (Not aStatusXField Is Nothing AndAlso aBoundFields.Add(aStatusXField.Name)) Then
                            Dim aStatus = CType(aStatusXField.GetValue(aGaugeData), DalnoLix.ShareModule.DataStatusManage)

                            aStatus.bindGlobal(MyHub.mBase.mGlobalProperty, MyHub.mBase.mSystemTimer, MyHub.mModuleMain.mUnitManager)

                            '测试状态Debug状态时
                            If (MyHub.mBase.mSNControler.lessProfessional) Then
                                ' In lessProfessional mode the out-of-range and exception-value
                                ' statuses are removed and no range is bound.
                                aStatus.removeStatus(DalnoLix.Contracts.Base.EMDataStatus.outRange + DalnoLix.Contracts.Base.EMDataStatus.exceptionValue, False)
                            Else
                                ' A range row applies when it matches this gauge's GID, the Gauge
                                ' object type and the property name.
                                Dim aRang = _RangeAndOverTimeList.Find(Function(p1) (p1.fObjectGID = pGaugeConfig.fGID AndAlso p1.fObjectType = DalnoLix.Entity.EMObjectType.Gauge AndAlso p1.fKey = aProp.Name))
                                If (Not aRang Is Nothing) Then
                                    aStatus.bindDataFieldRangAndOvertime(aGaugeData, aProp, aRang)
                                End If
                            End If
                        End If
                    End If
                Next
            End If

            ' Dispose removes this handler again before disposing the gauge.
            AddHandler aGauge.eKeyDataChanged, AddressOf GaugeKeyDataChanged

            _RWLockGaugeList.EnterWriteLock()
            Try
                ' Dictionary.Add throws when the gauge GID is already present.
                _GaugeList.Add(aGauge.mGID, aGauge)
            Finally
                _RWLockGaugeList.ExitWriteLock()
            End Try
        Finally
            _RWLockDataGauge.ExitUpgradeableReadLock()
        End Try
    End Sub
    ''' <summary>
    ''' Client-side gauge: same data-row linking as createGauge, but with no protocol, locks, status
    ''' binding or event handlers. Clients receive gauge values through updateDataFromDB instead.
    ''' </summary>
    Protected Function createClientGauge(pGaugeConfig As TM_Gauge_Config) As SuccessFailResult
        If (pGaugeConfig Is Nothing) Then Return SuccessFailResult.mDoNothingResult

        If (_ActiveTankObjectDict.ContainsKey(pGaugeConfig.fTankGID) = False) Then Return SuccessFailResult.mDoNothingResult

        Dim aGaugeData = _GaugeDataList.Find(Function(p) p.fGaugeGID = pGaugeConfig.fGID)
        If (aGaugeData Is Nothing) Then
            aGaugeData = GaugeFactory.getGaugeDataByType(pGaugeConfig.fGaugeType)
            aGaugeData.fGaugeGID = pGaugeConfig.fGID
            With aGaugeData
                .fLevelTime = New Nullable(Of DateTime)(DateTime.Now.AddDays(-1))
                .fWaterLevelTime = .fLevelTime
                .fMeasureDensityTime = .fLevelTime
                .fLPTime = .fLevelTime
                .fErrorTime = .fLevelTime

                .autoSetChanged()
            End With

            _GaugeDataList.Add(aGaugeData)
        End If

        With aGaugeData
            .fTankGID = pGaugeConfig.fTankGID
            .fCommGID = pGaugeConfig.fCommGID
            ' The gauge is master unless its configuration marks it as assistant.
            .fMasterGauge = pGaugeConfig.fIsAssistant = False
            .fGaugeAddress = pGaugeConfig.fMeterAddress
        End With

        Dim aGauge = getNewClientGauge(pGaugeConfig, aGaugeData)
        If (aGauge Is Nothing) Then Return SuccessFailResult.mDoNothingResult

        Dim aTank As TankBase = _ActiveTankObjectDict(pGaugeConfig.fTankGID)
        aGauge.init()
        aTank.addGauge(aGauge)
        aGauge.mContextTank = aTank

        '不绑定事件
        _GaugeList.Add(aGauge.mGID, aGauge)
        Return SuccessFailResult.mSuccessResult
    End Function

#End Region

#Region " 历史罐数据 "
    ''' <summary>
    ''' ThreadPool callback; pState is the boxed EMHistorySaveType. LongHistory stores every active
    ''' tank, and ShortHistory_RangOutTankOff skips tanks whose true run status is still.
    ''' ShortHistory_TankStatusChanged stores only tanks whose status-changed flag is set, clearing
    ''' that flag. Timed rows carry an empty application GID.
    ''' </summary>
    Private Sub saveHistoryData(pState As Object)
        If (mHalt) Then Exit Sub
        Dim aSaveType = CType(pState, EMHistorySaveType)
        If (MyHub.mBase.mConnectionBusy <> EMConnectionBusy.Free) Then Exit Sub

        Dim aTankCount As Integer = 0
        Using aHistoryList = New DBList(Of TankHistoryData)
            Dim aTank As TankBase
            ' _saveHistoryDataLock is an AutoResetEvent created signalled and acts as a mutex
            ' between this method and saveHistoryDataForApp. If the other save holds it past 50
            ' ms, this tick's history is dropped rather than queued. Set in the Finally releases
            ' it on every path, including the early Exit Sub.
            If (_saveHistoryDataLock.WaitOne(50)) Then
                Try
                    Using aDA = New TankHistoryDataDBAccess
                        _RWLockActiveTankObjectDict.EnterReadLock()
                        Try
                            For Each aTank In _ActiveTankObjectDict.Values
                                If (aSaveType = EMHistorySaveType.ShortHistory_RangOutTankOff) Then '罐出罐 or 罐数据停止更新
                                    '抛弃Offline状态
                                    If (aTank.getRunStatusTruly = DalnoLix.ShareModule.EnumTankWorkState.still) Then
                                        Continue For
                                    End If
                                ElseIf (aSaveType = EMHistorySaveType.ShortHistory_TankStatusChanged) Then
                                    If (aTank Is Nothing OrElse Not aTank.mData.mRunStatusChanged) Then
                                        Continue For
                                    Else
                                        aTank.mData.mRunStatusChanged = False
                                    End If
                                End If

                                Dim aRow = TankHistoryData.cloneFromTankData(aTank.mData)
                                aRow.fSaveType = aSaveType
                                aRow.fAppGID = Guid.Empty

                                aHistoryList.Add(aRow)
                                aTankCount += 1
                            Next
                        Finally
                            _RWLockActiveTankObjectDict.ExitReadLock()
                        End Try

                        ' An empty farm, or no tank with a changed status, writes nothing.
                        If (aTankCount = 0) Then Exit Sub

                        aDA.save(aHistoryList)
                    End Using
                Catch sqlex As SqlClient.SqlException
                    MyHub.mBase.mDebugLog.writeOftenError(Me, sqlex, "TankFarm.saveHistoryData1", "TankFarm.saveHistoryData1")
                Catch aplpex As ApplicationException
                    MyHub.mBase.mDebugLog.writeOftenError(Me, aplpex, "TankFarm.saveHistoryData2", "TankFarm.saveHistoryData2")
                Catch ex As Exception
                    MyHub.mBase.mDebugLog.writeOftenError(Me, ex, "TankFarm.saveHistoryData3", "TankFarm.saveHistoryData3")
                Finally
                    _saveHistoryDataLock.Set()
                End Try
            End If
        End Using
    End Sub
    ''' <summary>
    ''' Host-view entry that stores one history row per active tank, tagged with the caller's
    ''' application GID. It waits up to 500 ms for the shared history lock, longer than the timed
    ''' save. A busy connection is traced and the call skipped.
    ''' </summary>
    Private Sub saveHistoryDataForApp(pAppGID As System.Guid, pUserData1 As String, pUserData2 As String, pUserData3 As String) Implements IHostTankFarmHostView.saveHistoryDataForApp
        If (mHalt) Then Exit Sub
        Dim aSaveType As EMHistorySaveType = EMHistorySaveType.ApplicationCommand
        If (MyHub.mBase.mConnectionBusy <> EMConnectionBusy.Free) Then
            MyHub.mBase.mDebugLog.writerTrace("saveHistoryDataForApp异常返回,数据库状态：" + MyHub.mBase.mConnectionBusy.ToString, "saveHistoryDataForApp")
            Exit Sub
        End If

        Dim aTankCount As Integer = 0
        Using aHistoryList = New DBList(Of TankHistoryData)
            Dim aTank As TankBase
            If (_saveHistoryDataLock.WaitOne(500)) Then
                Try
                    Using aDA = New TankHistoryDataDBAccess
                        _RWLockActiveTankObjectDict.EnterReadLock()
                        Try
                            For Each aTank In _ActiveTankObjectDict.Values

                                Dim aRow = TankHistoryData.cloneFromTankData(aTank.mData)
                                aRow.fSaveType = aSaveType
                                aRow.fAppGID = pAppGID

                                ' Each user-data field is set only when its argument is non-empty,
                                ' so an empty argument keeps whatever cloneFromTankData copied.
                                If (Not String.IsNullOrEmpty(pUserData1)) Then
                                    aRow.fUserData1 = pUserData1
                                End If
                                If (Not String.IsNullOrEmpty(pUserData2)) Then
                                    aRow.fUserData2 = pUserData2
                                End If
                                If (Not String.IsNullOrEmpty(pUserData3)) Then
                                    aRow.fUserData3 = pUserData3
                                End If

                                aHistoryList.Add(aRow)
                                aTankCount += 1
                            Next
                        Finally
                            _RWLockActiveTankObjectDict.ExitReadLock()
                        End Try

                        If (aTankCount = 0) Then Exit Sub

                        aDA.save(aHistoryList)
                    End Using
                Catch sqlex As SqlClient.SqlException
                    MyHub.mBase.mDebugLog.writeOftenError(Me, sqlex, "TankFarm.saveHistoryDataForApp1", "TankFarm.saveHistoryDataForApp1")
                Catch aplpex As ApplicationException
                    MyHub.mBase.mDebugLog.writeOftenError(Me, aplpex, "TankFarm.saveHistoryDataForApp2", "TankFarm.saveHistoryDataForApp2")
                Catch ex As Exception
                    MyHub.mBase.mDebugLog.writeOftenError(Me, ex, "TankFarm.saveHistoryDataForApp3", "TankFarm.saveHistoryDataForApp3")
                Finally
                    _saveHistoryDataLock.Set()
                End Try
            End If
        End Using
    End Sub

    ''' <summary>
    ''' Inserts one snapshot of an active tank's current data under the caller's main GID and
    ''' returns the new snapshot GID. An inactive tank or an insert exception returns Guid.Empty.
    ''' The dictionary is read without its lock.
    ''' </summary>
    Public Function saveSnapeData(pTankGID As Guid, pMainGID As Guid) As Guid
        If (Not _ActiveTankObjectDict.ContainsKey(pTankGID)) Then Return Guid.Empty
        Using aDA = New TankSnapeDBAccess
            Using aSnape As TankSnapeData = TankSnapeData.cloneFromTankData(_ActiveTankObjectDict(pTankGID).mData)
                aSnape.fMainGID = pMainGID
                Try
                    aDA.insertAndSubmit(aSnape, False)
                Catch ex As Exception
                    MyHub.mBase.mDebugLog.writerError(Me, ex, "TankFarm.saveSnapeData")
                    Return Guid.Empty
                End Try

                Return aSnape.fSnapeGID
            End Using
        End Using
    End Function


    ''' <summary>
    ''' Looks up one snapshot using tank GID and snapshot GID as the key condition.
    ''' </summary>
    Public Function loadSnapeData(pTankGID As Guid, pSnapeGID As Guid) As TankSnapeData
        Using aDA = New TankSnapeDBAccess
            aDA.mCondition.fTankGID = pTankGID
            aDA.mCondition.fSnapeGID = pSnapeGID
            Return aDA.mFunctions.getOneByKey("")
        End Using
    End Function
#End Region

    Private Sub GaugeKeyDataChanged(sender As Object, e As GaugeDataEventArgs)
    End Sub

    Public Sub saveGaugeHistory()
    End Sub

    Private Sub saveGaugeHistoryOnExit()
    End Sub

    ''' <summary>
    ''' Assigned in init; the Handles clauses below attach the restart and status events through it.
    ''' </summary>
    Private WithEvents _GlobalEvent As GlobalEvent

    ''' <summary>
    ''' Assigned in init from the module's event object.
    ''' </summary>
    Private WithEvents _MyEvent As MyEvent

#Region "心跳"
    ''' <summary>
    ''' When True, the server tick skips raiseEventHeartBeat; the client tick raises it regardless.
    ''' </summary>
    Property mDisableHeartBeat As Boolean
    Public Event eHeartBeat As TankFarmHeartBeatEventHandler
    ''' <summary>
    ''' Returns the first range row for the object and key, with no filter on object type. Gives
    ''' Nothing when the range list is empty or was never loaded.
    ''' </summary>
    Public Function getRangeByObjectAndKey(pObjectGID As Guid, pKey As String) As DalnoLix.Entity.ETRangConfig
        If (_RangeAndOverTimeList Is Nothing OrElse _RangeAndOverTimeList.Count = 0) Then Return Nothing

        Return _RangeAndOverTimeList.Find(Function(p) p.fObjectGID = pObjectGID AndAlso p.fKey = pKey)
    End Function

    ''' <summary>
    ''' Builds the argument only when someone subscribes; mDataTank is a copied list of the shared
    ''' tank data rows.
    ''' </summary>
    Public Sub raiseEventHeartBeat()
        If (eHeartBeatEvent IsNot Nothing) Then
            Dim aEvent = New TankFarmHeartBeatEventArgs
            aEvent.mDataTank = getTankDataList()

            RaiseEvent eHeartBeat(Me, aEvent)
        End If
    End Sub
#End Region

#Region "应用接口 "
    ''' <summary>
    ''' Uses the VB Like operator, so pGroupName is a pattern: "A*" matches groups A1 and AB, while
    ''' a name without wildcards must match exactly. Reads _TankConfigList without its lock and
    ''' includes inactive tanks.
    ''' </summary>
    Public Function getTankNameListByGroup(pGroupName As String) As List(Of String)
        Dim aTankConfigRows = _TankConfigList.Where(Function(p1) p1.fGroup Like pGroupName).ToList

        Dim aResult As New List(Of String)
        For Each aTankConfig In aTankConfigRows
            aResult.Add(aTankConfig.fTankName)
        Next

        Return aResult
    End Function
    ''' <summary>
    ''' Builds a SQL IN list from the group's tank names, doubling single quotes: names T1 and T'2
    ''' give ('T1','T''2'). No matching tank returns String.Empty rather than ().
    ''' </summary>
    Public Function getTankNameListByGroupForWhereIn(pGroupName As String) As String
        Dim aList = getTankNameListByGroup(pGroupName)
        If (aList Is Nothing OrElse aList.Count = 0) Then Return String.Empty

        Dim aStringList(aList.Count - 1) As String
        For i As Integer = 0 To aList.Count - 1
            aStringList(i) = "'" & Replace(aList(i), "'", "''") & "'"
        Next

        Return "(" & String.Join(",", aStringList) & ")"
    End Function
#End Region

#Region " 客户端读取 "
    ''' <summary>
    ''' Client refresh: reloads gauge and tank data from the database and merges newer values into
    ''' the existing row objects, so the tanks and gauges holding those rows see the change. Rows
    ''' that moved are flagged dataChanged; their gauges then raise receive-end and their tanks act.
    ''' </summary>
    Public Sub updateDataFromDB()
        '仪表数据
        If (_RWLockDataGauge.TryEnterWriteLock(1000)) Then
            Try
                ' The gauge data write lock is awaited for at most 1 second; on timeout the gauge
                ' merge is skipped this tick.
                Dim aNewData = loadGaugeData()
                If (Not aNewData Is Nothing AndAlso aNewData.Count > 0) Then
                    ' On the first load the new list is adopted as is, and the loop below then
                    ' compares each row with itself and copies nothing.
                    If (_GaugeDataList Is Nothing OrElse _GaugeDataList.Count = 0) Then
                        _GaugeDataList = aNewData
                    End If

                    ' Every flag is cleared first so that only rows updated in this pass count as
                    ' changed.
                    _GaugeDataList.ForEach(Sub(p)
                                               p.dataChanged = False
                                           End Sub)

                    For Each aGaugeData In _GaugeDataList
                        Try
                            ' Single throws when the database has no row, or more than one, for
                            ' the gauge, and the empty Catch skips that gauge. Rows that exist
                            ' only in the database are not added.
                            Dim aGaugeData2 = aNewData.Single(Function(p) p.fGaugeGID = aGaugeData.fGaugeGID)
                            Dim aNow = DateTime.Now
                            ' A missing time counts as now on either side. In-memory 10:00 against
                            ' database 10:05 copies, and so does a database row without a level
                            ' time; equal times, or both missing, copy nothing.
                            If (aGaugeData2.fLevelTime.GetValueOrDefault(aNow) > aGaugeData.fLevelTime.GetValueOrDefault(aNow)) Then
                                aGaugeData2.copyTo(aGaugeData, False, False, False)
                                aGaugeData.dataChanged = True
                            End If
                        Catch ex As Exception
                        End Try
                    Next
                End If
            Finally
                _RWLockDataGauge.ExitWriteLock()
            End Try
        End If

        ' Changed flags are read under the gauge data read lock; a 3-second timeout skips the
        ' notifications.
        If (_RWLockDataGauge.TryEnterReadLock(3000)) Then
            Try
                For Each aGauge In _GaugeList.Values
                    If (aGauge.mData.dataChanged) Then
                        aGauge.raiseEventReceiveEnd()
                    End If
                Next
            Finally
                _RWLockDataGauge.ExitReadLock()
            End Try
        End If

        '罐数据
        Try
            _RWLockDataTank.EnterWriteLock()
            Try
                Using aDA = New TankDataDBAccess
                    ' All tank rows are reloaded every refresh, and a newer fSaveTime wins, just
                    ' as level time decides for gauges.
                    Dim aNewData = aDA.mFunctions.getAllList("")
                    If (_TankDataList Is Nothing OrElse _TankDataList.Count = 0) Then
                        _TankDataList = aNewData
                    Else
                        _TankDataList.ForEach(Sub(p)
                                                  p.dataChanged = False
                                              End Sub)

                        For Each aTankData In _TankDataList
                            Try
                                Dim aTankData2 = aNewData.Single(Function(p) p.fTankGID = aTankData.fTankGID)

                                If (aTankData2.fSaveTime > aTankData.fSaveTime) Then
                                    aTankData2.copyTo(aTankData, False, False, False)
                                    aTankData.dataChanged = True
                                End If
                            Catch ex As Exception
                            End Try
                        Next
                    End If
                End Using
            Finally
                _RWLockDataTank.ExitWriteLock()
            End Try


            ' Each tank whose row changed acts on its new data.
            If (_RWLockActiveTankObjectDict.TryEnterReadLock(3000)) Then
                Try
                    For Each aTank In _ActiveTankObjectDict.Values
                        If (aTank.mData.dataChanged) Then
                            aTank.act()
                        End If
                    Next
                Finally
                    _RWLockActiveTankObjectDict.ExitReadLock()
                End Try
            End If

        Catch ex As Exception
            MyHub.mBase.mDebugLog.writeOftenError(Me, ex, "TankFarm.updateDataFromDB", "TankFarm.updateDataFromDB")
        End Try
    End Sub
#End Region

#Region "查找"
    ''' <summary>
    ''' Returns the first gauge in dictionary order whose data carries that address, or Nothing when
    ''' none does.
    ''' </summary>
    Public Function getGaugeByAddress(pAddress As Integer) As GaugeBase
        _RWLockGaugeList.EnterReadLock()
        Try
            For Each aGauge In _GaugeList.Values
                If (aGauge.mData.fGaugeAddress = pAddress) Then Return aGauge
            Next
        Finally
            _RWLockGaugeList.ExitReadLock()
        End Try
        Return Nothing
    End Function
    ''' <summary>
    ''' A 1-second lock timeout returns Nothing, the same as an unknown GID.
    ''' </summary>
    Public Overridable Function getGauge(pGaugeGID As Guid) As GaugeBase
        If (_RWLockGaugeList.TryEnterReadLock(1000)) Then
            Try
                If (_GaugeList.ContainsKey(pGaugeGID)) Then
                    Return _GaugeList(pGaugeGID)
                End If
            Finally
                _RWLockGaugeList.ExitReadLock()
            End Try
        End If

        Return Nothing
    End Function
    ''' <summary>
    ''' Waits up to 2 seconds; a timeout returns Nothing.
    ''' </summary>
    Public Overridable Function getGaugeData(pGaugeGID As Guid) As GaugeData
        If (_RWLockDataGauge.TryEnterReadLock(2000)) Then
            Try
                Return _GaugeDataList.Find(Function(p) p.fGaugeGID = pGaugeGID)
            Finally
                _RWLockDataGauge.ExitReadLock()
            End Try
        End If

        Return Nothing
    End Function

    ''' <summary>
    ''' An unknown or empty name maps to Guid.Empty, which matches no tank.
    ''' </summary>
    Public Overridable Function getTank(pTankName As String) As TankBase
        Dim aGID = getTankGIDByTankName(pTankName)
        Return getTank(aGID)
    End Function
    Public Overridable Function getTank(pTankGID As Guid) As TankBase
        _RWLockActiveTankObjectDict.EnterReadLock()
        Try
            If (_ActiveTankObjectDict.ContainsKey(pTankGID)) Then
                Return _ActiveTankObjectDict(pTankGID)
            End If
        Finally
            _RWLockActiveTankObjectDict.ExitReadLock()
        End Try
        Return Nothing
    End Function

    ''' <summary>
    ''' Treats the GID first as a tank GID, then as a gauge GID whose context tank is returned;
    ''' Nothing when it is neither.
    ''' </summary>
    Public Overridable Function getTankByObjectGID(pObjectGID As Guid) As TankBase
        Dim aResult As TankBase = getTank(pObjectGID)
        If (aResult Is Nothing) Then
            Dim aGauge = getGauge(pObjectGID)
            If (aGauge Is Nothing) Then Return Nothing

            Return aGauge.mContextTank
        End If

        Return aResult
    End Function


    ''' <summary>
    ''' Returns the shared row, not a copy, or Nothing.
    ''' </summary>
    Public Overridable Function getTankData(pTankGID As Guid) As TankData
        _RWLockDataTank.EnterReadLock()
        Try
            Return _TankDataList.Find(Function(p) p.fTankGID = pTankGID)
        Finally
            _RWLockDataTank.ExitReadLock()
        End Try
    End Function

    Public Overridable Function hasTankData(pTankGID As Guid) As Boolean
        _RWLockDataTank.EnterReadLock()
        Try
            Return _TankDataList.Exists(Function(p) p.fTankGID = pTankGID)
        Finally
            _RWLockDataTank.ExitReadLock()
        End Try
    End Function
    Public Function haveActiveTank(pTankGID As Guid) As Boolean
        Try
            _RWLockActiveTankObjectDict.EnterReadLock()
            Try
                Return _ActiveTankObjectDict.ContainsKey(pTankGID)
            Finally
                _RWLockActiveTankObjectDict.ExitReadLock()
            End Try
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Linear scan of active tanks; the first tank with that name wins.
    ''' </summary>
    Public Function getTankGIDByTankName(pName As String) As Guid
        If (String.IsNullOrEmpty(pName)) Then Return Guid.Empty

        _RWLockActiveTankObjectDict.EnterReadLock()
        Try
            For Each aTank In _ActiveTankObjectDict.Values
                If (aTank.mTankName = pName) Then Return aTank.mGID
            Next
        Finally
            _RWLockActiveTankObjectDict.ExitReadLock()
        End Try

        Return Guid.Empty
    End Function
    ''' <summary>
    ''' First throws InvalidOperationException when no configuration has the name, and nothing in
    ''' this method catches it.
    ''' </summary>
    Private Function getTankConfigByTankName(pTankName As String) As DalnoLix.Entity.Config_Tank
        Return _TankConfigList.Where(Function(p) p.fTankName = pTankName).First
    End Function
    ''' <summary>
    ''' Helper that takes no lock of its own; getProductNameByTankName wraps it in the tank data
    ''' lock.
    ''' </summary>
    Private Function getTankDataByTankName(pTankName As String) As TankData
        Return _TankDataList.Where(Function(p) p.fTankName = pTankName).FirstOrDefault
    End Function
    ''' <summary>
    ''' Searches all configurations, inactive ones included; an empty or unknown GID gives an empty
    ''' string.
    ''' </summary>
    Public Function getTankNameByGID(pGID As Guid) As String
        If (pGID = Guid.Empty) Then Return String.Empty

        If (Not _TankConfigList.Any(Function(p) p.fGID = pGID)) Then Return String.Empty

        Return _TankConfigList.First(Function(p) p.fGID = pGID).fTankName
    End Function

    ''' <summary>
    ''' Returns Guid.Empty when the tank is not active or has no gauge.
    ''' </summary>
    Public Function getFirstGaugeGIDByTankGID(pTankGID As Guid) As Guid
        If (pTankGID = Guid.Empty) Then Return Guid.Empty

        Dim aTank = getTank(pTankGID)
        If (aTank Is Nothing) Then Return Guid.Empty

        Dim aGauge = aTank.getFirstGauge
        If (aGauge Is Nothing) Then Return Guid.Empty
        Return aGauge.mGID
    End Function

    Public Function getProductNameByTankName(pName As String) As String
        If (String.IsNullOrEmpty(pName)) Then Return String.Empty

        _RWLockDataTank.EnterReadLock()
        Try
            Dim aData = getTankDataByTankName(pName)
            If (aData Is Nothing) Then Return String.Empty

            Return aData.fProductName
        Finally
            _RWLockDataTank.ExitReadLock()
        End Try
    End Function

#End Region

#Region "仪表地址"
    ''' <summary>
    ''' Returns distinct addresses in first-seen order, so configurations with addresses 3, 5, 3
    ''' give [3, 5]. An exception gives Nothing.
    ''' </summary>
    Public Function getAllMeterAddress() As List(Of Integer)
        Try
            _RWLockGaugeConfig.EnterReadLock()
            Try
                Dim aList As New List(Of Integer)
                For Each aGauge In _GaugeConfigList
                    If (Not aList.Contains(aGauge.fMeterAddress)) Then
                        aList.Add(aGauge.fMeterAddress)
                    End If
                Next

                Return aList
            Finally
                _RWLockGaugeConfig.ExitReadLock()
            End Try
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Returns the addresses of every configuration on the named active tank, keeping duplicates.
    ''' An unknown name gives an empty list and an exception gives Nothing.
    ''' </summary>
    Public Function getTankMeterAddress(pTankName As String) As List(Of Integer)
        Dim aResult As New List(Of Integer)
        Dim aGID = getTankGIDByTankName(pTankName)
        If (aGID = Guid.Empty) Then Return aResult

        Try
            _RWLockGaugeConfig.EnterReadLock()
            Try
                For Each aGauge In _GaugeConfigList
                    If (aGauge.fTankGID = aGID) Then
                        aResult.Add(aGauge.fMeterAddress)
                    End If
                Next
            Finally
                _RWLockGaugeConfig.ExitReadLock()
            End Try
        Catch ex As Exception
            Return Nothing
        End Try

        Return aResult
    End Function
#End Region

#Region " 初始化 "
    ''' <summary>
    ''' Order matters: collections and event sources first, then the database load, then tanks from
    ''' active configurations, and only then gauges, since each gauge needs its tank in
    ''' _ActiveTankObjectDict. A failed load returns before any object is built. Timers and object
    ''' start come later, in start.
    ''' </summary>
    Public Overridable Function init() As SuccessFailResult
        _GaugeList = New Dictionary(Of Guid, GaugeBase)
        _ActiveTankObjectDict = New Dictionary(Of Guid, TankBase)
        _GlobalEvent = MyHub.mBase.mGlobalEvent
        _MyEvent = MyHub.mModuleMain.mEvent
        mTankGroup = New TankGroup(Me)
        mTankGroup.init()

        Dim aHR = loadFromDB()
        If (aHR.mResult <> EMSuccessFail.resultSuccess) Then
            Return aHR.getSelf
        End If
        aHR = Nothing

        ' Only active configurations become tank objects; the rest stay in _TankConfigList.
        Dim aActiveConfigList = _TankConfigList.Where(Function(p) p.fStatus = DalnoLix.Contracts.Base.StatusEnum.PC_Actived).ToList
        For Each aConfig In aActiveConfigList
            createTank(aConfig)
        Next

        If (Not MyHub.mBase.mLocalIsServer) Then
            For Each aGaugeConfig In _GaugeConfigList
                createClientGauge(aGaugeConfig)
            Next
        Else
            For Each aGaugeConfig In _GaugeConfigList
                createGauge(aGaugeConfig)
            Next
        End If

        ' Persists the data rows createTank made for tanks that had none; on a client or with a
        ' busy connection this does nothing.
        saveTankData(Nothing)
        _TankDataList.Sort()

        mTankDayCollect = New TankDayCollect
        mTankDayCollect.init()

        Return SuccessFailResult.mSuccessResult
    End Function

    ''' <summary>
    ''' Loads tank configurations, tank data, gauge configurations with their communication links,
    ''' gauge data and range rows, in that order. Gauge data loads under the gauge data write lock
    ''' with a 5-second wait, and a timeout fails the load. Any other exception is logged and
    ''' returned as a failure.
    ''' </summary>
    Protected Function loadFromDB() As SuccessFailResult
        Try
            Using aDA As New Config_TankDBAccess
                _TankConfigList = aDA.loadByOrder
            End Using

            Using aDA As New TankDataDBAccess
                _TankDataList = aDA.load
            End Using

            loadGaugeBase()

            If (_RWLockDataGauge.TryEnterWriteLock(5000)) Then
                Try
                    ' An error while loading gauge data is logged, and it fails the
                    ' load.
                    Try
                        _GaugeDataList = loadGaugeData()
                    Catch ex As Exception
                        MyHub.mBase.mDebugLog.writerError(Me, ex, "TankFarm.load2")
                        Return SuccessFailResult.createFailResult("导入罐数据时出现异常：" + ex.Message)
                    End Try
                Finally
                    _RWLockDataGauge.ExitWriteLock()
                End Try
            Else
                Return SuccessFailResult.createFailResult("仪表读取锁超时")
            End If

            Using aDA As New DATankRang
                ' The range list feeds createTank, createGauge and getRangeByObjectAndKey.
                _RangeAndOverTimeList = aDA.mFunctions.getAllDBList("")
            End Using

            Return SuccessFailResult.mSuccessResult
        Catch ex As Exception
            Dim aHR = SuccessFailResult.createFailResult("导入罐数据时出现异常：" + ex.Message)
            MyHub.mBase.mDebugLog.writerError(aHR.mInfo, ex)
            Return aHR.getSelf
        End Try
    End Function

    ''' <summary>
    ''' Needs _Timer, which start creates just before calling this; if it is called earlier, the
    ''' timer handler is never attached.
    ''' </summary>
    Protected Sub bindEvents()
        bindEventForDailyBalance()
        bindEventForTask()

        If (Not _Timer Is Nothing) Then
            AddHandler _Timer.Elapsed, AddressOf _Timer_Elapsed
        End If
    End Sub
    Protected Sub breakEvents()
        breakEventForDailyBalance()
        breakEventForTask()

        If (Not _Timer Is Nothing) Then
            RemoveHandler _Timer.Elapsed, AddressOf _Timer_Elapsed
        End If
    End Sub

    ''' <summary>
    ''' Sets the tick interval: on the server 1 s on a high-performance machine and 2 s otherwise,
    ''' on a client 5 s or 10 s. Gauges start before tanks, and the timer starts last so the first
    ''' tick finds every object running.
    ''' </summary>
    Public Overridable Function start() As SuccessFailResult
        If (MyHub.mBase.mLocalIsServer) Then
            If (MyHub.mBase.MyComputerHighPerformance) Then
                _Timer = New Timers.Timer(1000)
            Else
                _Timer = New Timers.Timer(2000)
            End If
        ElseIf (MyHub.mBase.MyComputerHighPerformance) Then
            _Timer = New Timers.Timer(5000)
        Else
            _Timer = New Timers.Timer(10000)
        End If

        bindEvents()

        For Each aGauge In _GaugeList.Values
            aGauge.start()
        Next

        For Each aTank In _ActiveTankObjectDict.Values
            aTank.start()
        Next

        If (Not mTankDayCollect Is Nothing) Then
            mTankDayCollect.start()
        End If

        _Timer.Start()

        Return SuccessFailResult.mSuccessResult
    End Function

    ''' <summary>
    ''' init and start as results (the export executor's farm overrides them).
    ''' </summary>
    Public Overridable Function initWR() As SuccessFailResult
        Try
            Return init()
        Catch ex As Exception
            Return SuccessFailResult.createResultByException(ex)
        End Try
    End Function

    Public Overridable Function startWR() As SuccessFailResult
        Try
            Return start()
        Catch ex As Exception
            Return SuccessFailResult.createResultByException(ex)
        End Try
    End Function

    Public Overridable Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

    ''' <summary>
    ''' Shutdown order: suspend timer work, announce closing, force-save configurations and data,
    ''' then halt, which stops the timer and the day collector. Events are then unhooked, and tanks,
    ''' gauges, configurations and data are disposed under their write locks. References are dropped
    ''' and each lock is disposed only after its list is done with.
    ''' </summary>
    Protected Overridable Sub Dispose(disposing As Boolean)
        If (Not Me.disposedValue) Then
            If (disposing) Then
                ' Setting mSuspend first makes any tick that fires during the saves return at
                ' once.
                mSuspend = True
                MyHub.mBase.mGlobalEvent.raiseBusyInfo(BusyStatusEnum.Closing, "正在关闭罐数据模块...", EMMessageStatus.Info)

                ' The forced saves still return do-nothing for data on a client or with a busy
                ' connection.
                saveTankConfig(True)
                saveTankData(True)
                saveGaugeData(True)
                ' The mHalt setter also closes the timer and halts mTankDayCollect.
                mHalt = True

                breakEvents()
                disposeDailyBalance(disposing)

                If (Not _Timer Is Nothing) Then
                    _Timer.Stop()
                    _Timer.Dispose()
                End If

                If (Not mTankDayCollect Is Nothing) Then
                    mTankDayCollect.Dispose()
                End If

                _RWLockActiveTankObjectDict.EnterWriteLock()
                Try
                    If (Not _ActiveTankObjectDict Is Nothing AndAlso _ActiveTankObjectDict.Count > 0) Then
                        For Each aTank In _ActiveTankObjectDict.Values
                            aTank.Dispose()
                        Next
                        _ActiveTankObjectDict.Clear()
                    End If
                Finally
                    _RWLockActiveTankObjectDict.ExitWriteLock()
                End Try

                If (Not _GaugeList Is Nothing AndAlso _GaugeList.Count > 0) Then
                    _RWLockGaugeList.EnterWriteLock()
                    Try
                        For Each aGauge In _GaugeList.Values
                            ' Removing the handler before Dispose leaves the gauge holding no
                            ' reference to the farm through its event.
                            RemoveHandler aGauge.eKeyDataChanged, AddressOf GaugeKeyDataChanged
                            aGauge.Dispose()
                        Next
                        _GaugeList.Clear()
                    Finally
                        _RWLockGaugeList.ExitWriteLock()
                    End Try
                End If

                If (Not _TankConfigList Is Nothing) Then
                    _RWLockTankConfigList.EnterWriteLock()
                    Try
                        For Each aConfig In _TankConfigList
                            aConfig.Dispose()
                        Next
                        _TankConfigList.Clear()
                    Finally
                        _RWLockTankConfigList.ExitWriteLock()
                    End Try
                End If

                If (Not _TankDataList Is Nothing) Then
                    _RWLockDataTank.EnterWriteLock()
                    Try
                        For Each aData In _TankDataList
                            aData.Dispose()
                        Next
                        _TankDataList.Clear()
                    Finally
                        _RWLockDataTank.ExitWriteLock()
                    End Try
                End If

                If (Not _GaugeConfigList Is Nothing) Then
                    _RWLockGaugeConfig.EnterWriteLock()
                    Try
                        For Each aConfig In _GaugeConfigList
                            aConfig.Dispose()
                        Next
                        _GaugeConfigList.Clear()
                    Finally
                        _RWLockGaugeConfig.ExitWriteLock()
                    End Try
                End If

                If (Not _GaugeDataList Is Nothing) Then
                    _RWLockDataGauge.EnterWriteLock()
                    Try
                        For Each aData In _GaugeDataList
                            aData.Dispose()
                        Next
                        _GaugeDataList.Clear()
                    Finally
                        _RWLockDataGauge.ExitWriteLock()
                    End Try
                End If

                If (Not mTankGroup Is Nothing) Then
                    mTankGroup.Dispose()
                End If

                If (Not _GaugeHistoryList Is Nothing) Then
                    _GaugeHistoryList.ForEach(Sub(p)
                                                  p.Dispose()
                                              End Sub)
                    _GaugeHistoryList.Clear()
                End If
            End If

            ' From here on runs whether or not disposing is True, dropping list references and
            ' disposing the locks.
            _GaugeHistoryList = Nothing
            If (Not _RWLockGaugeHistory Is Nothing) Then
                _RWLockGaugeHistory.Dispose()
            End If
            _RWLockGaugeHistory = Nothing
            _saveHistoryDataLock = Nothing
            _saveShortHistoryDataLock = Nothing

            _GaugeDataList = Nothing
            If (Not _RWLockDataGauge Is Nothing) Then
                _RWLockDataGauge.Dispose()
            End If
            _RWLockDataGauge = Nothing

            _GaugeConfigList = Nothing
            If (Not _RWLockGaugeConfig Is Nothing) Then
                _RWLockGaugeConfig.Dispose()
            End If
            _RWLockGaugeConfig = Nothing

            _GaugeList = Nothing
            If (Not _RWLockGaugeList Is Nothing) Then
                _RWLockGaugeList.Dispose()
            End If
            _RWLockGaugeList = Nothing

            _ActiveTankObjectDict = Nothing
            If (Not _RWLockActiveTankObjectDict Is Nothing) Then
                _RWLockActiveTankObjectDict.Dispose()
            End If
            _RWLockActiveTankObjectDict = Nothing

            _TankDataList = Nothing
            If (Not _RWLockDataTank Is Nothing) Then
                _RWLockDataTank.Dispose()
            End If
            _RWLockDataTank = Nothing

            _TankConfigList = Nothing
            If (Not _RWLockTankConfigList Is Nothing) Then
                _RWLockTankConfigList.Dispose()
            End If
            _RWLockTankConfigList = Nothing

            mTankDayCollect = Nothing
            _GlobalEvent = Nothing
            _MyEvent = Nothing
            mTankGroup = Nothing
            _Timer = Nothing
            _RWLockTankConfigList = Nothing
        End If
        Me.disposedValue = True
    End Sub
#End Region

#Region " 创建对象 "
    ''' <summary>
    ''' Overridable factory: a derived farm can return its own TankBase subclass for each active
    ''' configuration.
    ''' </summary>
    Protected Overridable Function getNewTank(pConfig As DalnoLix.Entity.Config_Tank, pData As TankData) As TankBase
        Return New TankBase(pConfig, pData)
    End Function

    ''' <summary>
    ''' Picks the gauge class first by protocol type, then by gauge type. In the first protocol
    ''' branch an unlisted gauge type falls back to the radar class. Under ModbusRTU, a ModbusRTU
    ''' gauge on a CIU-calculating port gets the plus class, which needs pData to be a
    ''' GaugePLusData. An unknown protocol is traced and returns Nothing.
    ''' </summary>
    Public Overridable Function getNewGauge(pGaugeConfig As TM_Gauge_Config, pProtocol As TankProtocolBase, pData As GaugeData) As GaugeBase
        If (pProtocol.mProtocolType = DalnoLix.Entity.EnumProtocolType.Enraf OrElse pProtocol.mProtocolType = DalnoLix.Entity.EnumProtocolType.EnrafTCP) Then
            Select Case pGaugeConfig.fGaugeType
                Case DalnoLix.ShareModule.EnumGaugeClass.EnrafRadar
                    Return New GaugeEnrafRadar(pGaugeConfig, pData)
                Case DalnoLix.ShareModule.EnumGaugeClass.EnrafServo
                    Return New GaugeEnrafServo(pGaugeConfig, pData)
                Case Else
                    Return New GaugeEnrafRadar(pGaugeConfig, pData)
            End Select
        ElseIf (pProtocol.mProtocolType = DalnoLix.Entity.EnumProtocolType.ModbusRTU) Then
            Select Case pGaugeConfig.fGaugeType
                Case DalnoLix.ShareModule.EnumGaugeClass.ModbusRTU
                    If (pProtocol.mCommConfig.mCalcByCIU) Then
                        Return New GaugeModbusRTUPlus(pGaugeConfig, CType(pData, GaugePLusData))
                    End If
                    Return New GaugeModbusRTU(pGaugeConfig, pData)
                Case DalnoLix.ShareModule.EnumGaugeClass.ModbusRTUPlus
                    Return New GaugeModbusRTUPlus(pGaugeConfig, CType(pData, GaugePLusData))
                Case Else
                    Return New GaugeModbusRTU(pGaugeConfig, pData)
            End Select
        ElseIf (pProtocol.mProtocolType = DalnoLix.Entity.EnumProtocolType.ModbusTCP) Then
            Return New GaugeModbusTcp(pGaugeConfig, pData)
        ElseIf (pProtocol.mProtocolType = DalnoLix.Entity.EnumProtocolType.OPC) Then
            Return New GaugeOpc(pGaugeConfig, pData)
        Else
            MyHub.mBase.mDebugLog.writerTrace("创建仪表时，无法识别的串口协议", "系统初始化")
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' Clients choose the class by gauge type alone, since no protocol is attached; unlisted types
    ''' become the radar class.
    ''' </summary>
    Protected Overridable Function getNewClientGauge(pGaugeConfig As TM_Gauge_Config, pData As GaugeData) As GaugeBase
        Select Case pGaugeConfig.fGaugeType
            Case DalnoLix.ShareModule.EnumGaugeClass.EnrafRadar
                Return New GaugeEnrafRadar(pGaugeConfig, pData)
            Case DalnoLix.ShareModule.EnumGaugeClass.EnrafServo
                Return New GaugeEnrafServo(pGaugeConfig, pData)
            Case DalnoLix.ShareModule.EnumGaugeClass.ModbusRTUPlus
                Return New GaugeModbusRTUPlus(pGaugeConfig, CType(pData, GaugePLusData))
            Case DalnoLix.ShareModule.EnumGaugeClass.ModbusRTU
                Return New GaugeModbusRTU(pGaugeConfig, pData)
            Case Else
                Return New GaugeEnrafRadar(pGaugeConfig, pData)
        End Select
    End Function

    ''' <summary>
    ''' Finds or creates the tank's data row, builds the tank through getNewTank, binds the data
    ''' status ranges and registers the tank under its configuration GID.
    ''' </summary>
    Protected Function createTank(pBase As DalnoLix.Entity.Config_Tank) As SuccessFailResult(Of TankBase)
        If (pBase Is Nothing OrElse _TankDataList Is Nothing) Then
            MyHub.mBase.mDebugLog.writerDebug("生成罐时，传递了为Nothing的Row", "TankMonitorInit")
        End If

        Dim aData As TankData
        Try
            _RWLockDataTank.EnterReadLock()
            Try
                ' A tank without a stored data row gets an empty one from the access object; it is
                ' added to the shared list and later saved by init's saveTankData.
                If (Not _TankDataList.Any(Function(p) p.fTankGID = pBase.fGID)) Then
                    Using aDA As New TankDataDBAccess
                        aData = aDA.createTankEmptyData(pBase)
                    End Using
                    _TankDataList.Add(aData)
                Else
                    aData = _TankDataList.First(Function(p) p.fTankGID = pBase.fGID)
                    ' A level older than 10 minutes, or none at all, zeroes the volume flow. A
                    ' level from 08:00 seen at 08:15 is 15 minutes old and resets the flow; one
                    ' from 08:05 keeps it.
                    If (Not aData.fLevelTime.HasValue OrElse DateTime.Now.Subtract(aData.fLevelTime.Value).TotalMinutes > 10) Then
                        aData.fVolumeFlow = 0.0D
                    End If
                End If
            Finally
                _RWLockDataTank.ExitReadLock()
            End Try
        Catch ex As Exception
            MyHub.mBase.mDebugLog.writerError(Me, ex, "createTankEmptyData")
            Return SuccessFailResult(Of TankBase).createFailResult(ex)
        End Try

        Dim aTank = getNewTank(pBase, aData)
        aTank.init()

        '配置罐数据状态指示器的范围
        Dim aTankDataType = GetType(TankData)
        Dim aProps = aTankDataType.GetProperties()
        If (aProps.Length > 0) Then
            ' Unlike createGauge, only properties carrying ATStatusXValue are bound here, each to
            ' its named status field.
            For Each aProp As PropertyInfo In aProps
                If (aProp.IsDefined(GetType(DalnoLix.ShareModule.ATStatusXValueAttribute), True)) Then
                    Dim aAttribute = CType(Attribute.GetCustomAttribute(aProp, GetType(DalnoLix.ShareModule.ATStatusXValueAttribute)), DalnoLix.ShareModule.ATStatusXValueAttribute)

                    Dim aStatusXField = aTankDataType.GetField(aAttribute.mStatusXName)
                    If (Not aStatusXField Is Nothing) Then
                        Dim aStatus = CType(aStatusXField.GetValue(aData), DalnoLix.ShareModule.DataStatusManage)

                        aStatus.bindGlobal(MyHub.mBase.mGlobalProperty, MyHub.mBase.mSystemTimer, MyHub.mModuleMain.mUnitManager)

                        If (MyHub.mBase.mSNControler.lessProfessional) Then
                            aStatus.removeStatus(DalnoLix.Contracts.Base.EMDataStatus.outRange + DalnoLix.Contracts.Base.EMDataStatus.exceptionValue, False)
                            aData.autoChangeRowState()
                        Else
                            ' Range rows match on tank GID, the Tank object type and property
                            ' name.
                            Dim aRang = _RangeAndOverTimeList.Find(Function(p1) (p1.fObjectGID = pBase.fGID AndAlso p1.fObjectType = DalnoLix.Entity.EMObjectType.Tank AndAlso p1.fKey = aProp.Name))
                            If (Not aRang Is Nothing) Then
                                aStatus.bindDataFieldRangAndOvertime(aData, aProp, aRang)
                            End If
                        End If
                    End If
                End If
            Next
        End If

        Try
            _RWLockActiveTankObjectDict.EnterWriteLock()
            Try
                ' Dictionary.Add throws on a duplicate tank GID. The Catch logs it and returns
                ' a failed result, and the first tank stays.
                _ActiveTankObjectDict.Add(pBase.fGID, aTank)
                Return SuccessFailResult(Of TankBase).createSuccessResult(aTank)
            Finally
                _RWLockActiveTankObjectDict.ExitWriteLock()
            End Try
        Catch ex As Exception
            MyHub.mBase.mDebugLog.writerError(Me, ex, "TankList.Add")
            Return SuccessFailResult(Of TankBase).createFailResult(ex)
        End Try
    End Function
#End Region

#Region " 定时器 "
    ''' <summary>
    ''' Suspended ticks return without work, and a halted farm or base closes the timer. Otherwise
    ''' the server or client routine is started with BeginInvoke. The monitor guards only this
    ''' dispatch: the work runs on another thread after the lock is released, so a slow run can
    ''' overlap the next tick's call.
    ''' </summary>
    Private Sub _Timer_Elapsed(sender As Object, e As Timers.ElapsedEventArgs)
        If (mSuspend OrElse MyHub.mModuleMain.mSuspend) Then Return

        If (MyHub.mBase Is Nothing OrElse MyHub.mBase.mHalt OrElse mHalt) Then
            ' Close stops the timer for good; a halted farm never resumes ticking.
            _Timer.Close()
            Return
        End If

        If (Monitor.TryEnter(_runTimerLock, 1000)) Then
            Try
                ' Re-checked inside the lock, because halt or suspend may have been set during the
                ' wait of up to 1 second.
                If (mHalt OrElse mSuspend) Then Return

                If (MyHub.mBase.mLocalIsServer) Then
                    Call New Action(AddressOf actAsServer).BeginInvoke(Nothing, Nothing)
                Else
                    Call New Action(AddressOf actAsClient).BeginInvoke(Nothing, Nothing)
                End If
            Catch ex As Exception
                MyHub.mBase.mDebugLog.writeOftenError(Me, ex, "TankFarm.Timer", "TankFarm.Timer")
                If (Not mHalt AndAlso Not MyHub.mModuleMain.mEvent Is Nothing) Then
                    MyHub.mModuleMain.mEvent.raiseTMMessage(Me, EnumTankMonitor.EnumTMMessage.TimerError, ex.Message, EMMessageStatus.Alarm)
                End If
            Finally
                Monitor.Exit(_runTimerLock)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Each call is one tick. Tanks act and data saves are queued every mSaveTimer ticks: with a
    ''' 1-second timer and mSaveTimer 5, that is every 5 seconds. History is time-based: once the
    ''' full-history span has passed, a LongHistory save is queued and both timestamps reset, so the
    ''' short save does not also run that tick.
    ''' </summary>
    Private Sub actAsServer()
        If ((mHalt OrElse disposedValue) Or mSuspend) Then Return

        _SaveTimer += 1
        If (_SaveTimer >= MyHub.mModuleMain.mProperty.mSaveTimer) Then
            _SaveTimer = 0

            ' Returns when the dictionary is empty or stays locked past 3 seconds, which also
            ' skips that tick's history and heartbeat.
            Dim aTankDict = getTankObjectDict(True)
            If (aTankDict Is Nothing OrElse aTankDict.Count <= 0) Then Return

            Try
                For Each aTank In aTankDict.Values
                    If (Not aTank.mHalt) Then
                        aTank.act()
                    End If
                Next

                ' saveTankData gets Nothing and saveGaugeData gets False; both mean not forced.
                ThreadPool.QueueUserWorkItem(AddressOf saveTankData, Nothing)
                ThreadPool.QueueUserWorkItem(AddressOf saveGaugeData, False)
            Catch ex As Exception
                MyHub.mBase.mDebugLog.writeOftenError(Me, ex, "1", "TankFarm.runAsServer")
            End Try
        End If

        If (DateTime.Now.Subtract(_saveAllHistoryLastTime) >= MyHub.mModuleMain.mProperty.mSaveAllDataHistoryTimeSpan) Then
            _saveAllHistoryLastTime = DateTime.Now
            _saveActiveHistoryLastTime = DateTime.Now
            ThreadPool.QueueUserWorkItem(AddressOf saveHistoryData, EMHistorySaveType.LongHistory)
        ElseIf (DateTime.Now.Subtract(_saveActiveHistoryLastTime) >= MyHub.mModuleMain.mProperty.mSaveActiveDataHistoryTimeSpan) Then
            _saveActiveHistoryLastTime = DateTime.Now
            ThreadPool.QueueUserWorkItem(AddressOf saveHistoryData, EMHistorySaveType.ShortHistory_RangOutTankOff)
        End If

        ' Gauge history uses the active history span as its interval.
        If (DateTime.Now.Subtract(_saveGaugeHistoryLastTime) >= MyHub.mModuleMain.mProperty.mSaveActiveDataHistoryTimeSpan) Then
            _saveGaugeHistoryLastTime = DateTime.Now
            ThreadPool.QueueUserWorkItem(AddressOf saveGaugeHistory, Nothing)
        End If

        ' _refreshTimer starts at 100, so the first tick (101 > 10) raises a heartbeat at once;
        ' after that there is one heartbeat every 11 ticks.
        _refreshTimer += 1
        If (_refreshTimer > 10) Then
            _refreshTimer = 0
            If (Not mDisableHeartBeat) Then
                raiseEventHeartBeat()
            End If
        End If
    End Sub

    ''' <summary>
    ''' _TimerCount starts at 100, so the first tick reloads at once whenever mClientRefreshTimer is
    ''' 101 or less. After that it reloads every mClientRefreshTimer ticks; 3 ticks of 5 seconds is
    ''' 15 seconds.
    ''' </summary>
    Private Sub actAsClient()
        _TimerCount += 1
        If (_TimerCount >= MyHub.mModuleMain.mProperty.mClientRefreshTimer) Then
            _TimerCount = 0
            updateDataFromDB()
            raiseEventHeartBeat()
        End If
    End Sub
#End Region

#Region " 全局事件 "
    ''' <summary>
    ''' Suspend and Comeback only toggle mSuspend, which the timer handler checks; a halted farm
    ''' ignores both.
    ''' </summary>
    Private Sub _GlobalEvent_eGlobalEvent(sender As Object, e As GlobalEventArgs) Handles _GlobalEvent.eRestart
        If (mHalt) Then Return

        If (e.mEvent = EMRestart.Suspend) Then
            suspend()
        ElseIf (e.mEvent = EMRestart.Comeback) Then
            comeback()
        End If
    End Sub

    Private Sub _GlobalEvent_globalStatusChange(sender As Object, e As GlobalStatusChangedEventArgs) Handles _GlobalEvent.globalStatusChange
        If (mHalt) Then Return
    End Sub

    Public Function comeback() As Boolean
        mSuspend = False
        Return True
    End Function

    Public Function suspend() As Boolean
        mSuspend = True
        Return True
    End Function

    ''' <summary>
    ''' Setting True also halts the day collector and closes the timer; setting False does not
    ''' restart either.
    ''' </summary>
    Public Property mHalt As Boolean
        Get
            Return _Halt
        End Get
        Set(value As Boolean)
            _Halt = value
            If (_Halt) Then
                If (Not mTankDayCollect Is Nothing) Then
                    mTankDayCollect.mHalt = True
                End If
                If (Not _Timer Is Nothing) Then
                    _Timer.Close()
                End If
            End If
        End Set
    End Property

    Public Property mInitOK As Boolean
#End Region

#Region "成员"
    ''' <summary>
    ''' Created in init after the first data save, started in start and disposed in Dispose.
    ''' </summary>
    Public mTankDayCollect As TankDayCollect

    Public mTankGroup As TankGroup
    ''' <summary>
    ''' Holds all tank configurations, active or not, in loadByOrder order; refreshConfig replaces
    ''' it.
    ''' </summary>
    Protected _TankConfigList As List(Of DalnoLix.Entity.Config_Tank)
    ''' <summary>
    ''' Every list lock allows recursion, so a method already holding a lock may call another that
    ''' takes the same lock.
    ''' </summary>
    Private _RWLockTankConfigList As New ReaderWriterLockSlim(LockRecursionPolicy.SupportsRecursion)

    Protected _TankDataList As List(Of TankData)
    Private _RWLockDataTank As New ReaderWriterLockSlim(LockRecursionPolicy.SupportsRecursion)
    ''' <summary>
    ''' Keyed by tank configuration GID, holding only active tanks built in createTank.
    ''' </summary>
    Protected _ActiveTankObjectDict As Dictionary(Of Guid, TankBase)
    Protected _RWLockActiveTankObjectDict As New ReaderWriterLockSlim(LockRecursionPolicy.SupportsRecursion)

    '仪表
    Protected _GaugeConfigList As List(Of TM_Gauge_Config)
    Protected _RWLockGaugeConfig As New ReaderWriterLockSlim(LockRecursionPolicy.SupportsRecursion)

    ''' <summary>
    ''' One row per gauge, merged from three tables; a row may exist for a gauge that has no object
    ''' in _GaugeList.
    ''' </summary>
    Protected _GaugeDataList As List(Of GaugeData)
    Protected _RWLockDataGauge As New ReaderWriterLockSlim(LockRecursionPolicy.SupportsRecursion)

    ''' <summary>
    ''' Keyed by gauge mGID, holding server gauges from createGauge and client gauges from
    ''' createClientGauge.
    ''' </summary>
    Protected _GaugeList As Dictionary(Of Guid, GaugeBase)
    Protected _RWLockGaugeList As New ReaderWriterLockSlim(LockRecursionPolicy.SupportsRecursion)

    'History
    Private _saveHistoryDataLock As New AutoResetEvent(True)
    Private _saveShortHistoryDataLock As New AutoResetEvent(True)
    Private _GaugeHistoryList As List(Of GaugeDataHistory) '保存在内存中的临时历史数据
    Private _RWLockGaugeHistory As New ReaderWriterLockSlim()
    ''' <summary>
    ''' Tick counter for actAsServer, compared with mSaveTimer and reset to 0.
    ''' </summary>
    Public _SaveTimer As Integer = 0

    '事件的最新时间
    Private _saveActiveHistoryLastTime As DateTime = DateTime.Now
    ''' <summary>
    ''' These start at construction time, so the first history saves wait one full span after the
    ''' farm is created.
    ''' </summary>
    Private _saveAllHistoryLastTime As DateTime = DateTime.Now
    Private _saveGaugeHistoryLastTime As DateTime = DateTime.Now
    Private _saveAllShortHistoryLastTime As DateTime = DateTime.Now

    ''' <summary>
    ''' Range and overtime rows for both tanks and gauges, loaded by loadFromDB.
    ''' </summary>
    Private _RangeAndOverTimeList As DBList(Of DalnoLix.Entity.ETRangConfig)

    Protected _Timer As Timers.Timer

    Private disposedValue As Boolean = False        ' 检测冗余的调用

    Private _Halt As Boolean
    Public mDataChange As Boolean = False

    Private _TimerCount As Integer = 100
    ''' <summary>
    ''' Guards only the dispatch in _Timer_Elapsed.
    ''' </summary>
    Private _runTimerLock As New Object

    Private _refreshTimer As Integer = 100

    ''' <summary>
    ''' Set by suspend, cleared by comeback and set again in Dispose; ticks return early while it is
    ''' True.
    ''' </summary>
    Public mSuspend As Boolean = False
#End Region
End Class
