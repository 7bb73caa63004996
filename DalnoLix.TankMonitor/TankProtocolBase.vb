' Abstract base for one tank-gauge communication channel. After init(pComm) and start, a timer
' ticks a heartbeat that checks whether the field unit still answers, sends one queued command, or
' polls the gauges in turn. Subclasses build and send packets and create the adapters. The channel
' can switch its adapter between main, backup and a virtual channel relayed by a remoting partner,
' and _patrolLock keeps heartbeats and switches from overlapping. The single command held in
' _SentCommandData must answer, be resent or be given up before anything else is sent. Partner
' responses are cached by command string, and gauge values go to parser classes found by
' reflection and matched by name.
Imports System.Reflection
Imports System.Threading
Imports Lorvinix.ShareModuleV200
Imports Lorvinix.Remoting
Imports DalnoLix.Entity
Imports DalnoLix.Entity.EnumTankMonitor
Imports Lorvinix.DBProxy.DBArmor
Imports DalnoLix.ShareModuleV201

Public MustInherit Class TankProtocolBase
    Implements idisposable, ITankProtocolHostView, IProtocolRequest

    Public MustOverride Property mIOAdapter As IOAdapterBase
    Public MustOverride ReadOnly Property mIsRun As Boolean
    ''' <summary>
    ''' Raw response bytes keyed by the request's ToString text. It is created on first write and
    ''' guarded by _RWLockCommCache.
    ''' </summary>
    Protected _CommDataCache As Dictionary(Of String, Byte())
    Private _RWLockCommCache As New Threading.ReaderWriterLock



    ''' <summary>
    ''' Counts cache misses while a remoting request is still pending. requestCommCacheData uses it
    ''' to give up on that request after a few misses.
    ''' </summary>
    Private _requestTryCount As Integer = 0
    Public Delegate Sub returnVirtualCommRequest2Handler(pCommGID As Guid, pResponseData As String)
    ''' <summary>
    ''' Set while a remoting request is pending. returnVirtualCommRequest uses it to send the answer
    ''' back to the partner, and clearing it allows a new request on the next cache miss.
    ''' </summary>
    Private returnVirtualCommRequestCaller As returnVirtualCommRequest2Handler
    Private Delegate Sub useVirtualCommHandler()
    ''' <summary>
    ''' Becomes True after the first relevant remoting status event, so the automatic switch to the
    ''' virtual channel happens at most once.
    ''' </summary>
    Private _firstConvertToVirtual As Boolean = False

#Region "获取通讯数据缓存"

    ''' <summary>
    ''' Stores or overwrites the response for this request. A later requestCommCacheData only hits
    ''' it when the partner's command string equals pCmd.ToString.
    ''' </summary>
    Protected Sub addCommCache(pCmd As PacketEnrafRequest)
        Dim xKey As String = pCmd.ToString
        Try

            ' ReaderWriterLock.AcquireWriterLock throws if the lock is not free within 1000 ms.
            ' The outer Catch then logs it and the entry is not stored.
            _RWLockCommCache.AcquireWriterLock(1000)
            Try
                If Me._CommDataCache Is Nothing Then Me._CommDataCache = New Dictionary(Of String, Byte())
                If Me._CommDataCache.ContainsKey(xKey) Then
                    Me._CommDataCache(xKey) = pCmd.mResponse.mResponseBufferBytes
                Else
                    Me._CommDataCache.Add(xKey, pCmd.mResponse.mResponseBufferBytes)
                End If
            Finally
                _RWLockCommCache.ReleaseWriterLock()
            End Try
        Catch ex As Exception
            mBase.mDebugLog.writeOftenError(Me, ex, "Remoting.Add" & Me.mPortName, "TankProtocolBaseRemoting.addCommCache")
        End Try
    End Sub


    ''' <summary>
    ''' Forwards the response of a remoting-originated request to the partner asynchronously, keyed
    ''' by this channel's config GID. The pending caller is cleared in every case, so the next cache
    ''' miss may issue a fresh request.
    ''' </summary>
    Protected Sub returnVirtualCommRequest(pCmd As PacketEnrafRequest)
        If pCmd.mIsRemotingRequest AndAlso Me.returnVirtualCommRequestCaller IsNot Nothing Then
            Me.returnVirtualCommRequestCaller.BeginInvoke(Me.mCommConfig.mGID, CType(pCmd.mResponse, PacketProtocolBase).mResponseString, Nothing, Nothing)
        End If
        Me.returnVirtualCommRequestCaller = Nothing
    End Sub

    ''' <summary>
    ''' Empties the response cache under the writer lock. Dispose calls it before the cache itself
    ''' is released.
    ''' </summary>
    Protected Sub clearCommCahce()
        Try
            _RWLockCommCache.AcquireWriterLock(1000)
            Try
                If Me._CommDataCache Is Nothing Then Return
                Me._CommDataCache.Clear()
            Finally
                _RWLockCommCache.ReleaseWriterLock()
            End Try
        Catch ex As Exception
            mBase.mDebugLog.writerError("clearCommCahce", ex)
        End Try
    End Sub

    ''' <summary>
    ''' 接收PC-Remoting的请求数据,接收到的数据是缓存中的数据,
    ''' 若缓存中没有的数据,Tank通讯类应该想终端发出新的请求
    ''' </summary>
    Public Function requestCommCacheData(pCmdString As String) As String
        ' On a hit it returns the cached bytes as ASCII text. On a miss it returns an empty string
        ' and at most one device request is in flight. Trace: miss 1 sends a request and sets the
        ' count to 0, misses 2 to 4 raise the count to 3, miss 5 drops the pending caller, and
        ' miss 6 sends a new request.
        Try
            _RWLockCommCache.AcquireReaderLock(1000)
            Try
                '解析出命令
                Dim mResult As String = String.Empty
                If Me._CommDataCache Is Nothing Then
                    mResult = String.Empty
                ElseIf Me._CommDataCache.ContainsKey(pCmdString) Then
                    mResult = System.Text.ASCIIEncoding.ASCII.GetString(Me._CommDataCache(pCmdString))
                Else
                    '没有数据,创建一个新的请求
                    If Me.returnVirtualCommRequestCaller Is Nothing Then
                        Me.returnVirtualCommRequestCaller = AddressOf returnVirtualCommRequest2
                        ' The request is addressed to this channel's CIU address, and a command
                        ' string that fails to parse sends nothing.
                        Dim xReq As New PacketEnrafRequest(Me.mCIUAddress)
                        If xReq.parseCommandString(pCmdString) Then
                            '会自动加入到协议管理器的请求中
                            xReq.mIsRemotingRequest = True
                            ' The adapter queues the request on this protocol, so the normal
                            ' heartbeat sends it. The answer later reaches addCommCache and
                            ' returnVirtualCommRequest through the subclass.
                            Dim xAdapter As New EnrafProtocolRequesAdapter(Me)
                            xAdapter.request(xReq)
                        End If
                        Me._requestTryCount = 0
                    Else
                        If Me._requestTryCount > 2 Then
                            Me._requestTryCount = 0
                            Me.returnVirtualCommRequestCaller = Nothing
                        Else
                            Me._requestTryCount += 1
                        End If
                    End If
                    mResult = String.Empty
                End If
                Return mResult
            Finally
                _RWLockCommCache.ReleaseReaderLock()
            End Try
        Catch ex As Exception
            mBase.mDebugLog.writeOftenError(Me, ex, "TankProtocolBaseRemoting.requestCommCacheData", "TankProtocolBaseRemoting.requestCommCacheData")
            Return String.Empty
        End Try
    End Function

    ''' <summary>
    ''' 有虚拟客户端的请求的应答返回
    ''' </summary>
    Protected Sub returnVirtualCommRequest2(pCommGID As Guid, pResponseData As String)
        ' Runs on a delegate BeginInvoke thread, so the partner notification does not block the
        ' receive path.
        MyHub.mModuleMain.mRemoting.responseCommData(pCommGID, pResponseData)
    End Sub

    ''' <summary>
    ''' 把PC-Hub返回的通讯实际终端响应信息缓存起来
    ''' </summary>
    Public Sub responseCommCacheData(pData As String)
        ' Treats text relayed from the partner as bytes received on a virtual port. The global
        ' comm-message event is raised first, then the bytes go through the same getInputMessage
        ' parsing path as real adapter input.
        Dim xResponseBuffer As Byte() = System.Text.ASCIIEncoding.ASCII.GetBytes(pData)
        Dim xPortName As String = "虚拟串口"
        mBase.mGlobalEvent.raiseCommMessageEvent(DalnoLix.Entity.ModShareDefind.EMCommMessageClass.eRecieveData,
                                                 xResponseBuffer, mCommConfig, xPortName)
        Me.getInputMessage(xResponseBuffer)
    End Sub


    Private Sub _GlobalEvent_eRemotingStatusChange(sender As Object, e As RemotingStatusChangeEventArgs)
        ' The switch to virtual happens at most once per object: only on the first connected
        ' event, and only if the adapter is not already virtual. A changeToMaster event also
        ' uses up this one chance, so a later connected event does not switch.
        If e.mStatus = EnumRemotingStatus.isSlaver AndAlso Not _firstConvertToVirtual AndAlso Not Me.mIsUseVirtualComm Then
            _firstConvertToVirtual = True
            Me.useVirtualComm()
        ElseIf e.mStatus = EnumRemotingStatus.changeToMaster Then
            _firstConvertToVirtual = True
        End If
    End Sub

    ''' <summary>
    ''' Success here only means the switch was started. useVirtualComm runs on another thread
    ''' through BeginInvoke, waits up to 5 s for _patrolLock, and reports its own outcome to the
    ''' message center.
    ''' </summary>
    Protected Function runVirtualComm() As SuccessFailResult
        Dim xResult As YesNoResult = Me.haveVirtualComm
        If xResult.mResult = EMYesNo.resultYes Then
            Dim mResult As SuccessFailResult = SuccessFailResult.createSuccessResult(String.Format("{0}真实串口中断,启用虚拟串口...", Me.mCommConfig.fName))
            Dim x = New useVirtualCommHandler(AddressOf Me.useVirtualComm)
            x.BeginInvoke(Nothing, Nothing)
            Return mResult.getSelf()
        Else
            Return SuccessFailResult.createFailResult(String.Format("{0}无冗余机器或冗余机器无法连接,继续使用主串口连接", Me.mCommConfig.fName))
        End If
    End Function

    ''' <summary>
    ''' Order matters. The partner is told to take the real port before the local adapter is closed
    ''' and the virtual one is created and started. If _patrolLock is not gained within 5 s the
    ''' switch is dropped silently.
    ''' </summary>
    Protected Overridable Sub useVirtualComm()
        If Not System.Threading.Monitor.TryEnter(Me._patrolLock, 5000) Then Return
        Try
            MyHub.mModuleMain.mRemoting.commandPartnerUseActualComm(Me.mCommConfig.mGID)
            '监测到远程控制中断时,主动关闭真实端口
            '并尝试启用虚拟串口
            Me.closeIOAdapter()

            Dim mResult As SuccessFailResult = Me.createIOAdapter(EMCommChannelType.eVirtual)
            If mResult.mResult = EMSuccessFail.resultSuccess Then
                '完成后申请由远程控制的电脑中止真实串口
                mIOAdapter.start()
                mBase.mMessageCenter.addMessage(Me.mPortName & "启用虚拟通讯口", EMMessageStatus.eSuccess, EMGlobalMessageShowLocation.eComm)
            Else
                mBase.mMessageCenter.addMessage(Me.mPortName & "启用虚拟通讯口失败:" & mResult.mInfo, EMMessageStatus.eFail, EMGlobalMessageShowLocation.eComm)
            End If

        Catch ex As Exception
            mBase.mDebugLog.writerError(Me, ex, "TankProtocolBase.useVirtualComm")
            Dim xMessage As String = String.Format("启动虚拟串口{0}时出现错误:{1}", Me.mIOAdapter.portName, ex.Message)
            mBase.mMessageCenter.addMessage(xMessage, EMMessageStatus.eWarning, EMGlobalMessageShowLocation.eComm)
        Finally
            System.Threading.Monitor.Exit(Me._patrolLock)
        End Try
    End Sub

    ''' <summary>
    ''' Moves back from the virtual adapter to a real TankCommunicationAdapter. It returns at once
    ''' when the current adapter is already real, and proceeds when there is no adapter at all.
    ''' After the real port starts, the partner is told to go virtual.
    ''' </summary>
    Public Overridable Sub runMainCommFromVirtual()
        If Not System.Threading.Monitor.TryEnter(Me._patrolLock, 3000) Then Return
        Try

            If Me.mIOAdapter IsNot Nothing AndAlso Not Me.mIOAdapter.mIsVirtual() Then Return
            '远程控制中断时,主动关闭虚拟端口
            '并尝试启用真实串口
            If Me.mIOAdapter IsNot Nothing Then
                mBase.mDebugLog.writerTrace("关闭虚拟通讯口" & Me.mPortName, MyHub.mModuleMain.getExtendName)
                Me.mIOAdapter.Dispose()
                Me.mIOAdapter = Nothing
            End If
            '关闭完成后重启真实端口
            mBase.mDebugLog.writerTrace("生成真实通讯口" & Me.mPortName, MyHub.mModuleMain.getExtendName)
            ' Builds the real adapter directly instead of through createIOAdapter. getInputMessage
            ' is passed as its receive callback.
            Me.mIOAdapter = New TankCommunicationAdapter(Me.mCommConfig, AddressOf Me.getInputMessage, mCommConfig.mSlaveMode)
            Me.mIOAdapter.init()
            Me.mIOAdapter.start()
            mBase.mDebugLog.writerDebug("真实通讯口启用", Me.mPortName & "useActualComm")
            MyHub.mModuleMain.mEvent.raiseTMIOInfo(Me.mIOAdapter, "真实通讯口启用", DalnoLix.Contracts.Base.EMMessageStatus.eFail)

            mBase.mDebugLog.writerDebug("通知伙伴机", Me.mPortName & "useActualComm")
            '完成后申请由远程控制的电脑中止虚拟串口
            MyHub.mModuleMain.mRemoting.commandPartnerUseVirtualComm(Me.mCommConfig.mGID)
        Catch ex As Exception
            Dim xMessage As String = String.Format("启动真实通讯口{0}时出现错误:{1}", Me.mIOAdapter.portName, ex.Message)
            mBase.mMessageCenter.addMessage(xMessage, EMMessageStatus.eWarning, EMGlobalMessageShowLocation.eComm)
            MyHub.mModuleMain.mEvent.raiseTMIOInfo(Me.mIOAdapter, xMessage, DalnoLix.Contracts.Base.EMMessageStatus.eError)
        Finally
            System.Threading.Monitor.Exit(Me._patrolLock)
        End Try
        ' Not reached when the lock is not gained or when the early Return above is taken, since
        ' that Return leaves the Sub after the Finally.
        mBase.mDebugLog.writerDebug("真实通讯口切换完毕", Me.mPortName & "useActualComm")
    End Sub
