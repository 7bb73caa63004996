' Runs tank monitoring over an OPC client connection and plugs it into the base protocol's
' lifecycle of init, start, heartbeat and dispose. Startup and the first heartbeat create an
' OpcClientAdapter. The adapter hands incoming data to getInputMessage, which passes it to the
' shared receive handling instead of sending request packets. Each later heartbeat checks the
' connection, raises a one-time lost-connection message and alert, and retries the adapter every
' 30 seconds once the wait time has passed. Backup and virtual channels are refused, and gauge
' patrol and command sending are no-ops.
Imports Lorvinix.ShareModuleV200
Imports DalnoLix.Entity
Imports Lorvinix.DBProxy.DBArmor
Imports Lorvinix.OpcClient
Imports DalnoLix.ShareModuleV201
Imports DalnoLix.HostView

'储罐通讯模块:OPC
Public Class ProtocolOPC
    Inherits TankProtocolBase
    '当前通讯模块所对应的配置实体对像
    Public mOPCClientConnectConfig As DalnoLix.Entity.Config_OPCClientConnectInfo
    '-------------------------------------------------------------------------------
    Private _OpcClientAdapter As OpcClientAdapter

#Region "protected override函数----"
    '创建主通讯对像，
    Protected Overrides Function createMainAdapter() As SuccessFailResult
        Try
            ' Assigning through mIOAdapter casts the new adapter to OpcClientAdapter. The callback
            ' sends everything the adapter receives to getInputMessage.
            mIOAdapter = New OpcClientAdapter(mCommConfig, mGaugeList, New DGReceiveData(AddressOf Me.getInputMessage))
            _commChannelType = EMCommChannelType.Opc

            ' The adapter is initialised only after it is stored and the channel type is set. An
            ' exception from construction or init is logged and returned as a failure carrying its
            ' message.
            mIOAdapter.init() '在这里启动IO对像的创建
            Return SuccessFailResult.mSuccessResult
        Catch ex As Exception
            MyHub.mBase.mDebugLog.writerError(Me, ex, "ProtocolOPC.createIOAdapter")
            Return SuccessFailResult.createFailResult("创建通迅对像时出现错误：" & ex.Message)
        End Try
    End Function
    '-------------------------------------------------------------------------------
    Protected Overrides Function createBackAdapter() As SuccessFailResult
        ' OPC has only a main channel, so asking for a backup or virtual channel fails instead of
        ' silently succeeding.
        Return SuccessFailResult.createFailResult("当前OPC通讯不支持备用通迅口")

    End Function
    '-------------------------------------------------------------------------------
    Protected Overrides Function createVirtualAdapter() As SuccessFailResult
        Return SuccessFailResult.createFailResult("当前OPC通讯不支持虚拟通迅口")
    End Function

    '巡检,没有巡检这么一说
    Public Overrides Sub heartBeat()
        ' The adapter is created lazily here, so the connection check only runs from the next
        ' heartbeat after creation.
        If mIOAdapter Is Nothing Then
            createIOAdapter(EMCommChannelType.Opc) '创建通信通道
        Else
            patrolCIU() '检测CIU状态
        End If
    End Sub
    Protected Overrides Sub patrolCIU()
        If _Halt = True Then Exit Sub
        If mIOAdapter.disConnected = True Then
            Me.disconnectedCommon()
            ' The lost-connection message and alert fire only on the first heartbeat that finds
            ' the link down. That heartbeat also records _LastTryTime; later disconnected beats
            ' only raise the try count.
            If _connectCIUTryCount <= 0 Then
                _connectCIUTryCount = 1
                _LastTryTime = DateTime.Now
                MyHub.mModuleMain.mEvent.raiseTMMessage(mIOAdapter, EnumTankMonitor.EnumTMMessage.lostConnect, "OPC中断", EMMessageStatus.Warning)
                MyHub.mModuleMain.mAlert.addCommAlert("OPC通讯异常", "与OPC Server通讯中断，请检查与OPC Server的连接是否正常",
                                                      "中断", DalnoLix.Contracts.Base.EnumAlertType.commLost, Me.mOPCClientConnectConfig.fHostName, Me.mGID)
            Else
                _connectCIUTryCount += 1
            End If
        End If

        '检测在通讯中断后的一段时间到来时 还未到重连时间则？ 解决在第一次连接时没有与OPC服务建立连接
        If Not mCIUFound Then
            Dim lSpan As TimeSpan = DateTime.Now.Subtract(_LastTryTime) '经过了多长时间
            ' Rounded elapsed seconds must be at least _CIUWaitSecond and a multiple of 30. With a
            ' 60-second wait, 89.6 s rounds to 90 and triggers a restart, while 75 s does not, so
            ' whether a restart happens depends on when the heartbeats fall.
            If lSpan.TotalSeconds >= _CIUWaitSecond AndAlso Convert.ToInt32(lSpan.TotalSeconds) Mod 30 = 0 Then
                MyHub.mModuleMain.mEvent.raiseTMMessage(Me.mIOAdapter, EnumTankMonitor.EnumTMMessage.lostConnect, "OPCServer中断,正在尝试恢复连接", EMMessageStatus.Warning)
                If restartIOAdapter().mResult <> EMSuccessFail.resultSuccess Then
                    MyHub.mModuleMain.mEvent.raiseTMMessage(Me.mIOAdapter, EnumTankMonitor.EnumTMMessage.lostConnect, "尝试重启OPC通讯失败", EMMessageStatus.Fail)
                End If
            End If
        End If
    End Sub
    '发送搜索CIU的数据包
    Protected Overrides Sub sendSearchCIUCommand()
    End Sub

    '巡检储罐仪表
    Protected Overrides Function patrolGauge() As SuccessFailResult
        Return SuccessFailResult.mSuccessResult
    End Function
    '给储罐发送巡检命令------------------------------------------------------------
    Protected Overrides Function sendGaugePatrolCommand(ByVal pGauge As GaugeBase) As ProcessResult
        Return ProcessResult.mEndResult
    End Function
