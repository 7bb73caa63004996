' Serves as the abstract base for a tank gauge: it holds one gauge's configuration and live data,
' turns raw readings into stored values, status flags and events, and saves them to the database.
' Readings enter through receiveValue or the setters such as setMeasureDensity, setP1 and
' setTemperature; these validate the value, update the status holder in mData, and raise
' eValueStatusChanged and eValueReceived for listeners. mHalt is the shared switch: Dispose sets
' it, and while it is True the raise methods send no events and the save methods skip. The
' constructor must run first, then init, which copies config fields into working fields and seeds
' the polling counter. The protocol layer uses the locked command queue and checkPriority to
' decide when this gauge is polled, and it reports timeouts through setCommTimeout and
' gaugeCommConnected.
Imports System.ComponentModel
Imports System.Data.SqlClient
Imports System.Threading
Imports Lorvinix.DBProxy.DBArmor
Imports Lorvinix.ShareModuleV200
Imports DalnoLix.Entity
Imports DalnoLix.HostSide
Imports DalnoLix.ShareModuleV201

''' <summary>
''' 仪表操作基类
''' A.　被总控中心设置各种值(业务总控)，仪表自身业务不改变总控值，如果需要修改，让总控来做，而不是自己修改
''' B.　仪表通过初始化从配置文件中读取数据到内存中(业务初始化)
''' </summary>
''' <remarks></remarks>
Public MustInherit Class GaugeBase
    Implements IGaugeDataReceiver, IDisposable, IProtocolRequest
    ''' <summary>
    ''' Assigned from the hub in init and cleared in Dispose.
    ''' </summary>
    Private WithEvents _GlobalEvent As GlobalEvent
    '下面是仪表数据集
    '-----------------------------------------------------------------------------------------------------------------
    '仪表控制接口

    Public MustOverride Function haveGaugeValue(ByVal pGaugeValueType As DalnoLix.ShareModule.EnumGaugeValueType) As Boolean

    ''' <summary>
    ''' 加油站服务器后台启动后开始工作
    ''' </summary>
    ''' <remarks></remarks>
    Public MustOverride Sub act()

    ''' <summary>
    ''' Returns the shared null placeholder when no temperature sensor is configured. Otherwise the
    ''' temperature status holder formats the value through the unit manager.
    ''' </summary>
    Public Function getTemperatureText() As String
        Dim rValue As String
        Select Case mConfig.fTemMeasureType
            ' Any measure type at or below notExist, or equal to noSet, counts as having no
            ' temperature measurement.
            Case Is <= EnumTankMonitor.EnumTemMeasureType.notExist, EnumTankMonitor.EnumTemMeasureType.noSet
                rValue = MyHub.mBase.mGlobalProperty.mNullValueInfo
            Case Else
                rValue = mData.fTemperatureStatusX. _
                getValueText(DalnoLix.Contracts.Base.EMUnitClass.temperature, mData.fTemperature, _
                             MyHub.mModuleMain.mUnitManager, _
                             MyHub.mBase.mGlobalProperty)
        End Select
        Return rValue
    End Function
    ''' <summary>
    ''' Formats the current level through the level status holder and the unit manager. Unlike the
    ''' temperature text, there is no check for whether a sensor is present.
    ''' </summary>
    Public Function getLevelText() As String
        Return mData.fLevelStatusX. _
    getValueText(DalnoLix.Contracts.Base.EMUnitClass.level, mData.fLevel, MyHub.mModuleMain.mUnitManager)
    End Function
#Region "数据更新"
    ''' <summary>
    ''' 被服务器调用
    ''' 所有通信和非通信方式的仪表数据接收都需要调用该方法来完成数据更新和保存
    ''' </summary>
    ''' <param name="pReceiveValue"></param>
    ''' <remarks></remarks>
    Public Overridable Function receiveValue(ByVal pReceiveValue As Object) As SuccessFailResult
        ' Wraps a bare value as event args with value type None, so receivers must read the raw
        ' object from the args.
        Return receiveValueCallCenter(New GaugeValueReceivedEventArgs(DalnoLix.ShareModule.EnumGaugeValueType.None, Nothing, pReceiveValue))
    End Function
    Public Overridable Function receiveValue(ByVal pGaugeValueType As DalnoLix.ShareModule.EnumGaugeValueType, ByVal pGaugeValue As Object) As SuccessFailResult
        ' Wraps a typed value and passes it through the same call center as the untyped overload.
        Return receiveValueCallCenter(New GaugeValueReceivedEventArgs(pGaugeValueType, pGaugeValue))
    End Function
    ''' <summary>
    ''' 总控数据接收中心
    ''' 业务原则:
    ''' </summary>
    ''' <param name="e"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Overridable Function receiveValueCallCenter(ByVal e As GaugeValueReceivedEventArgs) As SuccessFailResult Implements IGaugeDataReceiver.receiveValue
        ' Only raises eValueReceived, which does nothing while halted. The result is success even
        ' when the event was suppressed.
        raiseEventValueReceivedHandler(e)
        Return SuccessFailResult.mSuccessResult
    End Function
    Public Function receiveManualValue(ByVal e As GaugeValueReceivedEventArgs) As SuccessFailResult Implements IGaugeDataReceiver.receiveManualValue
        ' Ignores the args and always reports success; manual values are not processed here.
        Return SuccessFailResult.mSuccessResult
    End Function
    '-----------------------------------------------------------------------------------------------------
    Public Function save() As SuccessFailResult
        ' Saves in the fixed order config, data, extend, and stops at the first failure. A
        ' do-nothing result is not a failure, so a skipped step lets the next step run.
        Dim re1 = saveConfig()
        If re1.mResult = EMSuccessFail.resultFail Then
            Return re1.getSelf
        End If
        Dim re2 = saveData()
        If re2.mResult = EMSuccessFail.resultFail Then
            Return re2.getSelf
        End If
        Dim re3 = saveExtend()
        If re3.mResult = EMSuccessFail.resultFail Then
            Return re3.getSelf
        End If
        Return SuccessFailResult.mSuccessResult
    End Function
    Public Overridable Function saveExtend() As SuccessFailResult

        ' Has nothing extra to persist at this level; subclasses override it to save further
        ' records.
        Return SuccessFailResult.mDoNothingResult
    End Function
    Public Overridable Function saveConfig() As SuccessFailResult
        ' Skips the write while halted, so a disposed gauge does not write its configuration back.
        If mHalt Then
            Return SuccessFailResult.mDoNothingResult
        End If
        Try
            Using tAccess = New TM_Gauge_ConfigDA(False)
                ' A fresh data-access object is created and disposed for each save. Its submit
                ' result is converted into the common result type.
                Return tAccess.submit(mConfig, "").toSuccessFailResult
            End Using
        Catch e As Exception
            ' The exception is logged and turned into a fail result, so save stops before the data
            ' step runs.
            MyHub.mBase.mDebugLog.writerError(Me, e, "TankFarm.saveGaugeConfig")
            Return SuccessFailResult.createFailResult(e.Message)
        End Try
    End Function
    '保存历史记录时，都会调用该方法
    Public Overridable Function saveData() As SuccessFailResult
        ' Skips while halted, on a client that is not the server, and when there is no data
        ' object. Each of these returns do-nothing, not fail.
        If mHalt Then
            '配置还没保存完
            Return SuccessFailResult.mDoNothingResult
        End If
        If Not MyHub.mBase.mLocalIsServer Then
            '只有服务器保存数据
            Return SuccessFailResult.mDoNothingResult
        End If
        If mData Is Nothing Then
            Return SuccessFailResult.mDoNothingResult
        End If
        Try
            ' Chooses the table by both the gauge subclass and the data subclass. If either type
            ' does not match, the generic GaugeData access is used.
            If TypeOf Me Is GaugeModbusRTULTD AndAlso TypeOf mData Is GaugeLTDData Then
                Using tAccess = New GaugeLTDDataDBAccess
                    Return tAccess.submit(mData, "").toSuccessFailResult
                End Using
            ElseIf TypeOf Me Is GaugeModbusRTUPlus AndAlso TypeOf mData Is GaugePLusData Then
                Using tAccess = New GaugePlusDataDBAccess
                    Return tAccess.submit(mData, "").toSuccessFailResult
                End Using
            Else
                Using tAccess = New GaugeDataDBAccess
                    Return tAccess.submit(mData, "").toSuccessFailResult
                End Using

            End If

        Catch tSqlE As SqlException
            ' Clearing every connection pool in the process makes the next save open fresh
            ' connections instead of reusing a pooled one that may be broken.
            SqlConnection.ClearAllPools()
            If MyHub.mBase IsNot Nothing AndAlso MyHub.mBase.mDebugLog IsNot Nothing Then
                ' writeOftenError takes a key as its last argument. The SQL and general branches
                ' use different keys, so their repeated errors are logged separately.
                MyHub.mBase.mDebugLog.writeOftenError(Me, tSqlE, "GaugeBase.saveData", "GaugeBase.saveData1")
            End If
            Return SuccessFailResult.createFailResult(tSqlE.Message)
        Catch e As Exception
            If MyHub.mBase IsNot Nothing AndAlso MyHub.mBase.mDebugLog IsNot Nothing Then
                MyHub.mBase.mDebugLog.writeOftenError(Me, e, "GaugeBase.saveData2", "GaugeBase.saveData2")
            End If
            Return SuccessFailResult.createFailResult(e.Message)
        End Try
    End Function
    ''' <summary>
    ''' History saving is a no-op that reports success unless a subclass overrides it.
    ''' </summary>
    Public Overridable Function saveHistory() As SuccessFailResult
        Return SuccessFailResult.mSuccessResult
    End Function
    Public ReadOnly Property mGaugeName As String
        Get
            Return mConfig.fGaugeName
        End Get
    End Property
    ''' <summary>
    ''' Unwraps the nullable level into a Double?, so an unread level stays Nothing and is not shown
    ''' as 0.
    ''' </summary>
    Public ReadOnly Property mLevel As Double?
        Get
            Dim nLevel = mData.fLevel
            If nLevel Is Nothing Then
                Return Nothing
            Else
                Return Convert.ToDouble(nLevel)
            End If
        End Get
    End Property
    Public ReadOnly Property mServoDensity As Double?
        Get
            Dim nDensity = mData.fServoDensity
            If nDensity Is Nothing Then
                Return Nothing
            Else
                Return Convert.ToDouble(nDensity)
            End If
        End Get
    End Property
    Public ReadOnly Property mServoDensityTime As DateTime?
        Get
            Return mData.fServoDensityTime
        End Get
    End Property
    ''' <summary>
    ''' Reads the average of the multi-point temperatures from the data object and converts it the
    ''' same way as the level.
    ''' </summary>
    Public ReadOnly Property mAvgTemperature As Double?
        Get
            Dim tData = Me.mData
            Dim nDouble = tData.mAvgTemperature
            If nDouble Is Nothing Then
                Return Nothing
            Else
                Return Convert.ToDouble(nDouble)
            End If
        End Get
    End Property
    Public ReadOnly Property mMultiTemTime As DateTime?
        Get
            Return Me.mData.fMultiTemTime
        End Get
    End Property
    Public ReadOnly Property mVapourTemp As Double?
        Get
            Dim nDouble = mData.fVapourTemp
            If nDouble Is Nothing Then
                Return Nothing
            Else
                Return Convert.ToDouble(nDouble)
            End If
        End Get
    End Property
#End Region
#Region "仪表事件"
    ''' <summary>
    ''' 当仪表数据值发生改变时，
    ''' 1.触发该事件通知加油站最新的值，
    ''' 2.也通知视图层
    ''' </summary>
    ''' <remarks></remarks>
    Public Event PropertyChanged As PropertyChangedEventHandler
    ''' <summary>
    ''' Public flag; nothing in this class reads it.
    ''' </summary>
    Public mStopAutoPatrol As Boolean = False
    Public Event eStatusChanged As GaugeStatusChangedEventHandler
    Public Event eValueStatusChanged As GaugeValueStatusChangedEventHandler
    Public Event eValueReceived As GaugeValueReceivedEventHandler
    Public Event eReceiveEnd As EventHandler
    Public Event eMissionExecute As GaugeMissionEventHandler
    Public Event eCommunication As GaugeCommEventHandler
    Public Event eKeyDataChanged As EventHandler(Of GaugeDataEventArgs)