#End Region

#Region "状态属性"
    ''' <summary>
    ''' Gives the same answer as isVirtualComm: False when there is no adapter.
    ''' </summary>
    <Obsolete("使用isVirtualComm代替")>
    Public ReadOnly Property mIsUseVirtualComm As Boolean
        Get
            If Me.mIOAdapter IsNot Nothing Then
                Return Me.mIOAdapter.mIsVirtual
            End If
            Return False
        End Get
    End Property

    Private _GID As Guid
    Public ReadOnly Property mGID As Guid
        Get
            Return Me._GID
        End Get
    End Property


    Protected _commChannelType As EMCommChannelType = EMCommChannelType.eMain

    ''' <summary>
    ''' Stores only the identity and the owning manager. init(pComm) must run before start, because
    ''' the heartbeat needs mCommConfig and the adapter.
    ''' </summary>
    Public Sub New(ByVal pGID As Guid, ByVal pManager As TankProtocolManager)
        Me._GID = pGID
        Me._Manager = pManager
    End Sub

    Public Property mInitOK As Boolean

#End Region

#Region "通讯中断事件"
    Public Event eMessageNotReceived As TankProtocolDefind.InstrumentMessageNotReceiveEventHandler Implements ITankProtocolHostView.eMessageNotReceived

    Public Event eCommConnectionChanged As EventHandler(Of DalnoLix.Entity.CommConnectChangedArgs) Implements ITankProtocolHostView.eCommConnectionChanged

    ''' <summary>
    ''' 仪表未收到回复
    ''' </summary>
    Protected Overridable Sub reportNotReceivedSentCommand(pPakcet As PacketRequestBase)
        ' The default text is used when either send time is missing. Both events carry the request
        ' bytes, so listeners can tell which command went unanswered.
        Dim xMessage As String = "未收到信息回复"
        If pPakcet.mRequestTime IsNot Nothing AndAlso pPakcet.mFirstRequestTime IsNot Nothing Then
            Dim xTimeSpend As TimeSpan = Date.Now.Subtract(Me._SentCommandData.mFirstRequestTime.Value)
            xMessage = String.Format("接收失败,第一次发送时间{0},共耗时{1}毫秒，共发送{2}次，未收到信息应答",
                                     pPakcet.mFirstRequestTime.Value.ToString("HH:mm:ss"),
                                     Convert.ToInt32(xTimeSpend.TotalMilliseconds),
                                     _SentCommandData.mTryCounter)
        End If
        mBase.mGlobalEvent.raiseCommMessageEvent(DalnoLix.Entity.ModShareDefind.EMCommMessageClass.eRequestNotReceived, pPakcet.mRequestBufferBytes, mCommConfig, xMessage)
        RaiseEvent eMessageNotReceived(Me, pPakcet)

    End Sub
#End Region

