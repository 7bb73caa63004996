' Keeps a tank's gauges and exposes them as sorted snapshots, single picks and yes/no checks, and
' also handles tank setup, properties and saving. Every gauge query takes the read side of
' mRWLockGaugeList, copies what it needs, releases the lock and returns the copy. Callers can
' therefore use the result while other threads change the gauge list. init and refreshContext both
' call updateProperty and then createCalculator, so the calculator is always rebuilt after config,
' global settings and product have been read again. save writes the tank config and then the tank
' data, and passes each step on to every gauge.
Imports Lorvinix.DBProxy.DBArmor
Imports Lorvinix.ShareModuleV200
Imports Newtonsoft.Json
Imports DalnoLix.Entity
Imports DalnoLix.ShareModuleV201


Partial Public Class TankBase
    Implements HostSide.ITankInfoHostView, IGaugeDataReceiver, IDisposable

    ''' <summary>
    ''' Returns a new list of all gauges sorted by mAddress, built under the read lock. Returns
    ''' Nothing when the lock has not been created, so callers must check for Nothing before using
    ''' the result.
    ''' </summary>
    Public Function getGaugeList() As List(Of GaugeBase)
        If mRWLockGaugeList Is Nothing Then Return Nothing
        mRWLockGaugeList.EnterReadLock()
        Try
            Return mGaugeList.Values.OrderBy(Function(p) p.mAddress).ToList()
        Finally
            mRWLockGaugeList.ExitReadLock()
        End Try
    End Function

    ''' <summary>
    ''' Same sorted snapshot as getGaugeList, but drops gauges whose mHide flag is set.
    ''' </summary>
    Public Function getNotHideGaugeList() As List(Of GaugeBase)
        If mRWLockGaugeList Is Nothing Then Return Nothing
        mRWLockGaugeList.EnterReadLock()
        Try
            Return mGaugeList.Values.Where(Function(p) Not p.mHide).OrderBy(Function(p) p.mAddress).ToList()
        Finally
            mRWLockGaugeList.ExitReadLock()
        End Try
    End Function

    ''' <summary>
    ''' Returns only the CIUItem and MBAItem gauges, sorted by address. The result is an empty list
    ''' when there are none, and Nothing only when there is no lock.
    ''' </summary>
    Public Function getEnrafGaugeList() As List(Of GaugeBase)
        If mRWLockGaugeList Is Nothing Then Return Nothing
        mRWLockGaugeList.EnterReadLock()
        Try
            Dim result As New List(Of GaugeBase)
            For Each gauge In mGaugeList.Values.OrderBy(Function(p) p.mAddress)
                If gauge.mMeterClass = DalnoLix.ShareModule.EnumGaugeClass.CIUItem OrElse gauge.mMeterClass = DalnoLix.ShareModule.EnumGaugeClass.MBAItem Then
                    result.Add(gauge)
                End If
            Next
            Return result
        Finally
            mRWLockGaugeList.ExitReadLock()
        End Try
    End Function
    ''' <summary>
    ''' Narrows getEnrafGaugeList further to gauges with fHIMSDensityOn set.
    ''' </summary>
    Public Function getEnrafHaveHimsGaugeList() As List(Of GaugeBase)
        If mRWLockGaugeList Is Nothing Then Return Nothing
        mRWLockGaugeList.EnterReadLock()
        Try
            Dim result As New List(Of GaugeBase)
            For Each gauge In mGaugeList.Values.OrderBy(Function(p) p.mAddress)
                If gauge.mMeterClass = DalnoLix.ShareModule.EnumGaugeClass.CIUItem OrElse gauge.mMeterClass = DalnoLix.ShareModule.EnumGaugeClass.MBAItem Then
                    If gauge.fHIMSDensityOn Then
                        result.Add(gauge)
                    End If
                End If
            Next
            Return result
        Finally
            mRWLockGaugeList.ExitReadLock()
        End Try
    End Function


    ''' <summary>
    ''' 获取第一个表
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function getFirstEnrafGauge() As GaugeBase
        ' The main gauge wins if it is a CIUItem or MBAItem. Otherwise the CIUItem or MBAItem
        ' gauge with the lowest address is returned, or Nothing if there is no such gauge.
        If mRWLockGaugeList Is Nothing Then Return Nothing
        mRWLockGaugeList.EnterReadLock()
        Try
            If mMainGauge IsNot Nothing AndAlso (mMainGauge.mMeterClass = DalnoLix.ShareModule.EnumGaugeClass.CIUItem OrElse mMainGauge.mMeterClass = DalnoLix.ShareModule.EnumGaugeClass.MBAItem) Then
                Return mMainGauge
            End If

            For Each gauge In mGaugeList.Values.OrderBy(Function(p) p.mAddress)
                If gauge.mMeterClass = DalnoLix.ShareModule.EnumGaugeClass.CIUItem OrElse gauge.mMeterClass = DalnoLix.ShareModule.EnumGaugeClass.MBAItem Then
                    If gauge.Equals(mMainGauge) Then Continue For
                    Return gauge
                End If
            Next
            Return Nothing
        Finally
            mRWLockGaugeList.ExitReadLock()
        End Try
    End Function

    ''' <summary>
    ''' Returns the main gauge whenever one is set, whatever its class. Otherwise the loop returns
    ''' on its first pass, which gives the lowest-address gauge, and Nothing is returned if the list
    ''' is empty.
    ''' </summary>
    Public Function getFirstGauge() As GaugeBase
        If mRWLockGaugeList Is Nothing Then Return Nothing
        mRWLockGaugeList.EnterReadLock()
        Try
            If mMainGauge IsNot Nothing Then Return mMainGauge
            For Each gauge In mGaugeList.Values.OrderBy(Function(p) p.mAddress)
                Return gauge
            Next
            Return Nothing
        Finally
            mRWLockGaugeList.ExitReadLock()
        End Try
    End Function
    ''' <summary>
    ''' Like getFirstEnrafGauge, but a gauge also needs fHIMSDensityOn. For example, a main CIUItem
    ''' gauge with HIMS off is passed over, and the lowest-address CIUItem or MBAItem gauge with
    ''' HIMS on is returned instead.
    ''' </summary>
    Public Function getFirstHaveHimsEnrafGauge() As GaugeBase
        If mRWLockGaugeList Is Nothing Then Return Nothing
        mRWLockGaugeList.EnterReadLock()
        Try
            If mMainGauge IsNot Nothing AndAlso (mMainGauge.mMeterClass = DalnoLix.ShareModule.EnumGaugeClass.CIUItem OrElse mMainGauge.mMeterClass = DalnoLix.ShareModule.EnumGaugeClass.MBAItem) Then
                If mMainGauge.fHIMSDensityOn Then
                    Return mMainGauge
                End If
            End If

            For Each gauge In mGaugeList.Values.OrderBy(Function(p) p.mAddress)
                If gauge.mMeterClass = DalnoLix.ShareModule.EnumGaugeClass.CIUItem OrElse gauge.mMeterClass = DalnoLix.ShareModule.EnumGaugeClass.MBAItem Then
                    If gauge.Equals(mMainGauge) Then Continue For
                    If Not gauge.fHIMSDensityOn Then Continue For
                    Return gauge
                End If
            Next
            Return Nothing
        Finally
            mRWLockGaugeList.ExitReadLock()
        End Try
    End Function


    ''' <summary>
    ''' Built on the getGaugeList snapshot, so it gives one mConfig per gauge in address order.
    ''' </summary>
    Public Function getGaugeConfigList() As List(Of TM_Gauge_Config)
        Dim gaugeList = getGaugeList()
        Dim result As List(Of TM_Gauge_Config) = New List(Of TM_Gauge_Config)
        For Each obj In gaugeList
            result.Add(obj.mConfig)
        Next
        Return result
    End Function
    ''' <summary>
    ''' Returns False at once when the tank is halted or not set up. Only gauges whose config state
    ''' is Normal count, and the first RTU or LTD gauge among them ends the search with True.
    ''' </summary>
    Public Function haveModbusGauge() As Boolean
        If mHalt OrElse mGaugeList Is Nothing OrElse mRWLockGaugeList Is Nothing Then Return False
        mRWLockGaugeList.EnterReadLock()
        Try
            For Each gauge In mGaugeList.Values
                If gauge.mConfig.fState = DalnoLix.Contracts.Base.StatusEnum.Normal Then
                    If gauge.mConfig.fGaugeType = DalnoLix.ShareModule.EnumGaugeClass.RTU OrElse gauge.mConfig.fGaugeType = DalnoLix.ShareModule.EnumGaugeClass.LTD Then Return True
                End If
            Next
            Return False
        Finally
            mRWLockGaugeList.ExitReadLock()
        End Try
    End Function
    ''' <summary>
    ''' Same guards and state filter as haveModbusGauge, but it looks for an OPC gauge type.
    ''' </summary>
    Public Function haveOPCGauge() As Boolean
        If mHalt OrElse mGaugeList Is Nothing OrElse mRWLockGaugeList Is Nothing Then Return False
        mRWLockGaugeList.EnterReadLock()
        Try
            For Each gauge In mGaugeList.Values
                If gauge.mConfig.fState = DalnoLix.Contracts.Base.StatusEnum.Normal AndAlso gauge.mConfig.fGaugeType = DalnoLix.ShareModule.EnumGaugeClass.OPC Then Return True
            Next
            Return False
        Finally
            mRWLockGaugeList.ExitReadLock()
        End Try
    End Function
    ''' <summary>
    ''' Each flag test is a bitwise And with the requested mask, so any shared bit is a match. RTU,
    ''' OPC and LTD gauges count as MethodModbus, and ScuItem gauges count as ScuDensity, whatever
    ''' their configured density type. Only other gauge types use their configured
    ''' fDensityMeasureType.
    ''' </summary>
    Public Function haveDensityMeasureType(densityMeasureType As EMDensityMeasureType) As Boolean
        If mHalt OrElse mGaugeList Is Nothing OrElse mRWLockGaugeList Is Nothing Then Return False
        mRWLockGaugeList.EnterReadLock()
        Try
            For Each gauge In mGaugeList.Values
                If gauge.mConfig.fState = DalnoLix.Contracts.Base.StatusEnum.Normal Then
                    If gauge.mConfig.fGaugeType = DalnoLix.ShareModule.EnumGaugeClass.RTU OrElse gauge.mConfig.fGaugeType = DalnoLix.ShareModule.EnumGaugeClass.OPC OrElse gauge.mConfig.fGaugeType = DalnoLix.ShareModule.EnumGaugeClass.LTD Then
                        ' For example, a mask that combines MethodModbus with other flags returns
                        ' True for any Normal RTU gauge.
                        If (EMDensityMeasureType.MethodModbus And densityMeasureType) > 0 Then Return True
                    ElseIf gauge.mConfig.fGaugeType = DalnoLix.ShareModule.EnumGaugeClass.ScuItem Then
                        If (EMDensityMeasureType.ScuDensity And densityMeasureType) > 0 Then Return True

                    Else
                        ' Gauge types not listed above are matched against their own configured
                        ' density method bits.
                        If (gauge.mConfig.fDensityMeasureType And densityMeasureType) > 0 Then Return True
                    End If
                End If
            Next
            Return False
        Finally
            mRWLockGaugeList.ExitReadLock()
        End Try
    End Function

    ''' <summary>
    ''' Only Normal gauges count, and a gauge matches if its configured temperature type shares any
    ''' bit with the requested mask.
    ''' </summary>
    Public Function haveTemperatureMeasureType(temMeasureType As EnumTemMeasureType) As Boolean
        If mHalt OrElse mGaugeList Is Nothing OrElse mRWLockGaugeList Is Nothing Then Return False
        mRWLockGaugeList.EnterReadLock()
        Try
            For Each gauge In mGaugeList.Values
                If gauge.mConfig.fState = DalnoLix.Contracts.Base.StatusEnum.Normal AndAlso (gauge.mConfig.fTemMeasureType And temMeasureType) > 0 Then
                    Return True
                Else
                    Continue For
                End If
            Next
            Return False
        Finally
            mRWLockGaugeList.ExitReadLock()
        End Try
    End Function
    ''' <summary>
    ''' Returns 0 when the lock or the dictionary has not been created, so callers never get an
    ''' exception from a tank that is not set up.
    ''' </summary>
    Public Function gaugeCount() As Integer
        If mRWLockGaugeList Is Nothing Then Return 0
        mRWLockGaugeList.EnterReadLock()
        Try
            If mGaugeList Is Nothing Then Return 0
            Return mGaugeList.Count
        Finally
            mRWLockGaugeList.ExitReadLock()
        End Try
    End Function

    ''' <summary>
    ''' Registers a gauge under its mGID and wires its value, status, value-status and mission
    ''' events to this tank's handlers. A GID that is already present is ignored entirely, so
    ''' handlers are never attached twice for the same key.
    ''' </summary>
    Public Overridable Sub addGauge(pGauge As GaugeBase)
        If mGaugeList.ContainsKey(pGauge.mGID) = False Then
            mGaugeList.Add(pGauge.mGID, pGauge)
            AddHandler pGauge.eValueReceived, AddressOf Gauge_valueReceived
            AddHandler pGauge.eStatusChanged, AddressOf Gauge_StatusChanged
            AddHandler pGauge.eValueStatusChanged, AddressOf Gauge_ValueStatusChanged
            AddHandler pGauge.eMissionExecute, AddressOf Gauge_MissionExecute

            ' The gauge flagged as main becomes the tank's main gauge, and its address is copied
            ' into the tank data. If several gauges are flagged, the last one added wins.
            If pGauge.mIsMainGauge Then
                Me._MainGauge = pGauge
                mData.fGaugeAddress = pGauge.mAddress
            End If
            ' Only Normal gauges share their readings. The tank's data then points at the gauge's
            ' multi-density list and multi-temperature objects, not at copies made from them.
            If pGauge.mConfig.fState = DalnoLix.Contracts.Base.StatusEnum.Normal Then
                If (pGauge.mConfig.fDensityMeasureType And (EMDensityMeasureType.MethodHART)) > 0 Then
                    mData.mDensityMeter = pGauge.mData.mMultiDensityList
                End If
                ' Either the HART or the mechanical temperature bit is enough for the gauge to
                ' supply the tank's temperature meter.
                If (pGauge.mConfig.fTemMeasureType And (EnumTemMeasureType.HARTTemperature Or EnumTemMeasureType.MechanicalTemperature)) > 0 Then
                    mData.mTemMeter = pGauge.mData.mMultiTemperature
                End If
            End If
        End If
    End Sub