#Region "仪表通知事件"
    ''' <summary>
    ''' Each communication notifier checks for subscribers before it builds the args, so a gauge
    ''' with no listeners allocates nothing.
    ''' </summary>
    Public Sub sendEventBeginRequest(ByVal pMessage As String)
        If eCommunicationEvent IsNot Nothing Then
            RaiseEvent eCommunication(Me, New GaugeCommEventArgs(EMGaugeCommunication.beginRequest, pMessage))
        End If
    End Sub
    Public Sub sendEventEndRequest(ByVal pMessage As String)
        If eCommunicationEvent IsNot Nothing Then
            RaiseEvent eCommunication(Me, New GaugeCommEventArgs(EMGaugeCommunication.responseEndRequest, pMessage))
        End If
    End Sub
    Public Sub sendEventResponseDelay(ByVal pMessage As String)
        If eCommunicationEvent IsNot Nothing Then
            RaiseEvent eCommunication(Me, New GaugeCommEventArgs(EMGaugeCommunication.responseDelay, pMessage))
        End If
    End Sub
    Public Sub sendEventNoResponse(ByVal pMessage As String)
        If eCommunicationEvent IsNot Nothing Then
            RaiseEvent eCommunication(Me, New GaugeCommEventArgs(EMGaugeCommunication.noResponse, pMessage))
        End If
    End Sub