#Region "等待发送的请求命令"
    Protected _RWLockCommand As Threading.ReaderWriterLockSlim
    Public ReadOnly Property mRWLockWaitCommand As System.Threading.ReaderWriterLockSlim Implements IProtocolRequest.mRWLockWaitCommand
        Get
            ' Created lazily on first access. Dispose disposes it and sets it to Nothing, so a
            ' later access builds a fresh lock.
            If Me._RWLockCommand Is Nothing Then Me._RWLockCommand = New Threading.ReaderWriterLockSlim
            Return Me._RWLockCommand
        End Get
    End Property
    ''' <summary>
    ''' 发送的命令列表队列
    ''' </summary>
    Protected _CommandList As Queue(Of PacketRequestBase)
    Public ReadOnly Property mWaitCommandQueue As Queue(Of PacketRequestBase) Implements IProtocolRequest.mWaitCommandQueue
        Get
            ' getFirstWaitCommand and mWaitCommandQueueCount work on this same queue instance.
            ' init replaces it with a new empty queue.
            If Me._CommandList Is Nothing Then Me._CommandList = New Queue(Of PacketRequestBase)
            Return Me._CommandList
        End Get
    End Property

    Private ReadOnly Property ITankProtocolHostView_mWaitCommandQueue As Queue(Of PacketRequestBase) Implements ITankProtocolHostView.mWaitCommandQueue
        Get
            Return Me.mWaitCommandQueue
        End Get
    End Property

#End Region

#Region "处理通讯中断"
    ''' <summary>
    ''' The list of received bytes. This class only clears and releases it on Dispose.
    ''' </summary>
    Protected _ReceivedBuffer As New List(Of Byte)
    ''' <summary>
    ''' The time of the last good receipt, set by receiveMessageCommon and on the first timer tick.
    ''' patrolCIU and patrolVirtualCIU measure the silence from it against _CIUWaitSecond.
    ''' </summary>
    Protected _LastReceiveTime As Date
    Protected _LastTryTime As Date
    Protected _LockInputMessage As Object = New Object
    ''' <summary>
    ''' The one request sent and not yet answered. While set, checkSentCommandIsNothing holds back
    ''' the next heartbeat until the command times out and is resent or given up.
    ''' </summary>
    Protected _SentCommandData As PacketRequestBase
    ''' <summary>
    ''' Recursion is allowed because checkSentCommandIsNothing holds the upgradeable read lock when
    ''' clearSentCommand takes the write lock on the same thread.
    ''' </summary>
    Protected _lockSentCommandData As Threading.ReaderWriterLockSlim = New Threading.ReaderWriterLockSlim(Threading.LockRecursionPolicy.SupportsRecursion)

    ''' <summary>
    ''' The state counter for the real-channel timeout cycle in patrolCIU. At 0 or less it raises
    ''' the alarm, from 1 to 10 it searches the CIU, and above 10 it changes the channel.
    ''' </summary>
    Protected _connectCIUTryCount As Integer = 0
    Protected _connectVCIUTryCount As Integer = 0
    Private _CIUFound As Boolean = True
    Private _CIUFoundCounter As Integer = 0

    Protected _CIUDisconnectedSecondAlarm As Boolean

    ''' <summary>
    ''' 是否发现关联仪表
    ''' </summary>
    Public Property mCIUFound As Boolean
        Get
            Return Me._CIUFound
        End Get
        Set(ByVal value As Boolean)
            Me._CIUFound = value
        End Set
    End Property

    Private ReadOnly Property ITankProtocolHostView_mCIUFound As Boolean Implements ITankProtocolHostView.mCIUFound
        Get
            Return Me.mCIUFound
        End Get
    End Property

    ''' <summary>
    ''' 临时设置找到CIU,用于远程操作
    ''' </summary>
    Protected Sub setTempCIUFound()
        Me._CIUFound = True
    End Sub

#End Region