#End Region

#Region "属性,方法----"
    Public Overrides Property mIOAdapter() As IOAdapterBase
        Get
            ' The property reads and writes the typed adapter field, so setting any other
            ' IOAdapterBase type throws an InvalidCastException.
            Return _OpcClientAdapter
        End Get
        Set(ByVal Value As IOAdapterBase)
            _OpcClientAdapter = DirectCast(Value, OpcClientAdapter)
        End Set
    End Property
    Protected Function getGauge(ByVal pGID As Guid) As GaugeOpc
        Try
            ' Single throws when no gauge, or more than one, has the GID, and a non-OPC gauge
            ' makes the cast throw. The catch turns each of these cases into Nothing.
            Return DirectCast(mGaugeList.Values.Single(Function(p) p.mGID = pGID), GaugeOpc)
        Catch ex As Exception
            Return Nothing
        End Try
    End Function
#End Region

#Region "接口函数----"
    Public Overrides ReadOnly Property mIsRun() As Boolean
        Get
            ' The module counts as running only when an adapter exists and reports itself
            ' connected.
            If mIOAdapter Is Nothing Then
                Return False
            Else
                If mIOAdapter.disConnected Then
                    Return False
                Else
                    Return True
                End If
            End If
        End Get
    End Property
    Public Overrides Function init() As HandleResult
        ' These checks make init throw before base initialisation when the constructor found no
        ' OPC extension config or its ProgID is empty.
        If mOPCClientConnectConfig Is Nothing Then Throw New InitException("无有效的OPC配置信息")
        If String.IsNullOrEmpty(mOPCClientConnectConfig.fProgID) Then Throw New InitException("OPC服务名称不能为空")
        MyHub.mBase.mGlobalEvent.raiseBusyInfo(BusyStatusEnum.loadDataBase, "初始化OPC模块...")
        Return MyBase.init
    End Function
    Public Overrides Function start() As SuccessFailResult
        ' The channel is created before base start runs.
        createIOAdapter(DalnoLix.ShareModule.EMCommChannelType.Opc) '创建通迅通道
        Return MyBase.start
    End Function
    '接收主通道的传入数据，并进行处理
    Public Overrides Sub getInputMessage(ByVal pMessage() As Byte)
        ' The raw bytes are not used here; shared receive handling does the processing.
        receiveMessageCommon()
    End Sub
    '运行主通迅口,如果存在虚拟通迅子模块，运行虚拟通迅口
    Public Overrides Function runMainComm() As SuccessFailResult
        _commChannelType = EMCommChannelType.Opc
        Return restartIOAdapter()
    End Function
    Protected Overrides Function sendCommandBase(ByVal pSendData As PacketRequestBase) As SuccessFailResult
        ' Data arrives through the adapter callback rather than request packets, so sending is a
        ' no-op, just like the gauge patrol methods above.
        Return SuccessFailResult.mDoNothingResult
    End Function
    '释放资源
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If _OpcClientAdapter IsNot Nothing Then
                _OpcClientAdapter.Dispose()
            End If
        End If
        ' The field and config are cleared on both dispose paths, but the adapter is disposed only
        ' when disposing is True.
        _OpcClientAdapter = Nothing
        mOPCClientConnectConfig = Nothing
        MyBase.Dispose(disposing)
    End Sub

    Public Sub New(ByVal pCommConfig As DalnoLix.Entity.Config_Communication, ByVal pManager As TankProtocolManager)
        MyBase.New(pCommConfig.mGID, pManager)
        mCommConfig = pCommConfig
        ' The OPC settings come from the communication config's inner extension object; init
        ' rejects the result if it is Nothing.
        mOPCClientConnectConfig = mCommConfig.getInnerExtendObject(Of DalnoLix.Entity.Config_OPCClientConnectInfo)()
    End Sub


    Public Shared Function config(ByVal pGaugeConfig As TM_Gauge_Config) As Boolean
        Dim lDLG = New DlgOPCGauge
        Try
            lDLG.mGaugeConfig = pGaugeConfig
            lDLG.ShowDialog()
            ' The result reports whether the user changed the gauge config in the dialog. Errors
            ' are logged and shown, then return False, and Finally disposes the dialog on both
            ' paths.
            Return lDLG.mChanged
        Catch ex As Exception
            MyHub.mBase.mDebugLog.writerError("MeterConfig.MoreParameter", ex)
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, MyHub.mBase.appTitle)
            Return False
        Finally
            lDLG.Dispose()
        End Try
    End Function

    '运行备用通迅口
    Public Overrides Function runBackupComm() As SuccessFailResult
        ' Because no backup channel exists, running it returns a do-nothing result rather than a
        ' failure.
        Return SuccessFailResult.mDoNothingResult
    End Function
#End Region
End Class