#End Region
    ''' <summary>
    ''' 当前管理中是否隐藏
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property mHide As Boolean
        Get
            ' Without config or its inner extension the gauge counts as visible, and mHideGauge
            ' from the communication config is not consulted; nor is it without a communication
            ' config.
            If mConfig Is Nothing OrElse mConfig.mInnerExtend Is Nothing Then
                Return False
            End If
            ' The config's own hide flag wins. The communication config's hide flag is only a
            ' second reason to hide.
            If mConfig.mInnerExtend.mHide = True Then
                Return True
            End If
            If Me.mCommConfig IsNot Nothing AndAlso Me.mCommConfig.mHideGauge Then
                Return True
            End If
            Return False
        End Get
    End Property

#End Region
#Region "仪表外部似有变量"
    ''' <summary>
    ''' Tank context; it supplies the tank GID, the tank name and the run state to the alert and
    ''' priority code.
    ''' </summary>
    Public mContextTank As ITankInfoHostView
    Protected _contextProtocol As ITankProtocolHostView
    ''' <summary>
    ''' The property is typed as the concrete protocol class, while the backing field is the
    ''' host-view interface. The getter returns the field as that class.
    ''' </summary>
    Public Property mContextProtocol As TankProtocolBase
        Get
            Return _contextProtocol
        End Get
        Set(value As TankProtocolBase)
            _contextProtocol = value
        End Set
    End Property
    ''' <summary>
    ''' 在仪表创建完，如已分配协议则调用
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub bindProtocolEvent()
        ' Must be called after mContextProtocol is assigned. It wires connection loss to
        ' gaugeDisconnected, and Dispose removes the handler again.
        If _contextProtocol IsNot Nothing Then
            AddHandler _contextProtocol.eCommConnectionChanged, AddressOf ProtocolConnectionChanged
        End If
    End Sub
#End Region
#Region "仪表等待通信状态"
    Public mWaitTime As DateTime
    Public Sub beginWait()
        ' Stamps the time the request started; mWaitTime is only stored here, for callers to
        ' measure how long the wait has lasted.
        mWaitTime = Date.Now()
        sendEventBeginRequest("")
    End Sub
    Public Sub endWait(Optional ByVal pSuccess As Boolean = True)
        ' A successful wait is reported as the end of the request, and a failed one as no
        ' response. Neither changes the disconnect counter.
        If pSuccess Then
            sendEventEndRequest("")
        Else
            sendEventNoResponse("")
        End If
    End Sub