#Region "按顺序发送请求"

    Private _lastBeatTime As Date = Date.Now

    Private _heartBeatErrorCount As Integer

    ''' <summary>
    ''' 与下位仪表通迅的心跳
    ''' 一次只发一个命令
    ''' </summary>
    Public Overridable Sub heartBeat()
        '检测到Remoting,接管控制
        If _Halt Then Return
        ' With mSkipBX set, presence checking is skipped and the unit is always treated as found.
        If Me.mCommConfig.mSkipBX Then
            Me.mCIUFound = True
        ElseIf Me.isVirtualComm Then
            '虚拟串口不主动检测CIU，而由上位机上伙伴电脑通知,连接超时时上位信号指示
            Me.patrolVirtualCIU()
        Else
            Me.patrolCIU()
        End If

        ' While the unit is missing, only the presence checks above run; no queued or patrol
        ' commands are sent.
        If Not Me.mCIUFound Then Return

        '如果有请求的命令，则发送，并立即返回。
        Dim xResult As ProcessResult = patrolWaitCommand(Me)
        ' At most one command goes out per heartbeat. Queued commands on the protocol come first,
        ' and gauge patrol or a CIU search runs only when that queue produced nothing.
        If xResult.mResult = EMProcessResult.resultEnd AndAlso xResult.mStatus = EMSuccessFail.resultDoNothing Then
            If Me.mGaugeList Is Nothing OrElse Me.mGaugeList.Count = 0 Then
                sendSearchCIUCommand()
            Else
                Dim mPatrolResult As SuccessFailResult = patrolGauge()
                If mPatrolResult.mResult = EMSuccessFail.resultFail OrElse mPatrolResult.mResult = EMSuccessFail.resultDoNothing Then
                    sendSearchCIUCommand()
                End If
            End If
        End If


    End Sub

    ''' <summary>
    ''' 判定主机是否存在
    ''' </summary>
    Protected Overridable Sub patrolCIU()
        '发送失败,检测下位机是否存在
        Dim xSpan As TimeSpan = Date.Now.Subtract(Me._LastReceiveTime)
        ' Once the silence passes _CIUWaitSecond, each heartbeat moves the counter on. Trace: at 0
        ' the alarm is raised and the unit marked lost, at 1 to 10 a CIU search is sent, and at 11
        ' the channel is changed and the counter goes to -1 then 0. Each round is 12 heartbeats,
        ' and a new alarm is raised at the start of each round.
        If xSpan.TotalSeconds > _CIUWaitSecond Then
            If Me._connectCIUTryCount <= 0 Then
                MyHub.mModuleMain.mEvent.raiseTMMessage(Me.mIOAdapter, EnumTMMessage.eConnectRequest, "通讯中断" & CInt(xSpan.TotalSeconds) & "秒", EMMessageStatus.eFail)
                '报警
                MyHub.mModuleMain.mAlert.addCommAlert("通讯异常", "通讯中断，请检查CIU和计算机之间连接或设置是否正确", CInt(xSpan.TotalSeconds) & "秒",
                                                      DalnoLix.Contracts.Base.EnumAlertType.Critical, Me.mIOAdapter.portName, Me.mGID)
                Me.disconnectedCommon()
            ElseIf Me._connectCIUTryCount > 10 Then
                Me._connectCIUTryCount = -1
                '重新尝试2分钟后还连不上，则转入下一个串口
                Me._restartTryCounter += 1
                '达到最大重试重启串口次数,重启应用
                If mBase.mGlobalProperty.mAutoRestartWhenCommDisconnection Then
                    ' _restartTryCounter rises by one per channel change and is reset only by a
                    ' good receipt. Example: with mAutoRestartDisconnectionMinute = 5 the limit is
                    ' 30, so the restart prompt comes on the 31st change in a row.
                    If Me._restartTryCounter > mBase.mGlobalProperty.mAutoRestartDisconnectionMinute * 6 Then
                        _restartTryCounter = 0
                        ' The prompt asks the user to confirm with a 30-second timeout.
                        ' restartAppWhenDisconnection acts on the answer.
                        mBase.mMessageCenter.addRequestMessage("通讯中断超时，系统即将重启!", AddressOf Me.restartAppWhenDisconnection,
                                                               EMConfirmType.eYesNo, Guid.Empty, 30, Nothing)
                    End If

                End If

                ' After a successful change the unit is marked found at once, so the next
                ' heartbeats send commands over the new channel. The next missing reply starts the
                ' timeout cycle again.
                Dim xChangeResult As SuccessFailResult = Me.changeComm
                If xChangeResult.mResult = EMSuccessFail.resultSuccess Then
                    Me.setTempCIUFound()
                    mBase.mMessageCenter.addMessage("通讯口切换" & xChangeResult.mInfo, EMMessageStatus.eSuccess, EMGlobalMessageShowLocation.eComm, EMImportanceDegree.eNormal)
                ElseIf xChangeResult.mResult = EMSuccessFail.resultFail Then
                    mBase.mMessageCenter.addMessage("通讯口切换失败" & xChangeResult.mInfo, EMMessageStatus.eError, EMGlobalMessageShowLocation.eComm, EMImportanceDegree.eNormal)
                End If

            Else
                '发出查询CIU命令，降低检测报警频率
                Me.sendSearchCIUCommand()
            End If
            Me._connectCIUTryCount += 1
        Else
            ' A reply arrived within the wait window, so the round restarts and the next loss
            ' raises a fresh alarm.
            Me._connectCIUTryCount = 0
            '仪表反馈正常
            Me.mCIUFound = True
        End If

    End Sub

    Private Sub restartAppWhenDisconnection(pState As ETCombinedMessage)
        ' Yes or OK sets the restart flag and closes the main form. Any other answer only logs
        ' that the restart was cancelled.
        If pState.fHandleResult = EMMessageHandleResult.eYes Or pState.fHandleResult = EMMessageHandleResult.eOK Then
            mBase.mRestartFlag = True
            MyHub.globalMainFormAdapter.getForm.Close()
        Else
            mBase.mMessageCenter.addMessage("用户取消了系统重启，通讯可能无法恢复!", EMMessageStatus.eFail, EMGlobalMessageShowLocation.eLog, EMImportanceDegree.eHigher)
        End If
    End Sub

    ''' <summary>
    ''' 虚拟串口的主机检测,用于中止虚拟串口对串口的控制
    ''' 在判定连接成功时，申请远程控制电脑中止虚拟串口
    ''' </summary>
    Protected Sub patrolVirtualCIU()
        ' A virtual channel is never marked lost. During silence the counter counts heartbeats,
        ' and runMainComm is tried on the 12th silent heartbeat and then on every 11th, because
        ' the counter resets to 1 rather than 0.
        Dim xSpan As TimeSpan = Date.Now.Subtract(Me._LastReceiveTime)
        If xSpan.TotalSeconds > _CIUWaitSecond Then
            '虚拟串口连续获取不到信号时，默认找到
            Me.setTempCIUFound()
            '远程每5秒检测一次主串口
            If Me._connectVCIUTryCount <= 10 Then
                Me._connectVCIUTryCount += 1
            Else
                Me._connectVCIUTryCount = 1
                Dim xResult As SuccessFailResult = Me.runMainComm
                If xResult.mResult = EMSuccessFail.resultSuccess Then
                    mBase.mMessageCenter.addMessage(xResult.mInfo, EMMessageStatus.eSuccess)
                ElseIf xResult.mResult = EMSuccessFail.resultFail Then
                    mBase.mMessageCenter.addMessage(xResult.mInfo, EMMessageStatus.eError)
                End If
            End If
        Else
            Me._connectVCIUTryCount = 0
        End If
    End Sub

    ''' <summary>
    ''' 按顺序发送仪表的巡检命令
    ''' </summary>
    Protected Overridable Function patrolGauge() As SuccessFailResult
        ' The return ends this heartbeat's gauge work. heartBeat then sends a CIU search instead.
        If _Halt Then Return SuccessFailResult.createDoNothingResult("对像已终止")
        If Me.mGaugeList Is Nothing OrElse Me.mGaugeList.Count = 0 Then Return SuccessFailResult.createDoNothingResult("没有配置仪表对像")

        Dim mResult As SuccessFailResult
        Dim xResult As ProcessResult
        Dim xGauge As GaugeBase
        Dim xTryCounter As Integer
        ' A gauge whose patrol was sent but not finished is resent before anything else. A failed
        ' resend drops it and the walk below continues. A successful resend returns, and the
        ' pending gauge is cleared once the gauge reports the end.
        If Me._patrolWaitGauge IsNot Nothing Then
            xResult = Me.sendGaugePatrolCommand(Me._patrolWaitGauge)
            If xResult.mStatus <> EMSuccessFail.resultSuccess Then
                '已发送了等待的命令，将等待的管理对像清空，继续循检
                Me._patrolWaitGauge = Nothing
                mBase.mMessageCenter.addNotSaveMessage(xResult.mInfo, EMMessageStatus.eFail, EMGlobalMessageShowLocation.eComm, EMImportanceDegree.eLow)
            Else
                If xResult.mResult = EMProcessResult.resultEnd Then Me._patrolWaitGauge = Nothing
                Return xResult.toSuccessFailResult
            End If
        End If

        ' The enumerator keeps its position between calls, so each call resumes the walk.
        ' xTryCounter counts wraps to the start, which gives up to 11 passes, and with no
        ' enumerator the method returns DoNothing.
        While Me._GaugeEnumerator IsNot Nothing AndAlso xTryCounter <= 10
            If Me._GaugeEnumerator.MoveNext Then
                If _Halt Then Return SuccessFailResult.createDoNothingResult("对像已终止")
                xGauge = CType(Me._GaugeEnumerator.Current, GaugeBase)
                If xGauge Is Nothing Then
                    mBase.mDebugLog.writerDebug("pGauge is nothing", "Protocol.A")
                    Return SuccessFailResult.createFailResult("错误的仪表对像")
                End If

                ' While a priority gauge is set, the walk skips to it and then clears it, so a
                ' gauge with several queued commands is served on consecutive heartbeats.
                If Me.mPriorityGauge IsNot Nothing Then
                    If Not xGauge.Equals(Me.mPriorityGauge) Then
                        Continue While
                    Else
                        mPriorityGauge = Nothing
                    End If
                End If

                ' The gauge's own queued commands come before its patrol command. If more remain,
                ' it becomes the priority gauge for the next call.
                xResult = patrolWaitCommand(xGauge)
                If xResult.mStatus = EMSuccessFail.resultSuccess Then
                    If xResult.mResult = EMProcessResult.resultContinue Then
                        mPriorityGauge = xGauge
                    End If
                    Return xResult.toSuccessFailResult
                Else

                    xResult = Nothing
                End If

                ' Before the first wrap only gauges whose checkPriority is true get a patrol
                ' command, and after one wrap every gauge qualifies. Example: gauges A, B, C with
                ' the walk just past A and only C prioritised: B is skipped, C is polled. The next
                ' call wraps and polls A.
                If xTryCounter >= 1 OrElse xGauge.checkPriority Then
                    If Not Me.mAutoPatrol Then
                        mBase.mDebugLog.writerDebug("停止循检", "Protocol.A")
                        Return SuccessFailResult.mDoNothingResult
                    Else

                        ' Gauges with mStopAutoPatrol set are passed over. A failed send is only
                        ' logged and the walk moves to the next gauge.
                        If Not xGauge.mStopAutoPatrol Then
                            xResult = Me.sendGaugePatrolCommand(xGauge)
                            If xResult.mStatus = EMSuccessFail.resultSuccess Then
                                If xResult.mResult = EMProcessResult.resultContinue Then
                                    '命令已送，但终端没有响应
                                    Me._patrolWaitGauge = xGauge
                                End If
                                Return xResult.toSuccessFailResult
                            ElseIf xResult.mStatus = EMSuccessFail.resultFail Then
                                mBase.mMessageCenter.addNotSaveMessage(xResult.mInfo, EMMessageStatus.eFail, EMGlobalMessageShowLocation.eComm, EMImportanceDegree.eLow)
                            End If

                            xResult = Nothing
                        End If
                    End If
                End If
            Else
                xTryCounter += 1
                Me._GaugeEnumerator.Reset()
            End If
        End While

        Return SuccessFailResult.mDoNothingResult
    End Function

    ''' <summary>
    ''' 协议接收数据的等待时间,超时时,认为数据接收失败
    ''' </summary>
    ''' <remarks>默认3000毫秒</remarks>
    Protected ReadOnly Property fReceiveDelay As UInt16
        Get
            ' Without an extend object the receive timeout is 3000 ms. fReceiveDelay is UInt16, so
            ' the largest possible value is 65535 ms.
            If Me.mCommConfigExtend IsNot Nothing Then Return Me.mCommConfigExtend.fReceiveDelay
            Return 3000
        End Get
    End Property

    Protected Overridable Function checkSentCommandIsNothing() As Boolean
        '检测上一条命令，如果仪表没反馈，则经过至少500毫秒或接收等待时间后
        '再允许下一次循检
        If Me._lockSentCommandData.TryEnterUpgradeableReadLock(100) Then
            Try
                If Me._SentCommandData IsNot Nothing Then
                    If Me._SentCommandData.mRequestTime IsNot Nothing Then
                        Dim xSpan As TimeSpan = Date.Now.Subtract(Me._SentCommandData.mRequestTime.Value)
                        If xSpan.TotalMilliseconds < Math.Max(500, fReceiveDelay) Then
                            Return False
                        Else
                            If Not Me.clearSentCommand Then
                                Return False
                            End If
                        End If
                    Else
                        ' A command with no recorded send time is handled as timed out at once.
                        If Not Me.clearSentCommand Then
                            Return False
                        End If
                    End If
                End If
                Return True
            Finally
                Me._lockSentCommandData.ExitUpgradeableReadLock()
            End Try
        Else
            ' If the lock is not gained within 100 ms the heartbeat is skipped, as if a command
            ' were still in flight.
            Return False
        End If

    End Function

    ''' <summary>
    ''' Each call raises mTryCounter. Up to _tryCountMax the same packet is resent and False keeps
    ''' the heartbeat waiting. Above it the command is reported as unanswered and dropped. Example:
    ''' with _tryCountMax 2 and a counter starting at 0, it is resent twice and given up on the
    ''' third timeout. With the default 0 it is given up on the first.
    ''' </summary>
    Protected Function clearSentCommand() As Boolean
        If Me._lockSentCommandData.TryEnterWriteLock(100) Then
            Try
                If Me._SentCommandData IsNot Nothing Then
                    Me._SentCommandData.mTryCounter += 1
                    If Me._SentCommandData.mTryCounter > Me._tryCountMax Then
                        Me.reportNotReceivedSentCommand(Me._SentCommandData)
                        Me._SentCommandData = Nothing
                        ' The jump leaves the Try block, so the Finally releases the write lock
                        ' before L100 runs. An empty slot also reaches L100 and returns True.
                        GoTo L100
                    Else
                        Me._SentCommandData.mUserData = String.Format("第{0}次重新发送", Me._SentCommandData.mTryCounter)
                        Me.sendCommandBase(Me._SentCommandData)
                        Return False
                    End If
                End If
            Finally
                _lockSentCommandData.ExitWriteLock()
            End Try
L100:
            ' A dropped command also ends any pending remoting request, so the partner's next
            ' cache miss can send a new one.
            If Me.returnVirtualCommRequestCaller IsNot Nothing Then Me.returnVirtualCommRequestCaller = Nothing
            Return True
        Else
            Return False
        End If
    End Function
#End Region

