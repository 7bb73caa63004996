' Connects a tank to the events and gauge readings around it, and watches for abnormal changes
' while it runs. bindEvent and breakEvent attach and detach handlers on the tank's config, its
' data, the shared alert and product managers and the global properties. Those handlers reload
' product data or recompute tank state. Gauge readings arrive through Gauge_valueReceived or the
' handler dictionary built by searchTankFromGaugeHandler, then pass through receiveValueCallCenter
' to a thread-pool call that raises a tank-changed event. statusMonitor checks the configured run
' state against flow and a still-state snapshot, and it can raise alerts or switch the tank to
' still. The snapshot is shared by statusMonitor, resetStillBaseValue and checkStillMonitor under
' _LockStillData.
Imports Lorvinix.ShareModuleV200
Imports DalnoLix.ShareModuleV201
Imports Lorvinix.DBProxy.DBArmor
Imports Lorvinix.DBProxy
Imports System.Drawing
Imports Lorvinix.DBProxy.Linq
Imports DalnoLix.BusinessV200
Imports DalnoLix.Entity
Imports System.Threading
Partial Public Class TankBase
    Implements DalnoLix.HostSide.ITankInfoHostView, DalnoLix.Entity.IGaugeDataReceiver, IDisposable

    ''' <summary>
    ''' Runs on a thread-pool thread queued by receiveValueCallCenter, so every exception is caught
    ''' and logged here instead of escaping the pool thread. It returns at once while mHalt is set.
    ''' </summary>
    Public Sub raiseTankReceiveDataEventCallBack(pValue As Object)
        If mHalt Then Exit Sub

        Try
            Dim lEventArgs As EnumTankChanged
            ' A boxed EnumTankChanged passes through unchanged. A gauge value type is mapped to
            ' its ready flag, and all three flow kinds collapse to IsFlowReady. Any other value
            ' type or object raises nothing.
            If TypeOf pValue Is EnumTankChanged Then
                lEventArgs = CInt(pValue)
            ElseIf TypeOf pValue Is DalnoLix.ShareModule.EnumGaugeValueType Then
                Select Case pValue
                    Case DalnoLix.ShareModule.EnumGaugeValueType.Level
                        lEventArgs = EnumTankChanged.IsLevelReady
                    Case DalnoLix.ShareModule.EnumGaugeValueType.Temperature
                        lEventArgs = EnumTankChanged.IsTemperatureReady
                    Case DalnoLix.ShareModule.EnumGaugeValueType.Pressure
                        lEventArgs = EnumTankChanged.IsPressureReady
                    Case DalnoLix.ShareModule.EnumGaugeValueType.FlowSp, DalnoLix.ShareModule.EnumGaugeValueType.FlowBk, DalnoLix.ShareModule.EnumGaugeValueType.FlowOz
                        lEventArgs = EnumTankChanged.IsFlowReady
                    Case Else
                        Exit Sub
                End Select
            Else
                Exit Sub
            End If
            raiseReceiveDataEvent(lEventArgs)

        Catch ex As Exception
            ' Logging happens only when the hub base and its debug log exist, so a missing log
            ' does not throw a second exception from inside the catch block.
            If MyHub.mBase IsNot Nothing AndAlso MyHub.mBase.mDebugLog IsNot Nothing Then
                MyHub.mBase.mDebugLog.writeOftenError(Me, ex, "", "TankBase.raiseTankReceiveDataEventCallBack")
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Tells subscribers the config object changed, passing this tank both as sender and as the
    ''' object carried in the event arguments.
    ''' </summary>
    Public Sub raiseConfigChangeEvent()
        If eConfigChangedEvent Is Nothing Then Exit Sub
        RaiseEvent eConfigChanged(Me, New TankBaseChangedEventArgs(EnumTankBaseChanged.IsConfigObject, Me))
    End Sub

    ''' <summary>
    ''' Subscribes this tank to its config (and to the nested extend and mix-density objects when
    ''' present), the shared alert and product managers, the density status, the data buffer and the
    ''' global properties. Each handler added here must be removed in breakEvent with the same
    ''' target, because a shared publisher otherwise keeps a reference to this tank and keeps
    ''' calling it.
    ''' </summary>
    Private Sub bindEvent()
        If mConfig IsNot Nothing Then
            AddHandler mConfig.eValueChanged, AddressOf configValueChanged
            If mConfig.mInnerExtend IsNot Nothing Then
                AddHandler mConfig.mInnerExtend.eValueChanged, AddressOf configExtendValueChanged
                If mConfig.mInnerExtend.mMixDensity IsNot Nothing Then
                    AddHandler mConfig.mInnerExtend.mMixDensity.eValueChanged, AddressOf configMixDensityValueChanged
                End If
            End If
        End If

        If MyHub.mModuleMain.mAlert IsNot Nothing Then
            AddHandler MyHub.mModuleMain.mAlert.eNewAlert, AddressOf alert_eNewAlert
            AddHandler MyHub.mModuleMain.mAlert.eRemoveAlert, AddressOf alert_eRemoveAlert
            AddHandler MyHub.mModuleMain.mAlert.eUpdateAlert, AddressOf alert_eUpdateAlert
        End If
        If MyHub.mModuleMain.mProductManager IsNot Nothing Then
            AddHandler MyHub.mModuleMain.mProductManager.eChanged, AddressOf productChanged
        End If

        If mData IsNot Nothing Then
            AddHandler mData.fMeasureDensityStatusX.eStatusChanged, AddressOf measureDensityChanged
        End If

        If _Data IsNot Nothing Then
            AddHandler _Data.eValueChanged, AddressOf dataValueChanged
        End If
        If MyHub.mBase.mGlobalProperty IsNot Nothing Then
            AddHandler MyHub.mBase.mGlobalProperty.eGlobalPropertyChanged, AddressOf globalPropertyChanged
        End If
    End Sub

    ''' <summary>
    ''' 全局属性变化，油罐功能区状态需要重新刷新
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub globalPropertyChanged(sender As Object, e As EventArgs)
        Call updateProperty()
        Call act()
    End Sub
    ''' <summary>
    ''' 要重新计算作业罐的密度等数据，依赖数据缓冲表
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub dataValueChanged(sender As Object, e As Lorvinix.DBProxy.ValueChangedEventArgs)
        ' Every buffer change is handed to handleDataChanged, whatever field changed, because the
        ' event arguments are not inspected.
        handleDataChanged()
    End Sub

    ''' <summary>
    ''' Mirrors bindEvent and also detaches flowChanged from the flow calculator. Removing a handler
    ''' that was never added does nothing in Visual Basic, so the null checks only guard against
    ''' publishers that do not exist.
    ''' </summary>
    Private Sub breakEvent()
        If mConfig IsNot Nothing Then
            RemoveHandler mConfig.eValueChanged, AddressOf configValueChanged
            If mConfig.mInnerExtend IsNot Nothing Then
                RemoveHandler mConfig.mInnerExtend.eValueChanged, AddressOf configExtendValueChanged
                If mConfig.mInnerExtend.mMixDensity IsNot Nothing Then
                    RemoveHandler mConfig.mInnerExtend.mMixDensity.eValueChanged, AddressOf configMixDensityValueChanged
                End If
            End If
        End If

        If _FlowCalculator IsNot Nothing Then
            RemoveHandler _FlowCalculator.eChanged, AddressOf flowChanged
        End If


        If MyHub.mModuleMain.mAlert IsNot Nothing Then
            RemoveHandler MyHub.mModuleMain.mAlert.eNewAlert, AddressOf alert_eNewAlert
            RemoveHandler MyHub.mModuleMain.mAlert.eRemoveAlert, AddressOf alert_eRemoveAlert
            RemoveHandler MyHub.mModuleMain.mAlert.eUpdateAlert, AddressOf alert_eUpdateAlert
        End If

        If MyHub.mModuleMain.mProductManager IsNot Nothing Then
            RemoveHandler MyHub.mModuleMain.mProductManager.eChanged, AddressOf productChanged
        End If

        If mData IsNot Nothing Then
            If mData.fMeasureDensityStatusX IsNot Nothing Then
                RemoveHandler mData.fMeasureDensityStatusX.eStatusChanged, AddressOf measureDensityChanged
            End If
        End If

        If _Data IsNot Nothing Then
            RemoveHandler _Data.eValueChanged, AddressOf dataValueChanged
        End If

        If MyHub.mBase.mGlobalProperty IsNot Nothing Then
            RemoveHandler MyHub.mBase.mGlobalProperty.eGlobalPropertyChanged, AddressOf globalPropertyChanged
        End If
    End Sub

    Public Event eProductChanged As EventHandler

    Private Sub productChanged(sender As Object, e As EventArgs)
        ' Product changes are ignored after disposal and when no sender is given. Otherwise the
        ' tank reloads its product and calculator before raising eProductChanged, so listeners
        ' read the refreshed values.
        If disposedValue Then Exit Sub
        If sender Is Nothing Then Exit Sub

        refreshProduct(True)

        If eProductChangedEvent Is Nothing Then Exit Sub
        RaiseEvent eProductChanged(Me, EventArgs.Empty)
    End Sub
    ''' <summary>
    ''' Looks up the product by name and writes its GID into the config inside a beginEdit/endEdit
    ''' pair. It then saves all tank configs, reloads the product data and notifies listeners. The
    ''' name is expected to match a product known to the product manager.
    ''' </summary>
    Public Sub setProductName(pProductName As String)

        Dim lProduct As DalnoLix.Entity.ProductEntity = MyHub.mModuleMain.mProductManager.getProductByName(pProductName)
        mConfig.beginEdit()
        mConfig.fProductGID = lProduct.fProductGID
        mConfig.endEdit(True)

        ' The save happens before refreshProduct, so the stored config already holds the new GID
        ' when listeners react.
        MyHub.mModuleMain.mTankFarm.saveTankConfig(False)

        refreshProduct(True)

        If eProductChangedEvent Is Nothing Then Exit Sub
        RaiseEvent eProductChanged(Me, EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' Copies product attributes into the live data and the cached fields. An empty GID, or a GID
    ''' the manager returns nothing for, leaves the tank with default values of unknown class. When
    ''' pChangeProductCalculator is True, the calculator is also switched under a read lock.
    ''' </summary>
    Public Sub refreshProduct(pChangeProductCalculator As Boolean)
        Try
            If mConfig.fProductGID = Guid.Empty Then
                _Product = Nothing
            Else
                _Product = MyHub.mModuleMain.mProductManager.getProductByGID(mConfig.fProductGID)
            End If
            If _Product IsNot Nothing Then
                mData.fProductName = _Product.GoodsID
                mData.fProductIndex = _Product.fProductIndex
                _ProductClass = mProduct.GoodsType
                _liqVolRatio = mProduct.fLiqVolRatio
                _tr = Convert.ToDouble(mProduct.fTR)
                ' fShowColor is parsed as a hexadecimal ARGB integer. For example, "FF00FF00"
                ' parses to -16711936, which FromArgb reads as opaque green.
                mProductBarColor = Color.FromArgb(Convert.ToInt32(mProduct.fShowColor, 16))
                _productConfigColor = mProductBarColor
            Else
                ' These are the fallback values used when there is no product; the configured bar
                ' colour is set to the default colour as well.
                mData.fProductName = String.Empty
                mData.fProductIndex = 0
                _ProductClass = DalnoLix.ShareModule.EnumProductClass.UnknowClass
                _liqVolRatio = 0
                _tr = 0.00036
                mProductBarColor = sDefaultProductBarColor
                _productConfigColor = mProductBarColor
            End If

            ' TryEnterReadLock waits at most 2000 ms. If the lock is not obtained in that time,
            ' the calculator is not switched on this call and no error is raised.
            If pChangeProductCalculator _
                AndAlso mCalculator IsNot Nothing _
                AndAlso mRWLockCalculator IsNot Nothing _
                AndAlso mRWLockCalculator.TryEnterReadLock(2000) Then
                Try
                    mCalculator.changeProductCalculator()
                Finally
                    mRWLockCalculator.ExitReadLock()
                End Try
            End If
        Catch ex As ApplicationException
            MyHub.mBase.mDebugLog.writerDebug("TankBase.readBaseData", "mRWLockProduct")
            mData.fProductIndex = 0
            _ProductClass = 0
        End Try
    End Sub
    ''' <summary>
    ''' Reports the run state held in the live data. statusMonitor does not read this property; it
    ''' works from the configured mConfig.fRunStateSet instead.
    ''' </summary>
    Public ReadOnly Property mRunState As DalnoLix.ShareModule.EnumTankWorkState
        Get
            Return mData.fRunState
        End Get
    End Property

    ''' <summary>
    ''' The lock is created on first access and reused afterwards; statusMonitor uses it to guard
    ''' loading of the still-monitor field list.
    ''' </summary>
    Private ReadOnly Property mRWLockStillMonitor As ReaderWriterLockSlim
        Get
            If _RWLockStillMonitor Is Nothing Then
                _RWLockStillMonitor = New ReaderWriterLockSlim
            End If
            Return _RWLockStillMonitor
        End Get
    End Property

    ''' <summary>
    ''' 静态监测（包括液位数据）
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub statusMonitor()

        ' Leaving the still state discards the baseline snapshot and its field list. The next time
        ' the tank is set to still, a fresh baseline is taken and the field list is reloaded from
        ' the database.
        If mConfig.fRunStateSet <> DalnoLix.ShareModule.EnumTankWorkState.still Then
            SyncLock _LockStillData
                If _StillData IsNot Nothing Then
                    _StillData = Nothing
                    If _StillMonitorFieldConfigList IsNot Nothing Then
                        If _StillMonitorFieldConfigList.Count > 0 Then
                            _StillMonitorFieldConfigList.Clear()
                        End If
                        _StillMonitorFieldConfigList = Nothing
                    End If
                End If
            End SyncLock
        End If

        ' Minutes without flow are measured before the branches below can clear the timer. CInt
        ' rounds to the nearest whole minute with halves going to even, so 14.5 minutes counts as
        ' 14 and 15.6 counts as 16.
        Dim lNoFlowMinutes As Integer
        If Not _lastFlowMonitorTime.HasValue Then
            lNoFlowMinutes = 0
        Else
            lNoFlowMinutes = CInt(Date.Now.Subtract(_lastFlowMonitorTime.Value).TotalMinutes)
        End If
        ' The no-flow timer is cleared in the auto and still states. A later switch to input or
        ' output therefore starts timing from that moment, rather than counting time spent in
        ' other states.
        If mConfig.fRunStateSet = DalnoLix.ShareModule.EnumTankWorkState.auto Then
            If _lastFlowMonitorTime.HasValue Then
                _lastFlowMonitorTime = Nothing
            End If
        ElseIf mConfig.fRunStateSet = DalnoLix.ShareModule.EnumTankWorkState.still Then
            If _lastFlowMonitorTime.HasValue Then
                _lastFlowMonitorTime = Nothing
            End If
            If mConfig.mEnableStillMonitor Then
                SyncLock _LockStillData
                    ' The first pass in the still state only captures the baseline and returns;
                    ' comparison against it starts on the following call.
                    If _StillData Is Nothing Then
                        _StillData = mData.Clone
                        Exit Sub
                    End If
                End SyncLock

                ' Only one caller at a time can hold the upgradeable read lock. That caller checks
                ' whether the field list is loaded and, if not, upgrades to a write lock for the
                ' database read. The comparison then runs while the list is held steady.
                mRWLockStillMonitor.EnterUpgradeableReadLock()
                Try
                    If _StillMonitorFieldConfigList Is Nothing Then
                        mRWLockStillMonitor.EnterWriteLock()
                        Try
                            Using lPr As New TankStillMonitorConfigDBAccess
                                _StillMonitorFieldConfigList = lPr.getListByTankGID(mGID)
                            End Using
                        Finally
                            mRWLockStillMonitor.ExitWriteLock()
                        End Try
                    End If

                    checkStillMonitor()
                Finally
                    mRWLockStillMonitor.ExitUpgradeableReadLock()
                End Try
            End If
        ElseIf mConfig.fRunStateSet = DalnoLix.ShareModule.EnumTankWorkState.input Then
            ' Timing runs only when a no-flow alert or an automatic switch to still is enabled.
            ' The first call starts the clock, and any call that sees flow restarts it. Otherwise
            ' the elapsed minutes are compared with the limits. For example, with a 15-minute
            ' limit and 16 minutes elapsed, addTankMonitorAlert is called, and it is called again
            ' on each later call while flow stays absent.
            If mConfig.mEnableFlowMonitorForIn OrElse mConfig.inAutoChangeToStillWhenLongTimeNoFlow Then
                If Not _lastFlowMonitorTime.HasValue Then
                    _lastFlowMonitorTime = Date.Now
                ElseIf mHasFlow Then
                    _lastFlowMonitorTime = Date.Now
                Else
                    '无流速监测或无流速报警
                    If mConfig.mEnableFlowMonitorForIn AndAlso lNoFlowMinutes > mConfig.mNoFlowMinuteForIn Then
                        addTankMonitorAlert("", "作业罐无流速异常报警", $"罐{mTankName}无流速已超过设定限值{mConfig.mNoFlowMinuteForIn}分钟,无流速总时间为{lNoFlowMinutes}分钟", lNoFlowMinutes.ToString, DalnoLix.Contracts.Base.EnumAlertType.NoFlow, _noFlowTimeoutAlertClassGID)
                    End If

                    '无流速自动更改为静止状态
                    If mConfig.inAutoChangeToStillWhenLongTimeNoFlow AndAlso lNoFlowMinutes > mConfig.noFlowMinuteForInAutoChangeToStill Then
                        setRunState(DalnoLix.ShareModule.EnumTankWorkState.still, True)
                    End If
                End If
            End If
        ElseIf mConfig.fRunStateSet = DalnoLix.ShareModule.EnumTankWorkState.output Then
            ' The output state mirrors the input state, using the out-direction enable flags and
            ' minute limits.
            If mConfig.mEnableFlowMonitorForOut OrElse mConfig.outAutoChangeToStillWhenLongTimeNoFlow Then
                If Not _lastFlowMonitorTime.HasValue Then
                    _lastFlowMonitorTime = Date.Now
                ElseIf mHasFlow Then
                    _lastFlowMonitorTime = Date.Now
                Else
                    If mConfig.mEnableFlowMonitorForOut AndAlso lNoFlowMinutes > mConfig.mNoFlowMinuteForOut Then
                        addTankMonitorAlert("", "作业罐无流速异常报警", $"罐{mTankName}无流速已超过设定限值{mConfig.mNoFlowMinuteForOut}分钟,无流速总时间为{lNoFlowMinutes}分钟", lNoFlowMinutes.ToString, DalnoLix.Contracts.Base.EnumAlertType.NoFlow, _noFlowTimeoutAlertClassGID)
                    End If

                    '无流速自动更改为静止状态
                    If mConfig.outAutoChangeToStillWhenLongTimeNoFlow AndAlso lNoFlowMinutes > mConfig.noFlowMinuteForOutAutoChangeToStill Then
                        setRunState(DalnoLix.ShareModule.EnumTankWorkState.still, True)
                    End If
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Replaces the baseline with a copy of the current data, making the present values the new
    ''' still reference. This works only when the saved config is in the still state with still
    ''' monitoring enabled; otherwise a message box explains why nothing changed.
    ''' </summary>
    Public Sub resetStillBaseValue()
        If mConfig.fRunStateSet = DalnoLix.ShareModule.EnumTankWorkState.still AndAlso mConfig.mEnableStillMonitor Then
            SyncLock _LockStillData
                If _StillData IsNot Nothing Then
                    _StillData = Nothing
                End If
                _StillData = mData.Clone
            End SyncLock
        Else
            MsgBox("当前状态未设置为静止状态或未启用静态监测或设置但未保存，不能重置基准值", , MyHub.mBase.appTitle)
        End If
    End Sub
    ''' <summary>
    ''' Compares each configured field of the live data with the baseline and raises a still-change
    ''' alert when the absolute difference exceeds that field's wave value. Fields with no value in
    ''' either snapshot are skipped. For example, with a wave value of 5 and a baseline of 1000, a
    ''' current value of 1006 gives 6 &gt; 5 and an alert, while 1004 gives none. A difference
    ''' exactly equal to the wave value also raises nothing.
    ''' </summary>
    Private Sub checkStillMonitor()

        If _StillMonitorFieldConfigList Is Nothing OrElse _StillMonitorFieldConfigList.Count = 0 Then Exit Sub

        ' The baseline is read under _LockStillData because statusMonitor and resetStillBaseValue
        ' can replace or clear it from other callers.
        SyncLock _LockStillData
            For Each lConfig As TankStillMonitorConfig In _StillMonitorFieldConfigList
                Dim lValue As Double? = mData.getData(lConfig.fDataField)
                Dim lStillValue As Double? = _StillData.getData(lConfig.fDataField)
                If lValue.HasValue AndAlso lStillValue.HasValue Then
                    If Math.Abs(lValue.Value - lStillValue.Value) > lConfig.fWaveValue Then
                        addTankMonitorAlert(lConfig.fDataField, "静态罐异动报警", $"{lConfig.fDataFieldText}的值变化已超过合理波动值{lConfig.fWaveValue},原值为{lStillValue},新值为{lValue}", lValue.ToString, DalnoLix.Contracts.Base.EnumAlertType.TankStillChanged, _stillChangedAlertClassGID)
                    End If
                End If
            Next
        End SyncLock

    End Sub

    ''' <summary>
    ''' Forwards the alert to the shared alert manager, adding this tank's GID and name so the alert
    ''' is tied to the tank.
    ''' </summary>
    Public Sub addTankMonitorAlert(pAlertEntity As String, pAlertSubject As String, pAlertContent As String, pAlertValue As String, pAlertType As DalnoLix.Contracts.Base.EnumAlertType, pClassGID As Guid)
        MyHub.mModuleMain.mAlert.addTankMonitorAlert(mGID, pAlertEntity, pAlertSubject, pAlertContent, pAlertValue, pAlertType, mTankName, pClassGID)
    End Sub


    ''' <summary>
    ''' Rebuilds the handler dictionary from scratch by reflection over this assembly. Each class
    ''' derived from TankFromGaugeBase that carries TankFromGaugeAttribute gets one new instance per
    ''' attribute. Each instance is constructed with this tank as its only argument.
    ''' </summary>
    Private Sub searchTankFromGaugeHandler()
        Dim lAsm As Reflection.Assembly = Reflection.Assembly.GetExecutingAssembly
        _TankFromGaugeHandlerDict = New Dictionary(Of TankFromGaugeAttribute, TankFromGaugeBase)

        Dim lCompare As New TankFromGaugeCompare

        For Each lType As Type In lAsm.GetTypes
            If lType.IsClass = True AndAlso lType.IsSubclassOf(GetType(TankFromGaugeBase)) = True _
                AndAlso lType.IsDefined(GetType(TankFromGaugeAttribute), True) Then
                Try
                    Dim lProtocolAtts As Reflection.MemberInfo = lType
                    Dim lProtocolAttArr() As Attribute = Attribute.GetCustomAttributes(lProtocolAtts, GetType(TankFromGaugeAttribute), True)

                    If lProtocolAttArr Is Nothing OrElse lProtocolAttArr.Count() = 0 Then
                        Exit For
                    End If

                    For Each lAtt As TankFromGaugeAttribute In lProtocolAttArr
                        Dim lHandlerObj As Object = Activator.CreateInstance(lType, New Object() {Me})

                        Dim lHandler As TankFromGaugeBase = TryCast(lHandlerObj, TankFromGaugeBase)
                        Dim lPairValue As New KeyValuePair(Of TankFromGaugeAttribute, TankFromGaugeBase)(lAtt, lHandler)

                        ' Pairs that TankFromGaugeCompare already finds in the dictionary are
                        ' skipped, so a duplicate attribute and handler combination is registered
                        ' only once.
                        If _TankFromGaugeHandlerDict.Contains(lPairValue, lCompare) = False Then
                            _TankFromGaugeHandlerDict.Add(lAtt, lHandler)
                        End If

                    Next
                Catch ex1 As Exception
                    MyHub.mBase.mDebugLog.writerError(Me, ex1, "搜寻协议解析类")
                End Try
            End If
        Next
    End Sub

    ''' <summary>
    ''' Sends a gauge reading to each handler whose attribute shares at least one protocol bit and
    ''' one gauge-duty bit with the sending gauge, and names the same value type. For example,
    ''' attribute protocol flags 6 and gauge protocol 2 give 6 And 2 = 2, which is a match. A
    ''' handler that returns True triggers receiveValueCallCenter, so several matching handlers can
    ''' notify more than once for a single reading.
    ''' </summary>
    Private Sub receiveValueExtend(sender As GaugeBase, e As GaugeValueReceivedEventArgs)
        If _TankFromGaugeHandlerDict IsNot Nothing AndAlso _TankFromGaugeHandlerDict.Count > 0 Then
            Try
                For Each lPair As KeyValuePair(Of TankFromGaugeAttribute, TankFromGaugeBase) In _TankFromGaugeHandlerDict

                    If (lPair.Key.mProtocolType And sender.mContextProtocol.mProtocolType) > 0 AndAlso (lPair.Key.mRequiredGaugeDuty And sender.mConfig.fGaugeDuty) > 0 _
                        AndAlso lPair.Key.mRequiredGaugeValueType = e.mGaugeValueType Then
                        Dim lHandler As TankFromGaugeBase = lPair.Value
                        ' Each handler has its own try block, so one failing handler does not stop
                        ' the remaining handlers from running.
                        Try
                            If lHandler.receiveValue(sender, e) = True Then
                                receiveValueCallCenter(e)
                            End If
                        Catch ex1 As Exception
                            MyHub.mBase.mDebugLog.writeOftenError(lHandler, ex1, "协议解析类执行出错", "TankBaseWithGauge.receiveValueExtend")
                        End Try
                    End If
                Next
            Catch ex As Exception
                MyHub.mBase.mDebugLog.writeOftenError(Me, ex, "协议解析类执行出错", "TankBaseWithGauge.receiveValueExtend")
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Manual entries ignore protocol and duty and match on value type only. The first handler
    ''' whose result is not resultDoNothing decides the answer; if none does, the do-nothing result
    ''' is returned.
    ''' </summary>
    Public Function receiveManualValue(e As GaugeValueReceivedEventArgs) As SuccessFailResult Implements DalnoLix.Entity.IGaugeDataReceiver.receiveManualValue
        If _TankFromGaugeHandlerDict IsNot Nothing AndAlso _TankFromGaugeHandlerDict.Count > 0 Then
            For Each lPair As KeyValuePair(Of TankFromGaugeAttribute, TankFromGaugeBase) In _TankFromGaugeHandlerDict

                If lPair.Key.mRequiredGaugeValueType = e.mGaugeValueType Then
                    Dim lHandler As TankFromGaugeBase = lPair.Value
                    Try
                        Dim lResult As SuccessFailResult = lHandler.receiveManualValue(e)
                        If lResult.mResult <> EMSuccessFail.resultDoNothing Then
                            Return lResult.getSelf
                        End If
                    Catch ex1 As Exception
                        MyHub.mBase.mDebugLog.writeOftenError(lHandler, ex1, "协议解析类执行出错", "TankBaseWithGauge.receiveValueExtend")
                    End Try
                End If
            Next
        End If
        Return SuccessFailResult.mDoNothingResult
    End Function

    ''' <summary>
    ''' Raises the tank-changed event on a thread-pool thread, passing the value type as the state
    ''' object. It then runs act synchronously on the caller's thread and returns success whenever
    ''' act completes.
    ''' </summary>
    Public Function receiveValueCallCenter(e As GaugeValueReceivedEventArgs) As SuccessFailResult Implements DalnoLix.Entity.IGaugeDataReceiver.receiveValue
        Call Threading.ThreadPool.QueueUserWorkItem(AddressOf raiseTankReceiveDataEventCallBack, e.mGaugeValueType)
        Call act()

        Return SuccessFailResult.mSuccessResult
    End Function

    ''' <summary>
    ''' Uses the same matching as receiveValueExtend but forwards value-status changes, and no
    ''' handler result is used.
    ''' </summary>
    Private Sub receiveValueStatusExtend(sender As GaugeBase, e As GaugeValueStatusChangedEventArgs)
        If _TankFromGaugeHandlerDict IsNot Nothing AndAlso _TankFromGaugeHandlerDict.Count > 0 Then
            Try
                For Each lPair As KeyValuePair(Of TankFromGaugeAttribute, TankFromGaugeBase) In _TankFromGaugeHandlerDict
                    If (lPair.Key.mProtocolType And sender.mContextProtocol.mProtocolType) > 0 AndAlso (lPair.Key.mRequiredGaugeDuty And sender.mConfig.fGaugeDuty) > 0 _
                        AndAlso lPair.Key.mRequiredGaugeValueType = e.mGaugeValueType Then
                        Dim lHandler As TankFromGaugeBase = lPair.Value
                        Try
                            lHandler.receiveValueStatus(sender, e)
                        Catch ex1 As Exception
                            MyHub.mBase.mDebugLog.writeOftenError(lHandler, ex1, "协议解析类执行出错", "TankBaseWithGauge.receiveValueStatusExtend")
                        End Try
                    End If
                Next
            Catch ex As Exception
                MyHub.mBase.mDebugLog.writeOftenError(Me, ex, "协议解析类执行出错", "TankBaseWithGauge.receiveValueStatusExtend")
            End Try
        End If
    End Sub


    ''' <summary>
    ''' Counts the first readings up to 8. From the fifth reading on, a flow calculator is created
    ''' and initialised if none exists yet. The counter stops at 8 and grows no further.
    ''' </summary>
    Protected Sub Gauge_valueReceived(sender As GaugeBase, e As GaugeValueReceivedEventArgs)

        If _ReceiveNewData < 8 Then
            _ReceiveNewData += 1

            If _ReceiveNewData >= 5 Then
                If mFlowCalculator Is Nothing Then
                    mFlowCalculator = New FlowCalculator(Me)
                    mFlowCalculator.init()
                End If
            End If
        End If

        ' Changes to mData are grouped between beginEdit and endEdit. endEdit sits in Finally, so
        ' the edit is closed even when valueReceived throws. Only an ApplicationException is
        ' logged; any other exception propagates after the edit is closed.
        mData.beginEdit()
        Try
            valueReceived(sender, e)
        Catch ex As ApplicationException
            MyHub.mBase.mDebugLog.writeOftenError(Me, ex, "TankBase.Gauge_valueReceived", "TankBase.Gauge_valueReceived")
        Finally
            mData.endEdit(True)
        End Try
    End Sub
End Class