#End Region
#Region "仪表业务属性描述"
    Public ReadOnly Property mIsMainGauge As Boolean
        Get
            ' True only when the configured duty is main; any other duty, including unset, gives
            ' False.
            Return mConfig.fGaugeDuty = DalnoLix.Entity.EMGaugeDuty.main
        End Get
    End Property
    Public Overridable Function getGaugeStatus() As String
        Return mData.fGaugeStatusX.getStatusString
    End Function
    ''' <summary>仪表是否直连</summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Overridable ReadOnly Property mIsCommDirectly As Boolean
        Get
            ' mIsCommDirectly and mShowTaskInfo both return the same protected flag, which
            ' subclasses set.
            Return _IsCommDirectly
        End Get
    End Property
    Public Overridable ReadOnly Property mShowTaskInfo As Boolean
        Get
            Return _IsCommDirectly
        End Get
    End Property
    ''' <summary>
    ''' 读写锁.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property mRWLockWaitCommand As ReaderWriterLockSlim Implements IProtocolRequest.mRWLockWaitCommand
        Get
            ' Created lazily, so the lock exists even when it is first reached from Dispose or
            ' from the queue methods.
            If _RWLockCommand Is Nothing Then _RWLockCommand = New ReaderWriterLockSlim
            Return _RWLockCommand
        End Get
    End Property
    Public ReadOnly Property mWaitCommandQueue As Queue(Of PacketRequestBase) Implements IProtocolRequest.mWaitCommandQueue
        Get
            ' Recreates the queue if Dispose has set it to Nothing, so the getter never returns
            ' Nothing.
            If _CommandList Is Nothing Then _CommandList = New Queue(Of PacketRequestBase)
            Return _CommandList
        End Get
    End Property
    ''' <summary>
    ''' 仪表测量参数信息
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Overridable Function getMeasureInfo() As String
        Return ""
    End Function
    Public Function getMeterClassName() As String
        ' Returns the description text attached to the gauge-class enum value that is configured.
        Return DalnoLix.Entity.EnumProvider.getValueDescription(mMeterClass)
    End Function
    Public ReadOnly Property mMeterClass As DalnoLix.ShareModule.EnumGaugeClass
        Get
            Return mConfig.fGaugeType
        End Get
    End Property
    Public ReadOnly Property fHIMSDensityOn As Boolean
        Get
            ' mDensityMeasureType is a bit set; each density flag tests its own bit. For example,
            ' a value of servo Or HIMS turns on both fHIMSDensityOn and mServoDensityOn.
            Return (mDensityMeasureType And EnumTankMonitor.EMDensityMeasureType.HIMS) > 0
        End Get
    End Property
    Public ReadOnly Property mServoDensityOn As Boolean
        Get
            Return (mDensityMeasureType And EnumTankMonitor.EMDensityMeasureType.servo) > 0
        End Get
    End Property
    Public ReadOnly Property fHTGDensityOn As Boolean
        Get
            Return (mDensityMeasureType And EnumTankMonitor.EMDensityMeasureType.HTG) > 0
        End Get
    End Property
    Public ReadOnly Property mHaveFloat As Boolean
        Get
            ' RTU and LTD gauges always report a float.
            If mConfig.fGaugeType = DalnoLix.ShareModule.EnumGaugeClass.rtu _
                OrElse mConfig.fGaugeType = DalnoLix.ShareModule.EnumGaugeClass.ltd Then
                Return True
            End If
            If mConfig.fGaugeType = DalnoLix.ShareModule.EnumGaugeClass.ulLevelRTD OrElse _
                mConfig.fGaugeType = DalnoLix.ShareModule.EnumGaugeClass.ulLevelTS OrElse _
                mConfig.fGaugeType = DalnoLix.ShareModule.EnumGaugeClass.RosemountTankRadar Then
                ' Radar and ultrasonic types report a float only when the servo density bit is
                ' set. Every other case reaches End Get and yields False, the default for a
                ' Boolean.
                If mServoDensityOn Then
                    '使用浮子外连密度时，没有浮子
                    Return True
                End If
            End If

        End Get
    End Property
    ''' <summary>
    ''' 当混合密度测量时，如有设置，则使用外部密度仪
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property mIsMixDensityMeasure As Boolean
        Get
            ' Requires exact equality with servo Or HIMS, so having the HTG bit set as well makes
            ' this False.
            Return mDensityMeasureType = (EnumTankMonitor.EMDensityMeasureType.servo _
                                    Or EnumTankMonitor.EMDensityMeasureType.HIMS)
        End Get
    End Property
#End Region
#Region "仪表事件触发"

    Public Overridable Sub raiseEventValueReceivedHandler(ByVal pValueType As DalnoLix.ShareModule.EnumGaugeValueType, ByVal pValue As Object)
        ' Events are suppressed while halted, so listeners get no readings from a gauge that is
        ' being disposed.
        If Not mHalt AndAlso eValueReceivedEvent IsNot Nothing Then
            RaiseEvent eValueReceived(Me, New GaugeValueReceivedEventArgs(pValueType, pValue))
        End If
    End Sub
    Public Overridable Sub raiseEventValueReceivedHandler(ByVal e As GaugeValueReceivedEventArgs)
        If Not mHalt AndAlso eValueReceivedEvent IsNot Nothing Then
            RaiseEvent eValueReceived(Me, e)
        End If
    End Sub
    Public Overridable Sub raiseEventReceiveEnd()
        ' Stops early while halted, then checks for subscribers.
        If Me.mHalt Then
            Return
        End If
        If eReceiveEndEvent IsNot Nothing Then
            RaiseEvent eReceiveEnd(Me, EventArgs.Empty)
        End If
    End Sub
    Public Overridable Sub raiseEventMissionHandler(ByVal pstatus As DalnoLix.ShareModule.EnumGaugeMission, ByVal pmessage As String, ByVal pmessageStatus As EMMessageStatus, ByVal puserData As Object)
        If Not Me.mHalt Then
            ' Only the halt flag is checked; RaiseEvent does nothing by itself when there are no
            ' handlers.
            RaiseEvent eMissionExecute(Me, New GaugeMissionEventArgs(pstatus, pmessage, pmessageStatus, puserData))
        End If

    End Sub
    Public Overridable Sub raiseEventMissionHandler(ByVal pstatus As DalnoLix.ShareModule.EnumGaugeMission, ByVal pmessage As String, ByVal pmessageStatus As EMMessageStatus)
        ' Forwards with no user data.
        raiseEventMissionHandler(pstatus, pmessage, pmessageStatus, Nothing)
    End Sub
    Public Overridable Sub raiseEventStatusChanged(ByVal pStatus As DalnoLix.Contracts.Base.EMDataStatus, ByVal pStatusEntity As DalnoLix.ShareModule.DataStatusManage)
        ' Status events are dropped while halted, like every other raise method here.
        If mHalt Then Return
        RaiseEvent eStatusChanged(Me, New GaugeStatusChangedEventArgs(pStatus, pStatusEntity))
    End Sub
    ''' <summary>
    ''' 仪表数值状态改变事件
    ''' </summary>
    ''' <param name="pValueType"></param>
    ''' <param name="pValueStatus"></param>
    ''' <remarks></remarks>
    Public Overridable Sub raiseEventValueStatusChanged(ByVal pValueType As DalnoLix.ShareModule.EnumGaugeValueType, ByVal pValueStatus As DalnoLix.Contracts.Base.EMDataStatus)
        If mHalt Then Return
        RaiseEvent eValueStatusChanged(Me, New GaugeValueStatusChangedEventArgs(pValueType, pValueStatus))
    End Sub
    Public Overridable Sub raiseEventValueStatusChanged(ByVal pValueType As DalnoLix.ShareModule.EnumGaugeValueType, ByVal pValueStatusManager As DalnoLix.ShareModule.DataStatusManage)
        ' This overload passes the whole status manager instead of a single status value, so
        ' handlers can read every flag.
        If mHalt Then Return
        RaiseEvent eValueStatusChanged(Me, New GaugeValueStatusChangedEventArgs(pValueType, pValueStatusManager))
    End Sub
#End Region
#Region "仪表通讯状态"
    ''' <summary>
    ''' 仪表通信超2分钟则设置该状态
    ''' </summary>
    ''' <remarks></remarks>
    Public Overridable Sub setCommTimeout(ByVal pInfo As String)
        ' A single timeout does not mark the gauge as disconnected. Calls 1 to 3 raise the counter
        ' to 3, and the 4th call makes it 4, which is above 3, so it resets to 0 and reports the
        ' disconnect.
        _commDisconnectTryCount += 1
        If _commDisconnectTryCount > 3 Then
            _commDisconnectTryCount = 0
            gaugeDisconnected(pInfo)
        End If
    End Sub
    ''' <summary>
    ''' Shared by setCommTimeout, which counts up, and gaugeCommConnected, which resets to 0.
    ''' </summary>
    Protected _commDisconnectTryCount As Integer = 0
    ''' <summary>
    ''' Sets the disconnection flag, adds the disConnect status, raises the status event and files
    ''' an instrument-disconnect alert against the tank. mContextTank must be set before this runs.
    ''' </summary>
    Private Sub gaugeDisconnected(ByVal pInfo As String)
        mData.fDisconnection = True
        mData.fGaugeStatusX.addMultiStatus(DalnoLix.Contracts.Base.EMDataStatus.disConnect)
        raiseEventStatusChanged(DalnoLix.Contracts.Base.EMDataStatus.disConnect, mData.fGaugeStatusX)
        ' The tank name and this gauge's GID are passed with the instrument-disconnect alert
        ' class, and gaugeCommConnected uses the same class and GID to remove the alert.
        MyHub.mModuleMain.mAlert.addGaugeAlert(mContextTank.mGID, pInfo, pInfo, "", DalnoLix.Contracts.Base.EnumAlertType.Gauge, mContextTank.mTankName, mGID, TankAlert.mInstrumentDisconnectAlertClassGID)
    End Sub
    ''' <summary>
    ''' 仪表通讯中断后再次接收到数据
    ''' 1.如果状态有3秒离线，则连接恢复一次
    ''' 2.复位连接计数器,再通讯中断后15分钟还没有正常通讯，则复位连接一次
    ''' </summary>
    ''' <remarks></remarks>
    Public Overridable Sub gaugeCommConnected()
        ' Any successful exchange resets the timeout count, even when the gauge was never marked
        ' disconnected.
        _commDisconnectTryCount = 0

        ' Recovery work runs only after a disconnect was recorded, so normal traffic does not
        ' raise a status event or touch alerts on every packet.
        If Not mData.fDisconnection Then Return

        mData.fDisconnection = False

        ' The disConnect status is removed and the status event is raised with the same status
        ' type as on disconnect, so listeners can refresh it.
        mData.fGaugeStatusX.removeStatus(DalnoLix.Contracts.Base.EMDataStatus.disConnect, False)
        raiseEventStatusChanged(DalnoLix.Contracts.Base.EMDataStatus.disConnect, mData.fGaugeStatusX)
        MyHub.mModuleMain.mAlert.removeInstrumentAlert(TankAlert.mInstrumentDisconnectAlertClassGID, mGID)
    End Sub