#Region "处理仪表列表"
    Protected _GaugeEnumerator As IEnumerator
    Protected _GaugeCount As Integer = 1
    Protected _patrolLock As Object = New Object

    Public mCIUAddress As Integer = 0
    Protected _viaCIU As Boolean
    Public mAutoPatrol As Boolean

    ''' <summary>
    ''' The default of 60 s is replaced in init by the module's mCIUWaitMaxSecond.
    ''' </summary>
    Protected _CIUWaitSecond As Integer = 60
    Protected _gaugeWaitSecond As Integer = 5
    ''' <summary>
    ''' Loaded from the channel's extend in init(pComm). clearSentCommand compares the resend
    ''' counter against it.
    ''' </summary>
    Protected _tryCountMax As Integer = 0

    ''' <summary>
    ''' Keyed by gauge address, so each address holds one gauge.
    ''' </summary>
    Protected mGaugeList As New Dictionary(Of Integer, GaugeBase)
    Public mPriorityGauge As GaugeBase

    Protected _patrolWaitGauge As GaugeBase
    ''' <summary>
    ''' 添加仪表到仪表组，RS485对应子站的每个仪表，RS232下只有一个
    ''' </summary>
    Public Sub addGauge(ByVal pGauge As GaugeBase)
        ' A gauge with an address already present is ignored and the first gauge registered keeps
        ' that address.
        If Not mGaugeList.ContainsKey(pGauge.mData.fGaugeAddress) Then mGaugeList.Add(pGauge.mData.fGaugeAddress, pGauge)
    End Sub

    Protected Function getGauge(pGID As Guid) As GaugeBase
        ' Enumerable.Single throws when no gauge or more than one gauge has this GID.
        Return Me.mGaugeList.Values.Single(Function(p) p.mGID = pGID)
    End Function

#End Region

#Region "Timer定时器"
    Protected _restartTryCounter As Integer = 0

    Protected _pause As Boolean = False
    Protected xCycleTimerCtrl As System.Timers.Timer
    Private _firstBegin As Boolean = False
    ''' <summary>
    ''' Parsers are loaded first. The first tick comes after 5000 ms and only starts the adapter;
    ''' that tick then sets the interval to 50 ms for the heartbeat.
    ''' </summary>
    Public Overridable Function start() As SuccessFailResult
        searchParseEntity()
        _firstBegin = True
        xCycleTimerCtrl = New System.Timers.Timer(5000)
        AddHandler xCycleTimerCtrl.Elapsed, AddressOf Me.xCycleTimerCtrl_Elapsed
        xCycleTimerCtrl.Enabled = True
        Return SuccessFailResult.mSuccessResult
    End Function

    Protected Sub xCycleTimerCtrl_Elapsed(ByVal sender As Object, ByVal e As System.Timers.ElapsedEventArgs)

        ' Once the host or this protocol is halted, the timer unhooks itself and stops.
        If mBase Is Nothing OrElse mBase.mHalt OrElse _Halt Then
            Me.closeTimer()
            Return
        End If

        If mModuleMain.mSuspend OrElse Me._pause Then Return
        ' The count grows on every tick and is reset only when a tick gets _patrolLock. A run of
        ' more than 100000 ticks that miss the lock, about 83 minutes at 50 ms, reports the port
        ' as not working.
        Me._heartBeatErrorCount += 1
        If Not Monitor.TryEnter(Me._patrolLock, 50) Then
            GoTo l100
        End If
        Try
            If Me._firstBegin Then
                Me._firstBegin = False
                Me.xCycleTimerCtrl.Interval = 50
                ' Starting the silence clock here gives the device a full _CIUWaitSecond to answer
                ' before the first alarm.
                Me._LastReceiveTime = Date.Now
                Try
                    If Me.mIOAdapter IsNot Nothing Then
                        Dim mResult As SuccessFailResult = Me.mIOAdapter.start
                        If mResult.mResult <> EMSuccessFail.resultSuccess Then
                            '可能是NPort控制软件造成串口打不开，等待一分钟后再次提醒
                            Dim xMessage As String = String.Format("启动通讯{0}时出现错误:{1}", Me.mIOAdapter.portName, mResult.mInfo)
                            mBase.mMessageCenter.addMessage(xMessage, EMMessageStatus.eError, EMGlobalMessageShowLocation.eMessageBox, EMImportanceDegree.eHigher, 60)
                        End If
                    End If

                Catch ex As Exception
                    mBase.mDebugLog.writerError("TankProtocolBase.xCycleTimerCtrl_Elapsed.firstBegin", ex)
                    Dim xMessage As String = String.Format("启动通讯{0}时出现错误:{1}", Me.mIOAdapter.portName, ex.Message)
                    mBase.mMessageCenter.addMessage(xMessage, EMMessageStatus.eWarning, EMGlobalMessageShowLocation.eComm)
                End Try
                Return
            End If
            ' The Finally releases _patrolLock on every path, including the early Return on the
            ' first tick.
            Me.heartBeatBegin()
        Catch ex As Exception
            mBase.mDebugLog.writeOftenError(Me, ex, Nothing, "TankProtocolBase.xCycleTimerCtrl_Elapsed")
        Finally
            Me._heartBeatErrorCount = 0
            System.Threading.Monitor.Exit(Me._patrolLock)
        End Try
l100:
        If Me._heartBeatErrorCount > 100000 Then
            Me._heartBeatErrorCount = 0
            Dim message As String = "通讯口" & Me.mPortName & "无法正常工作，请排除故障以后重启软件或电脑。"
            mBase.mAppLog.addSystemLog(EMLogType.eSystem_Exception, mModuleMain.getExtendKey, message)
            mBase.mMessageCenter.addMessageBoxMessage(message, EMMessageStatus.eWarning, 120)
            Return
        End If
    End Sub

    ''' <summary>
    ''' 按顺序发送命令，如果有列表则优先列表
    ''' 急迫的信号会跳转到优先级最高的位置
    ''' </summary>
    Private Sub heartBeatBegin()
        '正在中止？
        '有请求，则中止此循检
        If mBase Is Nothing OrElse mBase.mHalt OrElse _Halt Then Return
        ' Both gates must pass: no command in flight, and at least cycleInterval since the last
        ' beat. Example: with the default 500 ms and 50 ms ticks, about nine of every ten ticks
        ' return here.
        If Not Me.checkSentCommandIsNothing Then Return
        Dim xSpan As TimeSpan = Date.Now.Subtract(Me._lastBeatTime)
        If xSpan.TotalMilliseconds < Me.cycleInterval Then Return

        Me._lastBeatTime = Date.Now
        Me.heartBeat()
    End Sub

    ''' <summary>
    ''' 关闭定时器
    ''' </summary>
    Protected Sub closeTimer()
        ' Only unhooks the handler and disables the timer. Dispose releases the timer object.
        If Me.xCycleTimerCtrl Is Nothing Then Return
        RemoveHandler xCycleTimerCtrl.Elapsed, AddressOf xCycleTimerCtrl_Elapsed
        Me.xCycleTimerCtrl.Enabled = False
    End Sub


    Public ReadOnly Property cycleInterval As Integer
        Get
            ' The default heartbeat spacing is 500 ms. heartBeatBegin compares it with the time
            ' since the last beat.
            If Me.mCommConfigExtend IsNot Nothing Then Return Me.mCommConfigExtend.fPatrolInterval
            Return 500
        End Get

    End Property

    ''' <summary>
    ''' 按顺序发生等待中的命令
    ''' </summary>
    Protected Function patrolWaitCommand(pObject As IProtocolRequest) As ProcessResult
        If Me._Halt Then Return ProcessResult.createEndResult(EMSuccessFail.resultDoNothing)
        If pObject Is Nothing Then Return ProcessResult.createEndResult(EMSuccessFail.resultDoNothing)
        Dim xCommand As PacketRequestBase = pObject.getFirstWaitCommand()
        ' A dequeued command whose send fails is not requeued. The result is resultDoNothing, the same as
        ' an empty queue.
        If xCommand IsNot Nothing AndAlso sendCommandBase(xCommand).mResult = EMSuccessFail.resultSuccess Then

            ' resultContinue tells the caller that more commands wait on this object. patrolGauge
            ' then keeps the gauge as the priority gauge.
            If pObject.mWaitCommandQueueCount > 0 Then
                Return ProcessResult.mContinueResult
            Else
                Return ProcessResult.mEndResult
            End If
        Else
            Return ProcessResult.createEndResult(EMSuccessFail.resultDoNothing)
        End If
    End Function

#End Region

#Region "启用通讯口"

    Public ReadOnly Property mIsUseBackupComm As Boolean
        Get
            If Me.mIOAdapter IsNot Nothing Then
                Return Me.mIOAdapter.mIsBackup
            End If
            Return False
        End Get
    End Property

    Public Function init(ByVal pComm As DalnoLix.Entity.Config_Communication) As SuccessFailResult
        mCommConfig = pComm
        ' _tryCountMax and mCIUAddress come from the channel's extend (a serial port's CIU address,
        ' the unit address of a Modbus TCP channel) and otherwise stay 0.
        If TypeOf pComm.mExtend Is CommExtendBase Then
            Dim xExtend As CommExtendBase = CType(pComm.mExtend, CommExtendBase)
            Me._tryCountMax = xExtend.maxTryCount
            mCIUAddress = xExtend.mAddress
        End If

        ' Other protocol types leave mCommConfigExtend unchanged, and it starts as Nothing. In
        ' that case the 3000 ms receive delay and 500 ms patrol interval defaults apply.
        If pComm.fProtocolType = DalnoLix.Entity.EnumProtocolType.eModbusTCPClient Then
            mCommConfigExtend = pComm.getInnerExtendObject(Of ModbusTcpClientExtend)()
        ElseIf pComm.fProtocolType = DalnoLix.Entity.EnumProtocolType.eENRAF Then
            mCommConfigExtend = pComm.getInnerExtendObject(Of EnrafGPUSerialPortExtend)()
        ElseIf pComm.fProtocolType = DalnoLix.Entity.EnumProtocolType.eModbusRTU Then
            mCommConfigExtend = pComm.getInnerExtendObject(Of ModbusRTUClientExtend)()
        ElseIf pComm.fProtocolType = DalnoLix.Entity.EnumProtocolType.eOPCClient Then
            mCommConfigExtend = pComm.getInnerExtendObject(Of DalnoLix.Entity.Config_OPCClientConnectInfo)()
        End If

        Me.mProtocolType = pComm.fProtocolType
        ' Runs the overridable init, which needs mCommConfig set above, because bindBackupComm
        ' reads it.
        init()
        Return SuccessFailResult.mSuccessResult
    End Function

    Public Overridable Function runMainComm() As SuccessFailResult
        ' Returns a busy failure if _patrolLock is not gained within 3 s. On success the old
        ' adapter is closed before the main one is created and started.
        If System.Threading.Monitor.TryEnter(Me._patrolLock, 3000) Then
            Try
                Me.closeIOAdapter()

                Dim xResult As SuccessFailResult = Me.createIOAdapter(EMCommChannelType.eMain)
                If xResult.mResult = EMSuccessFail.resultSuccess Then
                    Me.mIOAdapter.start()
                    xResult.appendInfo("启动主通讯口" & mCommConfig.fName)
                    Return xResult.getSelf
                Else
                    Return xResult.getSelf
                End If
            Catch ex As Exception
                mBase.mDebugLog.writerError(Me, ex, "TankProtocolBase.runMainComm")
                Return SuccessFailResult.createFailResult("重启主通讯口遇到问题:" & ex.Message)
            Finally
                Monitor.Exit(Me._patrolLock)
            End Try
        Else
            Return SuccessFailResult.createFailResult("通讯口忙，无法切换到主通讯，稍候再试")
        End If
    End Function

    Public ReadOnly Property mPortName As String '注册通讯口名称
        Get
            If Me.mIOAdapter IsNot Nothing Then
                Return Me.mIOAdapter.portName
            End If
            ' With no adapter yet, the configured channel name stands in as the port name.
            Return Me.mCommConfig.fName
        End Get
    End Property

    Private ReadOnly Property ITankProtocolHostView_mPortName As String Implements ITankProtocolHostView.mPortName
        Get
            Return Me.mPortName
        End Get
    End Property

    Protected Sub closeIOAdapter()
        If Me.mIOAdapter IsNot Nothing Then
            ' The adapter is halted before Dispose runs.
            mIOAdapter.mHalt = True
            mIOAdapter.Dispose()
        End If
        Me.mIOAdapter = Nothing
        ' The in-flight command is dropped so it is not resent through the next adapter. If the
        ' write lock is not gained within 100 ms, the command stays in place.
        If _lockSentCommandData.TryEnterWriteLock(100) Then
            Try
                Me._SentCommandData = Nothing
            Finally
                _lockSentCommandData.ExitWriteLock()
            End Try
        End If
    End Sub

    '由配置管理器保证同一时间只启动一个通讯模块
    '由通讯模块保证同时间只启用一个通讯口

    Protected disposedValue As Boolean = False ' 检测冗余的调用
    ''' <summary>
    ''' 关闭所有相关对像属性，并将引用设置为空
    ''' </summary>
    Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
        ' _Halt is set before anything else, so timer ticks that are already running return early.
        Me._Halt = True
        If Not Me.disposedValue Then
            ' The handler init added goes with the protocol: a disposed protocol follows no redundancy switch.
            If Me._GlobalEvent IsNot Nothing Then RemoveHandler _GlobalEvent.eTMRemotingStatusChange, AddressOf _GlobalEvent_eRemotingStatusChange
            ' TryEnter without a timeout does not wait. If a heartbeat holds the lock, this
            ' ordered shutdown is skipped, but the references below are still released.
            If disposing AndAlso Monitor.TryEnter(Me._patrolLock) Then

                Try
                    mBase.mGlobalEvent.raiseBusyInfo(BusyStatusEnum.eClosing, "系统正在关闭通讯协议...", DalnoLix.Contracts.Base.EMMessageStatus.eNothing)
                    '线程中止
                    Me.closeTimer()
                    Me.closeIOAdapter()

                    clearCommCahce()
                    '清锁请求队列
                    If Me.mRWLockWaitCommand.TryEnterWriteLock(3000) Then
                        Try
                            If Me._CommandList IsNot Nothing Then Me._CommandList.Clear()
                        Finally
                            Me.mRWLockWaitCommand.ExitWriteLock()
                        End Try
                    End If
                    If Me._ReceivedBuffer IsNot Nothing Then Me._ReceivedBuffer.Clear()
                    '清空仪表缓存
                    If Me.mGaugeList IsNot Nothing AndAlso Me.mGaugeList.Count > 0 Then Me.mGaugeList.Clear()

                    If _ProtocolParseEntitys IsNot Nothing Then _ProtocolParseEntitys.Clear()
                Finally
                    System.Threading.Monitor.Exit(Me._patrolLock)
                    ' Once disposed, _patrolLock is Nothing.
                    Me._patrolLock = Nothing
                End Try
            End If
            If Me.xCycleTimerCtrl IsNot Nothing Then Me.xCycleTimerCtrl.Dispose()
            Me.xCycleTimerCtrl = Nothing
            If Me.mIOAdapter IsNot Nothing Then Me.mIOAdapter.Dispose()
            Me._RWLockCommCache = Nothing
            Me._CommDataCache = Nothing
            If Me._lockSentCommandData IsNot Nothing Then Me._lockSentCommandData.Dispose()
            Me._lockSentCommandData = Nothing

            If _RWLockCommand IsNot Nothing Then Me._RWLockCommand.Dispose()
            Me._RWLockCommand = Nothing
            Me._GaugeEnumerator = Nothing
            Me._SentCommandData = Nothing
            Me.mIOAdapter = Nothing
            Me._ReceivedBuffer = Nothing
            Me.mCommConfig = Nothing
            Me.mCommConfigExtend = Nothing

            Me.mPriorityGauge = Nothing
            Me.mGaugeList = Nothing
            Me._CommandList = Nothing
            Me._Manager = Nothing
            Me._ProtocolParseEntitys = Nothing
        End If
        ' A second call finds disposedValue set and only sets _Halt again.
        Me.disposedValue = True
    End Sub

    ' VB added code to enable this class to properly implement [IDisposable].
    Public Overloads Sub Dispose() Implements IDisposable.Dispose
        ' 不要更改此代码。请将清除代码放入上面的 Dispose(disposing As Boolean) 中。
        Dispose(True)
        ' GC.SuppressFinalize(Me) runs after Dispose(True), so the garbage collector will not
        ' finalize this object.
        GC.SuppressFinalize(Me)
    End Sub