#Region " Property "

    Public ReadOnly Property mData As TankData
        Get
            Return _Data
        End Get
    End Property


    Public ReadOnly Property mTankName As String
        Get
            Return _TankName
        End Get
    End Property

    ''' <summary>
    ''' Falls back to mTankName when no display name is set or the display name is empty.
    ''' </summary>
    Public ReadOnly Property mTankShowName As String
        Get
            If String.IsNullOrEmpty(Me._TankShowName) Then Return Me.mTankName
            Return Me._TankShowName

        End Get
    End Property

    Public ReadOnly Property mTankType As DalnoLix.Entity.EnumTankType
        Get
            Return _TankType
        End Get
    End Property


    Public ReadOnly Property mProduct As DalnoLix.Entity.ProductEntity
        Get
            Return Me._Product
        End Get
    End Property

    Public ReadOnly Property mTR As Double
        Get
            Return _tr
        End Get
    End Property

    Public ReadOnly Property mLiqVolRatio As Double
        Get
            Return _liqVolRatio
        End Get
    End Property


    ''' <summary>
    ''' The product GID is read from the tank config, while mProductName below comes from the tank
    ''' data, so the two come from different objects.
    ''' </summary>
    Public ReadOnly Property mProductGID As Guid
        Get
            Return Me.mConfig.fProductGID
        End Get
    End Property

    Public ReadOnly Property mProductName As String
        Get
            Return Me.mData.fProductName
        End Get
    End Property
    Public ReadOnly Property mProductClass As DalnoLix.ShareModule.EnumProductClass
        Get
            Return Me._ProductClass
        End Get
    End Property

    Public Property mImpurityRate As Decimal
        Get
            Return Me._ImpurityRate
        End Get
        Set(value As Decimal)
            Me._ImpurityRate = value
        End Set
    End Property

#End Region
#Region "主动循环"


    ''' <summary>
    ''' 保存
    ''' </summary>
    ''' <remarks></remarks>
    Public Function save() As SuccessFailResult

        ' Config is saved first. If that step fails, the failure is returned and the data save
        ' never runs.
        Dim result As SuccessFailResult = saveConfig()

        If result.mResult = EMSuccessFail.resultFail Then Return result.getSelf

        result = saveData(Nothing)

        If result.mResult = EMSuccessFail.resultFail Then Return result.getSelf

        Return SuccessFailResult.mSuccessResult

    End Function
    ''' <summary>
    ''' Saves the tank config and then every gauge's config. If the config lock is not obtained
    ''' within 10 seconds, the tank config is not written, but the gauge configs still are and the
    ''' method still reports success.
    ''' </summary>
    Public Function saveConfig() As SuccessFailResult

        If Threading.Monitor.TryEnter(mConfig.mLock, 10000) Then
            Try
                Using access As New Config_TankDBAccess
                    Try
                        access.submit(mConfig, "")

                    Catch ex As Exception
                        ' A failed submit is logged and returned at once. The Finally below still
                        ' releases the config lock, and the gauge configs are not saved.
                        MyHub.mBase.mDebugLog.writerError(Me, ex)
                        Return SuccessFailResult.createFailResult(ex.Message)
                    End Try
                End Using
            Finally
                Threading.Monitor.Exit(mConfig.mLock)
            End Try
        End If

        ' Gauge configs are saved only if the read lock is obtained within 5 seconds; otherwise
        ' that step is quietly skipped.
        If mRWLockGaugeList.TryEnterReadLock(5000) Then
            Try
                For Each gauge In mGaugeList.Values
                    gauge.saveConfig()
                Next
            Finally
                mRWLockGaugeList.ExitReadLock()
            End Try
        End If

        Return SuccessFailResult.mSuccessResult
    End Function


    ''' <summary>
    ''' Works only on a running tank on the machine that acts as server. Anywhere else it returns
    ''' the do-nothing result without touching the database.
    ''' </summary>
    Public Function saveData(pData As Object) As SuccessFailResult
        If Me.mHalt Then Return SuccessFailResult.mDoNothingResult
        If Not MyHub.mBase.mLocalIsServer Then Return SuccessFailResult.mDoNothingResult
        Try

            ' Writes the tank data while holding its lock, so other threads cannot change it
            ' halfway through the write. If the lock is not obtained within 10 seconds, the tank
            ' data is not written, but the gauges are still saved.
            If Threading.Monitor.TryEnter(mData.mLock, 10000) Then
                Try
                    Using access As New TankDataDBAccess
                        ' The change flag is cleared inside the same lock as the write, so it
                        ' matches the state being written.
                        mData.dataChanged = False
                        access.submit(mData, "")
                    End Using
                Finally
                    Threading.Monitor.Exit(mData.mLock)
                End Try
            End If

            If mRWLockGaugeList.TryEnterReadLock(5000) Then
                Try
                    For Each gauge In mGaugeList.Values
                        gauge.saveData()
                    Next
                Finally
                    mRWLockGaugeList.ExitReadLock()
                End Try
            End If
            Return SuccessFailResult.mSuccessResult
        Catch ex As SqlClient.SqlException
            ' Clears all pooled SQL connections after a database error, so the next save opens new
            ' connections rather than reusing ones that may be broken.
            SqlClient.SqlConnection.ClearAllPools()
            MyHub.mBase.mDebugLog.writeOftenError(Me, ex, "TankBase.saveData", "TankBase.saveData")
            Return SuccessFailResult.createFailResult(ex.Message)
        Catch ex As Exception
            ' Checks that the hub and its log exist before logging, because this handler can also
            ' run while the hub is not fully set up.
            If IsNothing(MyHub.mBase) = False AndAlso Not IsNothing(MyHub.mBase.mDebugLog) Then

                MyHub.mBase.mDebugLog.writeOftenError(Me, ex, "TankBase.saveData2", "TankBase.saveData2")

            End If
            Return SuccessFailResult.createFailResult(ex.Message)
        End Try
    End Function