#End Region
#Region "优先权相关"
    ''' <summary>相同协议下的优先权通讯时间间隔</summary>
    ''' <remarks></remarks>
    Private _lastPassPriorityTime As DateTime = Date.Now
    ''' <summary>
    ''' 优先权,依据不同的状态设定
    ''' </summary>
    ''' <remarks></remarks>
    Private _GaugePriorityNormalWait As Integer
    ''' <summary>
    ''' 优先权,工作中罐群的仪表
    ''' </summary>
    ''' <remarks></remarks>
    Private _GaugePriorityHandWait As Integer
    Public Function checkPriority() As Boolean
        Dim nInterval = MyHub.mModuleMain.mProperty.mNormalTankCommInterval
        ' A gauge that has not been let through for 120 seconds passes whatever its state, so a
        ' gauge on an idle tank is still polled.
        If Date.Now.Subtract(_lastPassPriorityTime).TotalSeconds > 120 Then
            _lastPassPriorityTime = Date.Now
            Return True
        ElseIf mContextProtocol.mPriorityGauge IsNot Nothing _
            AndAlso Me.Equals(mContextProtocol.mPriorityGauge) Then
            _lastPassPriorityTime = Date.Now
            Return True
        Else
            ' Tanks that are taking in or giving out product are polled on every call. Auto and
            ' still tanks are throttled by the counter, and any other state passes.
            Dim runState = mContextTank.getRunStatusTruly()
            If runState = DalnoLix.ShareModule.EnumTankWorkState.input _
              OrElse runState = DalnoLix.ShareModule.EnumTankWorkState.output Then
                _lastPassPriorityTime = Date.Now
                Return True
            ElseIf runState = DalnoLix.ShareModule.EnumTankWorkState.auto _
                OrElse runState = DalnoLix.ShareModule.EnumTankWorkState.still Then
                ' In auto or still state the counter rises once per refused call, and the
                ' gauge passes when the counter exceeds the interval. From 0 that is one pass in
                ' every nInterval + 2 calls. For example, with interval 3, calls 1 to 4 are
                ' refused and call 5 passes.
                If _GaugePriorityNormalWait > nInterval Then
                    _GaugePriorityNormalWait = 0
                    _lastPassPriorityTime = Date.Now
                    Return True
                Else
                    _GaugePriorityNormalWait += 1
                    Return False
                End If
            Else
                ' Any state other than input, output, auto and still passes every time.
                _lastPassPriorityTime = Date.Now
                Return True
            End If
        End If

    End Function

#End Region
#Region "有助于协议识别仪表信息"
    ''' <summary>
    ''' Communication settings, taken from the gauge config in the constructor; mHide reads its hide
    ''' flag, and Dispose disposes it.
    ''' </summary>
    Public mCommConfig As DalnoLix.Entity.Config_Communication