#End Region


#Region "虚拟方法"

    ''' <summary>
    ''' The base does nothing. Subclasses parse incoming bytes here, and it is the receive callback
    ''' given to the real adapter and used for partner-relayed data.
    ''' </summary>
    Public Overridable Sub getInputMessage(ByVal pMessage() As Byte)

    End Sub

    ''' <summary>
    ''' Returns a ProcessResult. resultContinue means the patrol was sent but the gauge has not
    ''' finished, and patrolGauge then keeps the gauge for a resend.
    ''' </summary>
    Protected MustOverride Function sendGaugePatrolCommand(pGauge As GaugeBase) As ProcessResult
    Protected MustOverride Sub sendSearchCIUCommand()
    Protected MustOverride Function sendCommandBase(pSendData As PacketRequestBase) As SuccessFailResult

    Public Overridable Function init() As HandleResult
        ' Order matters: the backup binding needs mCommConfig and the manager list, and the
        ' remoting handler added here is removed again in Dispose.
        Me.bindBackupComm()
        Me._Halt = False
        _CommandList = New Queue(Of PacketRequestBase)
        Me._GlobalEvent = mBase.mGlobalEvent
        AddHandler _GlobalEvent.eTMRemotingStatusChange, AddressOf _GlobalEvent_eRemotingStatusChange
        ' This overwrites the 60-second default for the silence limit used by both CIU checks.
        Me._CIUWaitSecond = mModuleMain.mProperty.mCIUWaitMaxSecond
        mBase.mMessageCenter.addMessage(Me.mCommConfig.fName & "通讯模块初始化完成", EMMessageStatus.eNothing)
        Return HandleResult.mOKResult
    End Function
#End Region