#End Region

#Region "初始化过程"
    ''' <summary>
    ''' Full start-up for monitoring, not calculator-only, with the result converted to a
    ''' HandleResult.
    ''' </summary>
    Public Overridable Overloads Function init() As HandleResult
        Return init(False).toHandleResult
    End Function
    ''' <summary>
    ''' Clears the halt flag first, because updateProperty returns without doing anything while the
    ''' tank is halted.
    ''' </summary>
    Public Overridable Overloads Function init(pOnlyCalc As Boolean) As SuccessFailResult
        _Halt = False
        mCreateForCalculator = pOnlyCalc
        Me._TankType = Me.mConfig.fTankType

        ' Looks up the tank group dictionary for this tank's GID in the tank farm.
        Me._Data.mTankGroup = MyHub.mModuleMain.mTankFarm.mTankGroup.getGroupDictByTankGID(Me.mGID)

        '初始化罐
        Me.updateProperty()

        ' Created after updateProperty, so the calculator is built from the freshly read config,
        ' global values and product.
        Me.createCalculator()

        ' auto is only a configured state. The live run state becomes still in that case
        ' and otherwise mirrors the setting.
        If Me.mRunStateSet = DalnoLix.ShareModule.EnumTankWorkState.auto Then Me.mData.fRunState = DalnoLix.ShareModule.EnumTankWorkState.still Else Me.mData.fRunState = Me.mRunStateSet
        ' Amendments and the search for gauge handlers are set up only for a monitoring tank. A
        ' tank created only for calculation skips them.
        If Not mCreateForCalculator Then
            Me.mLPAmendment = New LPAmendment(Me)
            mLPAmendment.init()

            Me._LPActiveAmendment = New LPActiveAmendment(Me)
            _LPActiveAmendment.init()


            searchTankFromGaugeHandler()
        End If
        Return SuccessFailResult.mSuccessResult

    End Function

    ''' <summary>
    ''' Reloads everything from config after a change, then runs act and raises the extended
    ''' property changed event.
    ''' </summary>
    Public Sub refreshContext()
        ' Still monitoring needs a baseline. While the configured state is still and monitoring is
        ' enabled, the first data snapshot is kept and later calls do not replace it.
        If mConfig.fRunStateSet = DalnoLix.ShareModule.EnumTankWorkState.still AndAlso Me.mConfig.mEnableStillMonitor Then
            SyncLock _LockStillData
                If _StillData Is Nothing Then
                    _StillData = mData.Clone

                End If
            End SyncLock
            ' The field list for still monitoring is reloaded under the write lock. If the lock is
            ' not obtained within 5 seconds, the old list stays in use.
            If Me.mRWLockStillMonitor.TryEnterWriteLock(5000) Then
                Try
                    Using access As New TankStillMonitorConfigDBAccess
                        Me._StillMonitorFieldConfigList = access.getListByTankGID(mGID)
                    End Using
                Finally
                    Me.mRWLockStillMonitor.ExitWriteLock()
                End Try
            End If
        Else
            ' Leaving the still state, or turning off still monitoring, drops the baseline, so a
            ' later still period starts from a new snapshot.
            SyncLock _LockStillData
                _StillData = Nothing
            End SyncLock
        End If
        updateProperty()
        createCalculator()
        act()
        raiseEventExtendPropertyChanged("")
    End Sub
    ''' <summary>
    ''' The steps run in a fixed order: global values first, then config values, then the product,
    ''' and finally the config change event. The event therefore fires only after everything has
    ''' been read again.
    ''' </summary>
    Private Function updateProperty() As SuccessFailResult
        If mHalt Then Return SuccessFailResult.mDoNothingResult
        ' Clears the clone used to check for data changes, so the next check does not compare
        ' against data from before the refresh.
        _dataCloneForCheckDataChange = Nothing
        readGlobalProperty()
        readDataFromConfig()
        refreshProduct(False)
        raiseConfigChangeEvent()
        Return SuccessFailResult.mSuccessResult
    End Function

    ''' <summary>
    ''' Under the write lock, disposes the old calculator before replacing it. If the lock does not
    ''' exist or is not obtained within 2 seconds, the old calculator stays and the method still
    ''' returns success. Only ApplicationException is caught and logged here; other exceptions reach
    ''' the caller.
    ''' </summary>
    Private Function createCalculator() As SuccessFailResult
        Try
            If mRWLockCalculator IsNot Nothing Then

                If mRWLockCalculator.TryEnterWriteLock(2000) Then
                    Try
                        If mCalculator IsNot Nothing Then mCalculator.Dispose()
                        mCalculator = TankCalculatorFactory.creatCalculator(Me, mCreateForCalculator)
                        mCalculator.init()
                    Finally
                        mRWLockCalculator.ExitWriteLock()

                    End Try
                End If

            End If
            Return SuccessFailResult.mSuccessResult
        Catch ex As ApplicationException
            Dim result As SuccessFailResult = SuccessFailResult.createFailResult(ex)
            MyHub.mBase.mDebugLog.writerError(Me, ex, "TankBase.createCalculator")
            Return result.getSelf
        End Try
    End Function
#End Region


    Private Sub readGlobalProperty()
        Dim data As TankData = Me.mData
        ' The global ambient temperature is copied in unless the global value is disabled or the
        ' tank's ambient status is manual, so a manual entry is never overwritten.
        If (MyHub.mBase.mGlobalProperty.mDisableGlobalAmbientTem = False AndAlso data.fTambientTempStatusX.isManualStatus() = False) Then
            data.fTambientTempStatusX.setNormalValue(data.fTambient, MyHub.mBase.mGlobalProperty.mAmbientTem)
            data.fTambientTempStatusX.setCommonStatusAndMessage("从全局配置中读取")
        End If
        ' The reference temperature is filled from the module setting only when it is still unset,
        ' so a value that already exists is kept.
        If data.fTref Is Nothing Then
            data.fTrefStatusX.setNormalValue(data.fTref, MyHub.mModuleMain.mProperty.mRefTemperature)

        End If

        data = Nothing
        ' Each flow limit is copied into the config only if the range defines that side. For
        ' example, a range with fMin set and fMax empty changes only fMinLevelFlow.
        Dim radarRange As DalnoLix.Entity.ETRangConfig = MyHub.mModuleMain.mTankFarm.getRangeByObjectAndKey(Me.mGID, "fLevelFlow")
        If radarRange IsNot Nothing Then
            If radarRange.fMin.HasValue Then
                Me.mConfig.fMinLevelFlow = radarRange.fMin.Value
            End If
            If radarRange.fMax.HasValue Then
                Me.mConfig.fMaxLevelFlow = radarRange.fMax.Value
            End If
        End If

        ' The weight flow limits follow the same per-side rule as the level flow limits above.
        Dim weightRange As DalnoLix.Entity.ETRangConfig = MyHub.mModuleMain.mTankFarm.getRangeByObjectAndKey(Me.mGID, "fWeightFlow")
        If weightRange IsNot Nothing Then
            If weightRange.fMin.HasValue Then
                Me.mConfig.fMinWeightFlow = weightRange.fMin.Value
            End If
            If weightRange.fMax.HasValue Then
                Me.mConfig.fMaxWeightFlow = weightRange.fMax.Value
            End If
        End If

        ' Reads the empty-lock confirmation time in minutes from the TankMonitor module settings,
        ' passing 10 as the fallback value.
        Dim config As New AppConfigProxy
        _CanelEmtpyLockConfirmMinute = config.getModuleSettingValue(ExtendModuleEnum.TankMonitor, "CanelEmtpyLockConfirmMinute", 10)


    End Sub
End Class