#End Region
#Region "初始化"

    Public mExtendProperty As GaugeExtendProperty
    ''' <summary>
    ''' Bit set of density methods, copied from the config in readFromBase; the density flag
    ''' properties test its bits.
    ''' </summary>
    Public mDensityMeasureType As Integer
    Private _mPressMeasureType As EnumTankMonitor.EnumPressMeasureType
    Public Property mPressMeasureType As EnumTankMonitor.EnumPressMeasureType
        Get
            Return _mPressMeasureType
        End Get
        Set(value As EnumTankMonitor.EnumPressMeasureType)
            _mPressMeasureType = value
        End Set
    End Property
    Public Overridable Function getPressMeasureType() As EnumTankMonitor.EnumPressMeasureType
        Return mPressMeasureType
    End Function
    Public mCommunicationName As String
    ''' <summary>
    ''' Both arguments are dereferenced straight away, so neither may be Nothing. The data's GID is
    ''' overwritten with the config GID, so the two always match after construction.
    ''' </summary>
    Public Sub New(ByVal pConfig As TM_Gauge_Config, ByVal pData As GaugeData)
        _gaugeConfig = pConfig
        mCommConfig = _gaugeConfig.mCommunicationConfig
        _Data = pData
        ' These subscriptions forward data changes as events of this gauge; Dispose removes them.
        AddHandler _Data.eKeyDataChanged, AddressOf GaugeDataKeyDataChanged
        AddHandler _Data.PropertyChanged, AddressOf datakChanged
        mData.fGaugeGID = _gaugeConfig.fGID
        mExtendProperty = New GaugeExtendProperty(mData.fGaugeGID)

    End Sub
    Protected Overridable Sub SendPropertyChanged(ByVal e As System.ComponentModel.PropertyChangedEventArgs)
        If PropertyChangedEvent IsNot Nothing Then
            RaiseEvent PropertyChanged(Me, e)
        End If
    End Sub
    Private Sub datakChanged(sender As Object, e As System.ComponentModel.PropertyChangedEventArgs)
        ' Forwards the data object's property change with this gauge as the sender, so the view
        ' binds to the gauge, not to its data.
        SendPropertyChanged(e)
    End Sub
    ''' <summary>
    ''' Copies config values into working fields. Until init runs, mAddress reads the data object's
    ''' address field, not the configured meter address.
    ''' </summary>
    Protected Overridable Sub readFromBase()
        If mConfig.mCommunicationConfig IsNot Nothing Then
            mCommunicationName = mConfig.mCommunicationConfig.fName
        End If

        mPressMeasureType = mConfig.fPressMeasureType

        _Data.fGaugeAddress = mConfig.fMeterAddress
        mDensityMeasureType = mConfig.fDensityMeasureType
    End Sub
    ''' <summary>
    ''' A single random generator is shared by every gauge and locked while in use, since Random is
    ''' not thread-safe.
    ''' </summary>
    Private Shared ReadOnly _sharedRandom As New Random
    Public Overridable Function init() As HandleResult
        mExtendProperty.init()
        SyncLock _sharedRandom
            ' Starting each gauge's counter at a random point in the interval spreads the auto and
            ' still passes of gauges on one protocol across different calls.
            _GaugePriorityNormalWait = _sharedRandom.Next(0, MyHub.mModuleMain.mProperty.mNormalTankCommInterval)
            _GaugePriorityHandWait = _sharedRandom.Next(0, MyHub.mModuleMain.mProperty.mHandTankCommInterval)
        End SyncLock
        readFromBase()
        ' Clearing mHalt and setting mInitOK last lets events flow only after the config has been
        ' read.
        _GlobalEvent = MyHub.mBase.mGlobalEvent
        mHalt = False
        mInitOK = True
        Return HandleResult.mOKResult
    End Function
    Public Overridable Function start() As SuccessFailResult
        ' The base start does nothing and succeeds; subclasses override it to begin work.
        Return SuccessFailResult.mSuccessResult
    End Function

#End Region
#Region "密度处理"

    Public Sub setMeasureDensity(ByVal pValue As Decimal?, ByVal pStatus As String)
        ' A manually entered density blocks measured values until that status is removed.
        If mData.fMeasureDensityStatusX.containStatus(DalnoLix.Contracts.Base.EMDataStatus.manualValue) Then Return
        Dim tVaildate = True
        mData.fMeasureDensityStatusX.D = Date.Now
        ' Each check that fails sets a status and marks the value invalid. Nothing tests false
        ' against 200 and 2000, so a missing value gets only the noneValue status.
        If pValue Is Nothing Then
            mData.fMeasureDensityStatusX.trySetStatus(DalnoLix.Contracts.Base.EMDataStatus.noneValue, "无密度值")
            tVaildate = False
        End If
        If pValue IsNot Nothing AndAlso (Double.IsInfinity(pValue) OrElse Double.IsNaN(pValue)) Then
            mData.fMeasureDensityStatusX.trySetStatus(DalnoLix.Contracts.Base.EMDataStatus.exceptionValue, "无效的密度值")
            tVaildate = False
        End If
        ' Only values strictly between 200 and 2000 are accepted. For example, 200 and 2000 are
        ' both rejected, while 850.5 passes.
        If pValue <= 200 Then
            mData.fMeasureDensityStatusX.trySetStatus(DalnoLix.Contracts.Base.EMDataStatus.exceptionValue, "超范围的密度值")
            tVaildate = False
        End If
        If pValue >= 2000 Then
            mData.fMeasureDensityStatusX.trySetStatus(DalnoLix.Contracts.Base.EMDataStatus.exceptionValue, "超范围的密度值")
            tVaildate = False
        End If
        ' The status event is raised while the validation flags are still set. Only after that are
        ' the noneffective statuses removed and the caller's text stored as the other status.
        raiseEventValueStatusChanged(DalnoLix.ShareModule.EnumGaugeValueType.servoDensity, mData.fMeasureDensityStatusX)
        ' The measurement time is updated even when the value is rejected.
        mData.fMeasureDensityTime = Date.Now
        mData.fMeasureDensityStatusX.removeNoneffectiveStatus(False)
        mData.fMeasureDensityStatusX.trySetStatus(DalnoLix.Contracts.Base.EMDataStatus.other, pStatus)
        If tVaildate Then
            ' Only a valid value is written to fMeasureDensity and announced; a rejected value
            ' leaves the previous density in place.
            mData.fMeasureDensityStatusX.setValueOnly(mData.fMeasureDensity, pValue)
            raiseEventValueReceivedHandler(DalnoLix.ShareModule.EnumGaugeValueType.servoDensity, pValue)
        End If
    End Sub
    ''' <summary>
    ''' No validation is done: Nothing or any number is stored and announced, and the time stamps
    ''' are refreshed.
    ''' </summary>
    Public Sub setTemperature(ByVal pTemperature As Double?)
        mData.fTemperature = pTemperature
        mData.fTemperatureTime = Date.Now
        mData.fTemperatureStatusX.removeNoneffectiveStatus(False)
        mData.fTemperatureStatusX.D = Date.Now
        raiseEventValueReceivedHandler(DalnoLix.ShareModule.EnumGaugeValueType.temperature, mData.fTemperature)
    End Sub
    ''' <summary>
    ''' 推送HIMS密度
    ''' </summary>
    ''' <param name="pValue"></param>
    ''' <param name="pStatus"></param>
    ''' <remarks></remarks>
    Public Sub pushHIMSDensity(ByVal pValue As Double, ByVal pStatus As String)
        ' Uses the same manual lock and the same 200 to 2000 exclusive range as setMeasureDensity.
        ' Here the time is set only when the value is valid, and the value is stored with
        ' setActiveAndValue.
        If mData.fMeasureDensityStatusX.containStatus(DalnoLix.Contracts.Base.EMDataStatus.manualValue) Then Return
        Dim tVaildate As Boolean = True
        If Double.IsInfinity(pValue) OrElse Double.IsNaN(pValue) Then
            mData.fMeasureDensityStatusX.trySetStatus(DalnoLix.Contracts.Base.EMDataStatus.exceptionValue, "无效的HIMS密度")
            tVaildate = False
        End If
        If pValue <= 200 Then
            mData.fMeasureDensityStatusX.trySetStatus(DalnoLix.Contracts.Base.EMDataStatus.exceptionValue, "HIMS密度超范围")
            tVaildate = False
        End If
        If pValue >= 2000 Then
            mData.fMeasureDensityStatusX.trySetStatus(DalnoLix.Contracts.Base.EMDataStatus.exceptionValue, "HIMS密度超范围")
            tVaildate = False
        End If
        raiseEventValueStatusChanged(DalnoLix.ShareModule.EnumGaugeValueType.HIMSDensity, mData.fMeasureDensityStatusX)
        If tVaildate Then
            mData.fMeasureDensityStatusX.setActiveAndValue(mData.fMeasureDensity, pValue)
            mData.fMeasureDensityTime = Date.Now
            raiseEventValueReceivedHandler(DalnoLix.ShareModule.EnumGaugeValueType.HIMSDensity, pValue)
        End If

    End Sub
    ''' <summary>
    ''' 计算液位密度
    ''' </summary>
    ''' <param name="pPressureValue"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function pressureToDensity(ByVal pPressureValue As Double) As Double
        ' A pressure that is NaN, zero or negative gives 0 without reading the level.
        If Double.IsNaN(pPressureValue) OrElse
            pPressureValue <= 0 Then Return 0
        ' The stored level is divided by 1000, and a missing level becomes 0, which gives a result
        ' of 0.
        Dim tLevel = Convert.ToDouble(mData.fLevel.GetValueOrDefault() / 1000)
        Dim tLP = mConfig.mLP
        If tLevel <= 0 Then
            Return 0
        Else
            ' Density = pressure / ((level - mLP) × 9.80665) × 1000, rounded to 2 places, using
            ' standard gravity. For example, pressure 80, level 10000 and mLP 0 give 80 / (10 ×
            ' 9.80665) × 1000 = 815.77.
            Return Math.Round(pPressureValue / ((tLevel - tLP) * 9.80665) * 1000, 2)
        End If
    End Function