#Region "切换通讯口"
    ''' <summary>
    ''' 把关联的通讯配置和自身绑定
    ''' </summary>
    Public Overridable Function bindBackupComm() As SuccessFailResult
        ' Only RS232 channels get a backup. The first assistant config whose fAssistGID equals
        ' this channel's GID is bound, and haveBackupComm and createIOAdapter read it later.
        If Me.mCommConfig Is Nothing OrElse Me._Manager Is Nothing OrElse Me._Manager.mCommunicationList.Count <= 0 Then Return SuccessFailResult.mDoNothingResult
        If Me.mCommConfig.fMediaType = DalnoLix.Entity.EMMediaType.eRS232 Then
            For Each xConfig As DalnoLix.Entity.Config_Communication In Me._Manager.mCommunicationList
                If xConfig.fIsAssistant AndAlso xConfig.fAssistGID = Me.mCommConfig.mGID Then
                    Me.mCommConfig.mBackupPort = xConfig
                    Return SuccessFailResult.mSuccessResult
                End If
            Next
        End If

        Return SuccessFailResult.mDoNothingResult
    End Function


    ''' <summary>
    ''' 检查字符串是否为十六进制数字
    ''' </summary>
    Protected Function isHexNumberChar(pChar As Char) As Boolean
        ' Case-insensitive through ToUpper, so 'a' and 'A' both give True and 'G' gives False.
        Select Case Char.ToUpper(pChar)
            Case "0", "1", "2", "3", "4", "5", "6", "7", "8", "9", "A", "B", "C", "D", "E", "F"
                Return True
            Case Else
                Return False
        End Select
    End Function
#End Region

#Region "关闭优先度高以下的通讯口"

    Private ReadOnly Property ITankProtocolHostView_mProtocolType As DalnoLix.Entity.EnumProtocolType Implements ITankProtocolHostView.mProtocolType
        Get
            Return Me.mProtocolType
        End Get
    End Property

    Public Overridable ReadOnly Property mAddress As Integer Implements IProtocolRequest.mAddress
        Get
            Return mCIUAddress
        End Get
    End Property


    ''' <summary>
    ''' 是否中止
    ''' </summary>
    Public Property mHalt As Boolean
        Get
            Return _Halt
        End Get
        Set(value As Boolean)
            ' Setting True stops the timer and halts the adapter. Setting False changes only the
            ' flag and does not restart the timer.
            _Halt = value
            If Me._Halt Then
                Me.closeTimer()
                If Me.mIOAdapter IsNot Nothing Then
                    Me.mIOAdapter.mHalt = True
                End If
            End If
        End Set
    End Property

    ''' <summary>
    ''' 接收到信息
    ''' </summary>
    Protected Overridable Sub receiveMessageCommon()

        ' Runs for every good receipt. The connection-change events and counter resets fire only
        ' on the change from lost to found.
        If Not Me.mCIUFound Then
            MyHub.mModuleMain.mEvent.raiseTMMessage(Me.mIOAdapter, EnumTMMessage.eConnectRequest, "通讯恢复", EMMessageStatus.eSuccess)
            mBase.mGlobalEvent.raiseCommConnectChanged(Me, Me.mGID, True, Me._commChannelType)
            Me._connectCIUTryCount = 0
            Me._connectVCIUTryCount = 0
            Me.mCIUFound = True
            Me._CIUDisconnectedSecondAlarm = False
            RaiseEvent eCommConnectionChanged(Me, New DalnoLix.Entity.CommConnectChangedArgs(Me.mGID, True, Me._commChannelType))
        End If
        Me._CIUFoundCounter += 1
        ' The counter wraps after 1000000, so the Mod 10 test keeps working. Every 10th receipt
        ' raises a "communicating" message.
        If Me._CIUFoundCounter > 1000000 Then Me._CIUFoundCounter = 0
        ' Any reply restarts the count toward the automatic application restart and the silence
        ' clock.
        Me._restartTryCounter = 0
        Me._LastReceiveTime = Date.Now
        If Not MyHub.mModuleMain.mProperty.mCommAlertKeepOnConnected Then MyHub.mModuleMain.mAlert.removeInstrumentAlert(TankAlert.mCommPortAlertClassGID, Me.mGID)

        If Me._CIUFoundCounter Mod 10 = 0 Then MyHub.mModuleMain.mEvent.raiseTMMessage(Me.mIOAdapter, EnumTMMessage.eConnectRequest, "正在通讯", EMMessageStatus.eSuccess)


    End Sub
    ''' <summary>
    ''' 通讯中断
    ''' </summary>
    Protected Overridable Sub disconnectedCommon()
        ' The local event fires only on the change from found to lost, but the global event is
        ' raised on every call.
        If Me.mCIUFound Then
            Me.mCIUFound = False
            RaiseEvent eCommConnectionChanged(Me, New DalnoLix.Entity.CommConnectChangedArgs(Me.mGID, False, Me._commChannelType))
        End If
        mBase.mGlobalEvent.raiseCommConnectChanged(Me, Me.mGID, False, Me._commChannelType)
    End Sub

    ''' <summary>
    ''' 创建通讯口
    ''' </summary>
    Protected Overridable Function restartIOAdapter() As SuccessFailResult
        ' Setting _pause makes timer ticks return at once, so no heartbeat runs while the adapter
        ' is rebuilt. The Finally clears it on every path.
        Me._pause = True
        Dim xCounter As Integer = 0
        Try
            Do
                If Me.mHalt Then Return SuccessFailResult.mDoNothingResult
                xCounter += 1
                Try

                    Me.closeIOAdapter()
                    Dim xResult As SuccessFailResult = Me.createIOAdapter(Me._commChannelType)
                    If xResult.mResult = EMSuccessFail.resultSuccess Then
                        ' A result without an exception, whether success or failure, returns at
                        ' once. Only exceptions cause a retry.
                        Return Me.mIOAdapter.start
                    Else
                        Return xResult.getSelf
                    End If

                Catch ex2 As Exception
                    ' Exceptions 1 to 3 each wait 1 s and retry. The 4th reports the loss and
                    ' falls through to the failure result, so the loop's limit of 10 is never
                    ' reached.
                    If xCounter > 3 Then
                        mBase.mDebugLog.writerError(Me, ex2, "重启通讯类失败.")
                        MyHub.mModuleMain.mEvent.raiseTMMessage(Me.mIOAdapter, EnumTMMessage.eConnectRequest, "重启通讯失败,通讯中断", EMMessageStatus.eError)
                        mBase.mGlobalEvent.raiseCommConnectChanged(Me, Me.mGID, False, Me._commChannelType)
                        GoTo L100
                    Else
                        Threading.Thread.Sleep(1000)

                    End If
                End Try
            Loop Until xCounter > 10