#End Region
#Region "dispose"
    Public Sub Dispose() Implements IDisposable.Dispose
        ' 不要更改此代码。请将清理代码放入 Dispose(ByVal disposing As Boolean) 中。
        Dispose(True)
        ' Finalization is suppressed because Dispose(True) has already released everything.
        GC.SuppressFinalize(Me)
    End Sub
    Private disposedValue As Boolean = False        ' 检测冗余的调用
    ' IDisposable
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then
                '停止所有code
                Me.mHalt = True
                If _Data IsNot Nothing Then
                    RemoveHandler _Data.eKeyDataChanged, AddressOf GaugeDataKeyDataChanged
                    RemoveHandler _Data.PropertyChanged, AddressOf datakChanged
                    _Data.dispose()
                End If
                MyHub.mBase.mGlobalEvent.raiseBusyInfo(BusyStatusEnum.clearMemory, "系统正在清除命令队列...", EMMessageStatus.info)
                ' Clearing the queue waits up to 3 seconds for the write lock. If the lock is not
                ' taken, the queue is not cleared here, but the field is set to Nothing further
                ' down.
                If mRWLockWaitCommand.TryEnterWriteLock(3000) Then
                    Try
                        _CommandList.Clear()
                    Finally
                        mRWLockWaitCommand.ExitWriteLock()
                    End Try
                End If
                ' Both configs are disposed here, so the gauge owns its config objects and they
                ' must not be shared with a live gauge.
                If mCommConfig IsNot Nothing Then mCommConfig.dispose()
                If _gaugeConfig IsNot Nothing Then _gaugeConfig.dispose()
                If _contextProtocol IsNot Nothing Then
                    ' Reverses bindProtocolEvent, so the protocol no longer holds a reference to
                    ' this gauge through its handler.
                    RemoveHandler _contextProtocol.eCommConnectionChanged, AddressOf ProtocolConnectionChanged
                End If


            End If
            ' The lock is disposed outside the disposing branch, and every reference is then
            ' dropped. Any later member that reads mConfig or mData meets Nothing.
            If _RWLockCommand IsNot Nothing Then
                _RWLockCommand.Dispose()
            End If
            _GlobalEvent = Nothing
            _RWLockCommand = Nothing
            _CommandList = Nothing
            _Data = Nothing
            mContextTank = Nothing
            _contextProtocol = Nothing
            mCommConfig = Nothing
            _gaugeConfig = Nothing
            mExtendProperty = Nothing
        End If
        ' Marks disposal done, so a second Dispose call changes nothing.
        Me.disposedValue = True
    End Sub
#End Region
#Region "仪表配置与数据"
    Public ReadOnly Property mGID As Guid
        Get
            Return mConfig.fGID
        End Get
    End Property
    ''' <summary>
    ''' Address used by the protocol to match packets to this gauge; readFromBase copies it from the
    ''' config into the data.
    ''' </summary>
    Public ReadOnly Property mAddress As Integer Implements IProtocolRequest.mAddress
        Get
            Return _Data.fGaugeAddress
        End Get
    End Property
    ''' <summary>
    ''' 仪表地址是否与设备地址统一起来
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property mIsSeparateDevice As Boolean
        Get
            ' An extend flag that was never set counts as False.
            Return mConfig.mInnerExtend.gaugeAddressAsDeviceAddress.GetValueOrDefault(False)
        End Get
    End Property
    Public ReadOnly Property mConfig As TM_Gauge_Config
        Get
            Return _gaugeConfig
        End Get
    End Property
    ''' <summary>
    ''' Overridable so subclasses can return their own data type; saveData uses that type to choose
    ''' a table.
    ''' </summary>
    Public Overridable ReadOnly Property mData As GaugeData
        Get
            Return _Data
        End Get
    End Property
    Private _gaugeConfig As TM_Gauge_Config
    Private _Data As GaugeData
#End Region
    ''' <summary>
    ''' Set by init and Dispose; the raise and save methods check it.
    ''' </summary>
    Public Property mHalt As Boolean
    Public Property mInitOK As Boolean
#Region "事件处理"
    Private Sub GaugeDataKeyDataChanged(sender As Object, e As EventArgs)
        If eKeyDataChangedEvent IsNot Nothing Then
            ' Re-raises a key-data change with this gauge as the sender and the current data
            ' object in the args.
            RaiseEvent eKeyDataChanged(Me, New GaugeDataEventArgs(_Data))
        End If
    End Sub
    Private Sub ProtocolConnectionChanged(sender As Object, e As DalnoLix.Entity.CommConnectChangedArgs)
        ' Only a loss of connection is handled; this marks the gauge disconnected at once without
        ' the timeout count. A restored connection does nothing here, and recovery waits for
        ' gaugeCommConnected.
        If Not e.mConnected Then
            gaugeDisconnected("仪表" & mGaugeName & "通讯超时.")
        End If
    End Sub
#End Region
#Region "COMMAND"
    Public Function getFirstWaitCommand() As PacketRequestBase Implements IProtocolRequest.getFirstWaitCommand
        ' Dequeue changes the queue, so it takes the write lock, not the read lock. Nothing is
        ' returned both when the 1-second wait fails and when the queue is empty, so callers
        ' cannot tell these cases apart.
        If mRWLockWaitCommand.TryEnterWriteLock(1000) Then
            Try
                If mWaitCommandQueue IsNot Nothing AndAlso mWaitCommandQueue.Count > 0 Then
                    Return mWaitCommandQueue.Dequeue()
                End If
            Finally
                mRWLockWaitCommand.ExitWriteLock()
            End Try
        End If
        Return Nothing
    End Function
    Protected Sub setP1(ByVal pValue As Double, ByVal pStatus As String, ByVal pPressure As DalnoLix.ShareModule.EnumGaugeValueType)
        Dim tValueActive As Boolean = False
        Try
            ' Only P1 is handled; any other value type passed in does nothing.
            If pPressure = DalnoLix.ShareModule.EnumGaugeValueType.P1 Then
                ' Values of 99999 or above and 0 or below are treated as errors. They are stored
                ' and announced as 0 with the exceptionValue status, but they never feed the
                ' density.
                If pValue >= 99999 OrElse pValue <= 0 Then
                    pValue = 0
                    mData.fP1StatusX.trySetStatus(DalnoLix.Contracts.Base.EMDataStatus.exceptionValue, "")
                    raiseEventValueStatusChanged(DalnoLix.ShareModule.EnumGaugeValueType.P1, mData.fP1StatusX)
                Else
                    mData.fP1StatusX.removeNoneffectiveStatus(False)
                    raiseEventValueStatusChanged(DalnoLix.ShareModule.EnumGaugeValueType.P1, mData.fP1StatusX)
                    tValueActive = True
                End If
                mData.fP1 = pValue
                raiseEventValueReceivedHandler(DalnoLix.ShareModule.EnumGaugeValueType.P1, pValue)
                '尝试在压力计算密度
                If mConfig.mAutoPressureToDensity Then '仪表压力计算密度
                    If tValueActive Then
                        ' If the level is Nothing, the comparison yields Nothing, which counts as
                        ' False, so no density is derived without a level.
                        If mData.fLevel >= mConfig.mNotCalcBelow Then '仪表数值存在时才计算
                            Dim tDensity = pressureToDensity(pValue)
                            tDensity += mConfig.mDensityRevise
                            ' The corrected density is clamped to 100 to 2000. A clamped result of
                            ' 100 or 2000 is then rejected by setMeasureDensity, whose range
                            ' excludes 200 and below and 2000 and above.
                            tDensity = Math.Min(2000, (Math.Max(100, tDensity)))
                            setMeasureDensity(tDensity, "")
                        End If
                    End If
                End If
            End If
        Catch e As Exception
            MyHub.mBase.mDebugLog.writeOftenError(Me, e, String.Format("pValue={0},pPressure={1}", pValue, pPressure), "GaugeModbus.setPressure")
        End Try
    End Sub
    Protected Overridable Sub setP2(ByVal pValue As Double, ByVal pStatus As String, ByVal pPressure As DalnoLix.ShareModule.EnumGaugeValueType)
        Try
            ' Unlike P1, an invalid P2 only sets the status, and fP2 keeps its previous value.
            If pValue >= 99999 OrElse pValue <= 0 Then
                pValue = 0
                mData.fP2StatusX.trySetStatus(DalnoLix.Contracts.Base.EMDataStatus.exceptionValue, "")
                raiseEventValueStatusChanged(DalnoLix.ShareModule.EnumGaugeValueType.P2, mData.fP2StatusX)
            Else
                mData.fP2StatusX.removeNoneffectiveStatus(False)
                raiseEventValueStatusChanged(DalnoLix.ShareModule.EnumGaugeValueType.P2, mData.fP2StatusX)
                mData.fP2 = pValue
                raiseEventValueReceivedHandler(DalnoLix.ShareModule.EnumGaugeValueType.P2, pValue)
                ' When this gauge's P2 serves as air pressure and automatic air pressure is on, a
                ' changed reading is written to the global properties and saved under the
                ' airPressure key.
                If mConfig.p2AsAirPressure AndAlso MyHub.mBase.mGlobalProperty.autoAirPressure _
                    AndAlso pValue <> MyHub.mBase.mGlobalProperty.airPressure Then
                    MyHub.mBase.mGlobalProperty.airPressure = pValue
                    MyHub.mBase.mGlobalProperty.save("airPressure")
                End If
            End If

        Catch e As Exception
            MyHub.mBase.mDebugLog.writeOftenError(Me, e, String.Format("pValue={0},pPressure={1}", pValue, pPressure), "GaugeModbus.setPressure")
        End Try
    End Sub


    Protected _GaugeLevelAlarm As DalnoLix.Contracts.Base.EnumAlertType
    Protected _RWLockCommand As ReaderWriterLockSlim
    Protected _IsCommDirectly As Boolean
    ''' <summary>
    ''' Created eagerly here; the queue getter only recreates it after Dispose has set it to
    ''' Nothing.
    ''' </summary>
    Protected _CommandList As Queue(Of PacketRequestBase) = New Queue(Of PacketRequestBase)
    Public ReadOnly Property mWaitCommandQueueCount As Integer Implements IProtocolRequest.mWaitCommandQueueCount
        Get
            ' Returns 0 when the read lock is not obtained within 3 seconds, so 0 does not prove
            ' the queue is empty.
            If mRWLockWaitCommand.TryEnterReadLock(3000) Then
                Try
                    Return mWaitCommandQueue.Count

                Finally
                    mRWLockWaitCommand.ExitReadLock()
                End Try
            End If
            Return 0
        End Get
    End Property
#End Region

End Class