L100:
        Finally
            Me._pause = False
        End Try

        Return SuccessFailResult.createFailResult("多次尝试重新启动通讯口失败")
    End Function

    ''' <summary>
    ''' 创建通讯口
    ''' </summary>
    Protected Overridable Function createIOAdapter(Optional pCommChannelType As EMCommChannelType = EMCommChannelType.eMain) As SuccessFailResult
        ' A requested backup or virtual channel falls back to main when it is not available.
        ' Example: eBackup on a Modbus TCP channel has no backup, so the main adapter is built.
        Dim mType = pCommChannelType
        Select Case pCommChannelType
            Case EMCommChannelType.eMain
                mType = pCommChannelType
            Case EMCommChannelType.eBackup
                If haveBackupComm.mResult = EMYesNo.resultYes Then
                    mType = EMCommChannelType.eBackup
                Else
                    mType = EMCommChannelType.eMain
                End If
            Case EMCommChannelType.eVirtual
                If haveVirtualComm.mResult = EMYesNo.resultYes Then
                    mType = EMCommChannelType.eVirtual
                Else
                    mType = EMCommChannelType.eMain
                End If
        End Select

        Select Case mType
            Case EMCommChannelType.eMain
                Dim xResult As SuccessFailResult = Me.createMainAdapter()
                If xResult.mResult <> EMSuccessFail.resultSuccess Then
                    Return xResult.getSelf
                End If
            Case EMCommChannelType.eBackup
                Dim xResult As SuccessFailResult = Me.createBackAdapter()
                If xResult.mResult <> EMSuccessFail.resultSuccess Then
                    Return xResult.getSelf
                End If
            Case EMCommChannelType.eVirtual
                Dim xResult As SuccessFailResult = Me.createVirtualAdapter()
                If xResult.mResult <> EMSuccessFail.resultSuccess Then
                    Return xResult.getSelf
                End If
        End Select
        ' The subclass factory is expected to set mIOAdapter. It is initialised here, but callers
        ' must still call start.
        Me.mIOAdapter.init()
        Return SuccessFailResult.mSuccessResult
    End Function

    Protected MustOverride Function createMainAdapter() As SuccessFailResult
    Protected MustOverride Function createBackAdapter() As SuccessFailResult
    Protected MustOverride Function createVirtualAdapter() As SuccessFailResult


    Public Function getFirstWaitCommand() As PacketRequestBase Implements IProtocolRequest.getFirstWaitCommand
        ' A write lock is used because Dequeue changes the queue. If the lock is not gained within
        ' 1000 ms this returns Nothing, which callers treat as an empty queue.
        If mRWLockWaitCommand.TryEnterWriteLock(1000) Then
            Try
                If mWaitCommandQueue IsNot Nothing AndAlso mWaitCommandQueue.Count > 0 Then
                    Return mWaitCommandQueue.Dequeue
                End If
            Finally
                Me.mRWLockWaitCommand.ExitWriteLock()
            End Try
        End If
        Return Nothing
    End Function

    Public ReadOnly Property mWaitCommandQueueCount As Integer Implements IProtocolRequest.mWaitCommandQueueCount
        Get

            ' Unlike getFirstWaitCommand, this waits for the read lock without a timeout.
            mRWLockWaitCommand.EnterReadLock()
            Try
                Return Me.mWaitCommandQueue.Count
            Finally
                mRWLockWaitCommand.ExitReadLock()
            End Try

        End Get
    End Property


    ''' <summary>
    ''' 是否为虚拟通讯
    ''' </summary>
    Public Overridable Function isVirtualComm() As Boolean
        If Me.mIOAdapter IsNot Nothing Then
            Return Me.mIOAdapter.mIsVirtual
        End If
        Return False
    End Function

    ''' <summary>
    ''' 是否有冗余的主机
    ''' </summary>
    Public Overridable Function haveVirtualComm() As YesNoResult
        ' Three checks, each needed: a license for the virtual port, a remoting service, and an
        ' active association with the partner.
        If Not mBase.mSNControler.haveFunction(EnumSNFunction.esf虚拟串口) Then Return YesNoResult.createNoResult("未授权虚拟通讯口")
        If MyHub.mModuleMain.mRemoting Is Nothing Then Return YesNoResult.createNoResult("虚拟通讯未启用")
        If Not MyHub.mModuleMain.mRemoting.mAssociateActive Then Return YesNoResult.createNoResult("虚拟通讯口未激活")
        Return YesNoResult.mYesResult
    End Function

    ''' <summary>
    ''' 是否为备用通讯
    ''' </summary>
    Public Overridable Function isBackupComm() As Boolean
        If Me.mIOAdapter IsNot Nothing Then
            Return Me.mIOAdapter.mIsBackup
        End If
        Return False
    End Function

    ''' <summary>
    ''' 是否有备用主机
    ''' </summary>
    Public Overridable Function haveBackupComm() As YesNoResult
        If Me.mCommConfig Is Nothing Then Return YesNoResult.createNoResult("没有有效通讯配置对像")
        ' A backup exists only for RS232 channels that bindBackupComm has linked to an assistant
        ' port. Every other media type returns No.
        If Me.mCommConfig.fMediaType = DalnoLix.Entity.EMMediaType.eRS232 Then
            If Me.mCommConfig.mBackupPort IsNot Nothing Then
                Return YesNoResult.mYesResult
            Else
                Return YesNoResult.createNoResult("未配置备用串口")
            End If
        End If

        Return YesNoResult.createNoResult("暂不支持备用口的通讯类型")

    End Function

    ''' <summary>
    ''' 运行备用通讯口
    ''' </summary>
    Public Overridable Function runBackupComm() As SuccessFailResult
        ' Unlike runMainComm, this does not take _patrolLock. Its caller, patrolCIU, already runs
        ' under that lock.
        Me.closeIOAdapter()
        Dim xResult As SuccessFailResult = Me.createIOAdapter(EMCommChannelType.eBackup)
        If xResult.mResult = EMSuccessFail.resultSuccess Then
            xResult.appendInfo(Me.mCommConfig.fName & "启动备通讯口")
            Me.mIOAdapter.start()
        End If
        Return xResult.getSelf()
    End Function

    ''' <summary>
    ''' 切换通讯线路
    ''' </summary>
    Public Overridable Function changeComm() As SuccessFailResult
        ' The switching order is: a virtual channel makes no change here; backup moves to virtual
        ' or else to main; main moves to backup, or else to virtual, or else main is restarted.
        ' Example: an RS232 channel with a backup port and no partner moves between main and
        ' backup on each change.
        If Me.isVirtualComm Then
            Return SuccessFailResult.createDoNothingResult("当前虚拟串口中断，由虚拟类来通知切换，此处不进行切换")
        ElseIf Me.isBackupComm() Then
            If Me.haveVirtualComm.mResult = EMYesNo.resultYes Then
                Return Me.runVirtualComm()
            Else
                Return Me.runMainComm
            End If
        Else
            If Me.haveBackupComm.mResult = EMYesNo.resultYes Then
                Return Me.runBackupComm()
            Else
                If Me.haveVirtualComm.mResult = EMYesNo.resultYes Then
                    Return Me.runVirtualComm()
                Else
                    Return Me.runMainComm
                End If
            End If
        End If
    End Function
#End Region

#Region "协议解析策略类"
    Protected Overridable Sub searchParseEntity()
        ' Scans the running assembly for GaugeDataReceiveBase subclasses that carry
        ' ATGaugeDataReceiveExtendAttribute. One parser instance is made for each attribute on the
        ' class, and pairs the comparer finds equal to an existing entry are skipped.
        Dim xAss As Assembly = Assembly.GetExecutingAssembly
        _ProtocolParseEntitys = New Dictionary(Of ATGaugeDataReceiveExtendAttribute, GaugeDataReceiveBase)
        Dim xCopare = New GaugeReceiveEntityCompare
        For Each t As Type In xAss.GetTypes
            If t.IsClass AndAlso t.IsSubclassOf(GetType(GaugeDataReceiveBase)) AndAlso t.IsDefined(GetType(ATGaugeDataReceiveExtendAttribute), True) Then
                Try
                    Dim xAttrs As System.Attribute()
                    xAttrs = Attribute.GetCustomAttributes(t, GetType(ATGaugeDataReceiveExtendAttribute), True)
                    If xAttrs Is Nothing OrElse xAttrs.Count <= 0 Then Exit For
                    For Each p As ATGaugeDataReceiveExtendAttribute In xAttrs
                        ' A failure building one parser is logged, and the scan goes on with the
                        ' next type.
                        Dim x As GaugeDataReceiveBase = TryCast(Activator.CreateInstance(t), GaugeDataReceiveBase)
                        Dim xIn = New KeyValuePair(Of ATGaugeDataReceiveExtendAttribute, GaugeDataReceiveBase)(p, x)
                        If Not _ProtocolParseEntitys.Contains(xIn, xCopare) Then
                            _ProtocolParseEntitys.Add(p, x)
                        End If
                    Next
                Catch ex As Exception
                    mBase.mDebugLog.writeOftenError(Me, ex, "搜寻协议解析类", "ProtocolEnrafAnwser.searchParseEntity")
                End Try
            End If
        Next
    End Sub

    Public Function callParse(pGauge As GaugeBase, pReceiveValue As IGaugeDataReceiveValue) As SuccessFailResult
        '起始一个测量值解析器将数据解析
        If Me._ProtocolParseEntitys Is Nothing OrElse Me._ProtocolParseEntitys.Count <= 0 Then Return SuccessFailResult.mDoNothingResult
        Dim list As List(Of KeyValuePair(Of ATGaugeDataReceiveExtendAttribute, GaugeDataReceiveBase))
        ' Parsers are chosen by comparing the value's getName with the attribute's mExtendKey,
        ' ignoring case.
        list = Me._ProtocolParseEntitys.Where(Function(p) Me.protocolParserCompare(p, pReceiveValue)).ToList
        If list.Count <= 0 Then Return SuccessFailResult.mDoNothingResult
        ' Matching parsers are tried in dictionary order, and the first success is returned. A
        ' parser that throws ends the search with a failure, and when none succeed the result is
        ' DoNothing.
        For Each item As KeyValuePair(Of ATGaugeDataReceiveExtendAttribute, GaugeDataReceiveBase) In list
            Dim xValue As GaugeDataReceiveBase = item.Value
            Try

                Dim xR As SuccessFailResult = xValue.parse(pGauge, pReceiveValue)

                If xR.mResult = EMSuccessFail.resultSuccess Then Return xR.getSelf

            Catch ex As Exception
                Dim xResult As SuccessFailResult = SuccessFailResult.createFailResult("协议解析类执行出错" & ex.Message)
                mBase.mDebugLog.writeOftenError(xValue, ex, xResult.mInfo, "ProtocolEnrafAnwser.callParse")
                Return xResult.getSelf()
            End Try

        Next
        '都没有解析结果，则返回空结果
        Return SuccessFailResult.mDoNothingResult
    End Function
    Private Function protocolParserCompare(p As KeyValuePair(Of ATGaugeDataReceiveExtendAttribute, GaugeDataReceiveBase), pReceiveValue As IGaugeDataReceiveValue) As Boolean
        If String.Compare(pReceiveValue.getName(), p.Key.mExtendKey, True) = 0 Then Return True
        Return False
    End Function

    Private _ProtocolParseEntitys As Dictionary(Of ATGaugeDataReceiveExtendAttribute, GaugeDataReceiveBase)
    Public ReadOnly Property mProtocolParseEntitys As Dictionary(Of ATGaugeDataReceiveExtendAttribute, GaugeDataReceiveBase)
        Get
            Return _ProtocolParseEntitys
        End Get
    End Property


#End Region

#Region "协议提供访问的属性"

    ''' <summary>
    ''' Set by init(pComm). Backup lookup, port naming and partner messages all depend on it.
    ''' </summary>
    Public mCommConfig As DalnoLix.Entity.Config_Communication
    ''' <summary>
    ''' The protocol-specific extend chosen in init(pComm). It supplies fReceiveDelay and
    ''' fPatrolInterval; when it is Nothing, the defaults of 3000 ms and 500 ms apply.
    ''' </summary>
    Public mCommConfigExtend As CommExtendBase

    Protected _Manager As TankProtocolManager

    ''' <summary>
    ''' Checked at the start of the heartbeat, patrol and timer paths. init clears it, and Dispose
    ''' or mHalt sets it.
    ''' </summary>
    Protected _Halt As Boolean
    ''' <summary>
    ''' The event source subscribed in init. Dispose uses it to remove the remoting-status handler.
    ''' </summary>
    Private _GlobalEvent As GlobalEvent
    Protected _CIUCommandResult As String
    Public mProtocolType As DalnoLix.Entity.EnumProtocolType

#End Region


End Class
