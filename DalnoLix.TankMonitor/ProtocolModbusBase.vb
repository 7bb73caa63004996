' Runs the serial communication thread for Modbus gauges and acts as a Modbus device itself, so
' gauges that are not separate devices are polled through this protocol's content manager. At
' start, the content manager of each such gauge is merged into the protocol's own manager;
' separate-device gauges build their own commands during patrol. Reads and writes go into
' mWaitCommandQueue under mRWLockWaitCommand. sendCommandBase sends bytes through the IO adapter
' and records the packet in _SentCommandData under _lockSentCommandData. Replies return through
' the content manager to callParse, which finds the target gauge by GID. init must run before
' start, because start uses the content manager that init creates.
Imports Lorvinix.ShareModuleV200
Imports DalnoLix.Entity
Imports DalnoLix.Base
Imports DalnoLix.ShareModuleV201
Imports System.Threading
Public MustInherit Class ProtocolModbusBase
	Inherits SerialPortProtocolBase
	Implements IModbusDevice
	'实现这个类,让通讯线程代理处理Modbus设备中分离设备的心跳和超时
	'但是,不能够用协议类的方法来获取仪表对象,避免添加/删除仪表时的线程冲突.

	'配置Modbus仪表
	Public Shared Function config(ByVal pCurrentGauge As TM_Gauge_Config) As Boolean
		Dim mDialog As New DlgModbusGauge
		Try
			mDialog.mGaugeConfig = pCurrentGauge
			mDialog.ShowDialog()
			Return mDialog.mChanged
		Catch ex As Exception
			mBase.mDebugLog.writerError("MeterConfig.MoreParameter", ex)
			MsgBox(ex.Message, , mBase.appTitle)
			Return False
		Finally
			mDialog.Dispose()
		End Try
	End Function

	''' <summary>
	''' Created in init; at start it absorbs the items of non-separate Modbus gauges, then supplies
	''' next commands and handles read, write and exception replies.
	''' </summary>
	Public mContentManager As ModbusContentManager
	'仪表的扩充Modbus命令.
	Public mModbusExtendList As Dictionary(Of String, IModbusExtendController)

	''' <summary>
	''' A separate-device gauge builds the command with itself as the Modbus device; any other gauge
	''' builds it with this protocol as the device. A Nothing command is silently dropped.
	''' </summary>
	Protected Sub requestWrite(ByVal pModbusObject As GaugeModbusBase, ByVal pFunction As EMModbusFunction, ByVal pField As String, ByVal pValue As Object)
		Dim mRequest As PacketModbusRequestBase = Nothing
		If pModbusObject.mIsSeparateDevice Then
			mRequest = pModbusObject.createWriteCommand(pModbusObject, pFunction, pField)
		Else
			mRequest = pModbusObject.createWriteCommand(Me, pFunction, pField)
		End If
		If mRequest Is Nothing Then Exit Sub

		mRequest.mValue = pValue
		requestWrite(mRequest)
	End Sub

	''' <summary>
	''' Same as the overload above, but the callback is registered on the packet before it is sent
	''' or queued.
	''' </summary>
	Protected Sub requestWrite(ByVal pModbusObject As GaugeModbusBase, ByVal pFunction As EMModbusFunction, ByVal pField As String, ByVal pValue As Object, pCallBack As Func(Of Object, SuccessFailResult))
		Dim mRequest As PacketModbusRequestBase = Nothing
		If pModbusObject.mIsSeparateDevice Then
			mRequest = pModbusObject.createWriteCommand(pModbusObject, pFunction, pField)
		Else
			mRequest = pModbusObject.createWriteCommand(Me, pFunction, pField)
		End If
		If mRequest Is Nothing Then Exit Sub

		mRequest.mValue = pValue
		mRequest.addCompletedCallBack(pCallBack)
		requestWrite(mRequest)
	End Sub

	''' <summary>
	''' Despite the coil wording, this issues a WriteSingleRegister request carrying the 16-bit
	''' value.
	''' </summary>
	Public Sub requestWriteMultipleCoils(ByVal pModbusObject As GaugeModbusBase, ByVal pField As String, ByVal pValue As Short)
		requestWrite(pModbusObject, EMModbusFunction.WriteSingleRegister, pField, pValue)
	End Sub

	Public Sub requestWriteMultipleCoils(ByVal pModbusObject As GaugeModbusBase, ByVal pField As String, ByVal pValue As Short, pCallBack As Func(Of Object, SuccessFailResult))
		requestWrite(pModbusObject, EMModbusFunction.WriteSingleRegister, pField, pValue, pCallBack)
	End Sub

	Public Sub requestWriteMultipleCoils(ByVal pModbusObject As GaugeModbusBase, ByVal pField As String, ByVal pValue As UShort)
		requestWrite(pModbusObject, EMModbusFunction.WriteSingleRegister, pField, pValue)
	End Sub

	Public Sub requestWriteSingleCoil(ByVal pModbusObject As GaugeModbusBase, ByVal pField As String, ByVal pValue As Boolean)
		requestWrite(pModbusObject, EMModbusFunction.WriteSingleCoil, pField, pValue)
	End Sub

	Public Sub requestWriteSingleCoil(ByVal pModbusObject As GaugeModbusBase, ByVal pField As String, ByVal pValue As Boolean,
							pCallBack As Func(Of Object, SuccessFailResult))
		requestWrite(pModbusObject, EMModbusFunction.WriteSingleCoil, pField, pValue, pCallBack)
	End Sub

	''' <summary>
	''' Appends every packet to the wait queue under the write lock; if the lock is not taken within
	''' 3 seconds, TryEnterWriteLock returns False and the batch is not queued.
	''' </summary>
	Public Sub requestWriteBatch(ByVal pPacketQueue As Queue(Of PacketModbusRequestBase))
		Try
			If mRWLockWaitCommand.TryEnterWriteLock(3000) Then
				Try
					For Each lPacketItem As PacketModbusRequestBase In pPacketQueue
						mWaitCommandQueue.Enqueue(lPacketItem)
					Next
				Finally
					mRWLockWaitCommand.ExitWriteLock()
				End Try
			End If
		Catch ex As ApplicationException
			mBase.mDebugLog.writerTrace(mAddress & "的命令队列锁超时。", "mRWLockWaitCommand")
		End Try
	End Sub

	''' <summary>
	''' The upgradeable read lock keeps other threads from changing the sent-command slot between
	''' the check and the send. It also lets sendCommandBase, on this same thread, upgrade to the
	''' write lock when it records the packet. With no command awaiting a reply, the packet goes out
	''' at once; otherwise it waits in the queue.
	''' </summary>
	Protected Sub requestWrite(ByVal pPacket As PacketModbusRequestBase)
		Try
			If _lockSentCommandData.TryEnterUpgradeableReadLock(3000) Then
				Try
					If _SentCommandData Is Nothing Then
						sendCommandBase(pPacket)
					Else
						If mRWLockWaitCommand.TryEnterWriteLock(3000) Then
							Try
								mWaitCommandQueue.Enqueue(pPacket)
							Finally
								mRWLockWaitCommand.ExitWriteLock()
							End Try
						End If
					End If
				Finally
					_lockSentCommandData.ExitUpgradeableReadLock()
				End Try
			End If
		Catch ex As ApplicationException
			mBase.mDebugLog.writerTrace(mAddress & "的命令队列锁超时。", "mRWLockWaitCommand")
			Throw New Exception("请求设备命令时出错。", ex)
		End Try
	End Sub

    ''' <summary>
    ''' Collects every command the gauge yields for the named item, using mIndex to track the
    ''' position. It stops at the first non-success, or once mIndex.mModbusItemReadCounter reaches
    ''' pReadItemCount; a count of 0 means no limit. All the commands are then queued under a single
    ''' lock.
    ''' </summary>
    Public Sub requestRead(ByVal pModbusObject As GaugeModbusBase, ByVal pCommandName As String, Optional ByVal pReadItemCount As Integer = 0)
		Dim mIndex As New ModbusItemIndex
		Dim lAllCommand As New List(Of PacketModbusRequestBase)
		Dim IsEnd As Boolean = False

		Dim mIsFirst As Boolean = True
		Dim mFirstNameItems As Integer = 0
		Dim sResult As SuccessFailResult(Of PacketModbusRequestBase)
		Do
            sResult = pModbusObject.getNextCommandForName(pCommandName, mIndex, mIsFirst, mFirstNameItems, pReadItemCount)
			If sResult.mResult = EMSuccessFail.resultSuccess Then
				lAllCommand.Add(sResult.mValue)
				sResult = Nothing
                If pReadItemCount > 0 AndAlso pReadItemCount <= mIndex.mModbusItemReadCounter Then
                    Exit Do
                End If
            Else
				Exit Do
			End If
			If IsEnd Then Exit Do
		Loop

		If lAllCommand.Count > 0 Then
			' Flags the end of this batch on the final command, so the reply handling can tell
			' when the read is complete.
			lAllCommand(lAllCommand.Count - 1).mItemIndex.mLast = True
		End If

		If mRWLockWaitCommand.TryEnterWriteLock(3000) Then
			Try
				For Each lPacketItem As PacketModbusRequestBase In lAllCommand
					mWaitCommandQueue.Enqueue(lPacketItem)
				Next
			Finally
				mRWLockWaitCommand.ExitWriteLock()
			End Try
		End If
	End Sub

	''' <summary>
	''' 发送巡测命令.
	''' </summary>
	''' <param name="pGauge"></param>
	''' <returns>进入的巡测状态</returns>
	''' <remarks></remarks>
	Protected Overrides Function sendGaugePatrolCommand(ByVal pGauge As GaugeBase) As ProcessResult
		' A non-Modbus gauge ends the patrol step with success and an info message rather than a
		' failure.
		If TypeOf pGauge IsNot GaugeModbusBase Then
			Return ProcessResult.createEndResult(EMSuccessFail.resultSuccess, pGauge.mGaugeName & "不是Modbus仪表类型")
		End If

		Dim pGaugeModbus As GaugeModbusBase = pGauge
		' Gauges that are not separate devices are polled through this protocol's merged content
		' manager, so there is nothing to send for them here.
		If pGaugeModbus.mIsSeparateDevice = False Then
			Return ProcessResult.mEndDoNothingResult
		End If

		Dim lPacket As PacketModbusRequestBase = pGaugeModbus.createNextCommand()
		If lPacket Is Nothing Then
			Return ProcessResult.createEndResult(EMSuccessFail.resultSuccess, "创建的Modbus命令帧为空")
		End If
		' Each patrol command is sent on its own, so it is also the last of its batch; beginWait
		' marks the gauge as awaiting a reply before the send.
		lPacket.mItemIndex.mLast = True
		pGauge.beginWait()

		Return sendCommandBase(lPacket).toProcessEndResult
	End Function

	''' <summary>
	''' 发送modbus命令
	''' </summary>
	''' <param name="pModbusDevice">发送命令的modbus设备,是通讯线程本身还是分离的设备仪表.</param>
	''' <remarks></remarks>
	Protected Function sendModbusCommand(ByVal pModbusDevice As IModbusDevice) As SuccessFailResult
		' A Nothing device fails; a device with no pending command returns DoNothing, so callers
		' can tell an idle device from an error.
		If pModbusDevice Is Nothing Then
			Return SuccessFailResult.createFailResult("不是Modbus类型")
		End If

		Dim lPacket As PacketModbusRequestBase = pModbusDevice.createNextCommand()
		If lPacket Is Nothing Then
			Return SuccessFailResult.mDoNothingResult
		End If
		lPacket.mItemIndex.mLast = True
		Return sendCommandBase(lPacket)
	End Function

	''' <summary>
	''' 从内容管理程序,获取下一条命令.
	''' </summary>
	''' <param name="pPacket"></param>
	''' <returns></returns>
	''' <remarks></remarks>
	Protected Overridable Function getNextCommand(ByVal pPacket As PacketModbusRequestBase) As PacketModbusRequestBase
		Dim getResult As SuccessFailResult(Of PacketModbusRequestBase) = mContentManager.getNextCommand(pPacket)
		' Success hands back the packet. DoNothing posts its info only when the protocol has no
		' gauges and the info is not empty, prefixed with the config name. Fail posts its info at
		' Sometimes level. Both of the latter return Nothing.
		If getResult.mResult = EMSuccessFail.resultSuccess Then
			Return getResult.mValue
		ElseIf getResult.mResult = EMSuccessFail.resultDoNothing Then
			If mGaugeList.Count <= 0 Then
				If Not String.IsNullOrEmpty(getResult.mInfo) Then
					getResult.insertInfo("仪表(" & mCommConfig.fName & ")")
					mBase.mMessageCenter.addMessage(getResult.mInfo, EMMessageStatus.Normal)
				End If
			End If
		ElseIf getResult.mResult = EMSuccessFail.resultFail Then
			mBase.mMessageCenter.addMessage(getResult.mInfo, EMMessageStatus.Sometimes)
		End If
		Return Nothing
	End Function

	''' <summary>发送命令到IO适配器.</summary>
	''' <param name="pSendData">待发送命令.</param>
	''' <returns>如果正确，返回True.</returns>
	Protected Overrides Function sendCommandBase(ByVal pSendData As PacketRequestBase) As Lorvinix.ShareModule.SuccessFailResult
		If pSendData Is Nothing Then
			Return SuccessFailResult.mFailResult
		End If

		Try
			' The packet becomes the pending sent command, with its request time, only after the
			' adapter reports a successful send. If the 5-second write lock is not taken, the
			' result is a fail even though the bytes have already gone out.
			If mIOAdapter.sendData(pSendData.createRequestBytes(), pSendData.mUserData).mResult = EMSuccessFail.resultSuccess Then
				If _lockSentCommandData.TryEnterWriteLock(5000) Then
					Try
						_SentCommandData = pSendData
						_SentCommandData.mRequestTime = DateTime.Now
					Finally
						_lockSentCommandData.ExitWriteLock()
					End Try

					Return SuccessFailResult.mSuccessResult
				Else
					Return SuccessFailResult.mFailResult
				End If
			End If
		Catch ex As Exception
			mBase.mDebugLog.writeOftenError(Me, ex, "", "Modbus.SendCommandBase")
			Return SuccessFailResult.createFailResult(ex.Message)
		End Try

		' Reached when the adapter reports anything other than success.
		Return SuccessFailResult.mFailResult
	End Function

#Region " IModbusDevice implement "

	''' <summary>
	''' Lists the standard Modbus function codes 1 to 6, read coils through write single register.
	''' </summary>
	Public _ModbusFunctionList() As Byte = New Byte() {1, 2, 3, 4, 5, 6}

	Public Function getDeviceAddress() As UShort Implements IModbusDevice.getDeviceAddress
		Return mAddress
	End Function

	Public Function getDeviceDataType() As Type Implements IModbusDevice.getDeviceDataType
		' Reports the data type of the gauge currently awaited in patrol, falling back to
		' GaugeData when there is none.
		If _patrolWaitGauge Is Nothing = False Then
			Return _patrolWaitGauge.mData.GetType
		Else
			Return GetType(GaugeData)
		End If
	End Function

	''' <summary>
	''' Patrol meter.
	''' </summary>
	''' <returns></returns>
	''' <remarks></remarks>
	Protected Overrides Function patrolGauge() As Lorvinix.ShareModule.SuccessFailResult
		'尝试用其它方式读取数据.
		patrolSelf()

		' The result of patrolSelf is ignored; the base patrol over the gauge list always runs
		' after it.
		Return MyBase.patrolGauge()
	End Function

	Protected Function patrolSelf() As Lorvinix.ShareModule.SuccessFailResult
		' Passes this protocol as the device, so the next content-manager command for the merged
		' gauges is sent.
		Return sendModbusCommand(Me)
	End Function

	Public Function getDeviceName() As String Implements IModbusDevice.getDeviceName
		Return mCommConfig.fName
	End Function

	Public Overrides Function init() As HandleResult
		' The content manager must exist before start imports gauge items into it.
		mContentManager = New ModbusContentManager(Me)
		'打开串口
		Return MyBase.init()
	End Function

	Public Overrides Function start() As SuccessFailResult
		For Each lGauge As GaugeBase In mGaugeList.Values
			' Only non-separate Modbus gauges are merged; separate devices keep their own managers
			' and are polled in sendGaugePatrolCommand.
			If lGauge.mIsSeparateDevice = False AndAlso TypeOf lGauge Is GaugeModbusBase Then
				Dim lGaugeModbus As GaugeModbusBase = lGauge
				mContentManager.importModbusItems(lGaugeModbus.mContentManager)
			End If
		Next
		Dim sResult As SuccessFailResult = mContentManager.startForProtocol
		' A failing content-manager start aborts before the base start runs.
		If sResult.mResult = EMSuccessFail.resultFail Then
			Return sResult.getSelf()
		End If
		sResult = Nothing

		Return MyBase.start()
	End Function
#End Region

	''' <summary>
	''' 发送查询或命令.
	''' 如果有发送后长久没有回应的Modbus命令时, 需要见此命令恢复成查询命令发送.
	''' </summary>
	''' <remarks></remarks>
	Protected Overrides Sub sendSearchCIUCommand()

	End Sub

	''' <summary>
	''' 与硬件的通讯口. 使用法同串口.
	''' </summary>
	''' <remarks></remarks>
    Public Overrides Property mIOAdapter As IOAdapterBase
		Get
			Return _CommunicationAdapter
		End Get
		Set(ByVal value As IOAdapterBase)
			_CommunicationAdapter = value
		End Set
	End Property
	Protected _CommunicationAdapter As IOAdapterBase

	''' <summary>当前发送命令.</summary>
	''' <value></value>
	''' <returns></returns>
	''' <remarks></remarks>
	Protected Property mModbusSentCommand() As PacketModbusRequestBase
		Get
			If _SentCommandData Is Nothing Then Return Nothing
			Return _SentCommandData
		End Get
		Set(ByVal value As PacketModbusRequestBase)
			_SentCommandData = value
		End Set
	End Property

	Public Overridable Function handlerReadCommandReturn(ByVal pPacketResponse As PacketModbusResponseBase) As SuccessFailResult Implements IModbusDevice.handlerReadCommandReturn
		If pPacketResponse Is Nothing Then
			Return SuccessFailResult.mDoNothingResult
        End If
		' Passes the two-argument callParse as the parse delegate, so each item read back is
		' stored into its gauge's data.
		Return mContentManager.handlerReadCommandReturn(Me, pPacketResponse, AddressOf callParse).getSelf()
	End Function

	''' <summary>
	''' The normal parsing of an item read back for pGauge: a Modbus gauge stores it into its data
	''' (GaugeModbusBase.receiveValueForType); any other gauge does not parse it here (fail).
	''' </summary>
	Protected Function callParse(ByVal pGauge As GaugeBase, ByVal pModbusItem As ModbusItem) As SuccessFailResult
		Dim vModbusGauge = TryCast(pGauge, GaugeModbusBase)
		If vModbusGauge Is Nothing Then Return SuccessFailResult.createFailResult("非Modbus仪表")
		Return vModbusGauge.receiveValueForType(vModbusGauge.mData.GetType, pModbusItem)
	End Function

	Public Function callParse(ByVal pModbusItem As ModbusItem) As SuccessFailResult(Of GaugeBase)
		Try
			' First throws when no gauge matches the item's GID; the Catch turns that into a fail
			' result.
			Dim mGauge As GaugeBase = (From [item] In mGaugeList Where [item].Value.mGID = pModbusItem.mObjGID).First.Value
			' Items with an extended GID go straight to the gauge's own receiveValue.
			If pModbusItem.fExtendGID.HasValue Then
				Return mGauge.receiveValue(pModbusItem).toSuccessFailResult(mGauge)
			Else
				Dim sResult As SuccessFailResult = callParse(mGauge, pModbusItem)
				If sResult.mResult = EMSuccessFail.resultFail Then
					'给扩展的项目一个发送的机会.
					Return mGauge.receiveValueCallCenter(New GaugeValueReceivedEventArgs(DalnoLix.ShareModule.EnumGaugeValueType.None, Nothing, pModbusItem)).toSuccessFailResult(mGauge)
				End If
				Return sResult.toSuccessFailResult(mGauge)
			End If
		Catch ex As Exception
			Return SuccessFailResult(Of GaugeBase).createFailResult("解析Modbus接收数据(callParse):" & ex.Message)
		End Try
	End Function

	''' <summary>
	''' A Nothing response is ignored (DoNothing); otherwise the content manager matches it to the
	''' pending write.
	''' </summary>
	Public Function handlerWriteCommandReturn(ByVal pPacketResponse As PacketModbusResponseBase) As SuccessFailResult Implements IModbusDevice.handlerWriteCommandReturn
		If pPacketResponse Is Nothing Then
			Return SuccessFailResult.mDoNothingResult
		End If
		Return mContentManager.handlerWriteCommandReturn(Me, pPacketResponse).getSelf()
	End Function

	''' <summary>
	''' A Nothing response is ignored; otherwise the content manager handles the Modbus exception
	''' reply for this device.
	''' </summary>
	Public Function handlerExceptionReturn(ByVal pPacketResponse As PacketModbusResponseBase) As SuccessFailResult Implements IModbusDevice.handlerExceptionReturn
		If pPacketResponse Is Nothing Then
			Return SuccessFailResult.mDoNothingResult
		End If
		Return mContentManager.handlerExceptionReturn(Me, pPacketResponse).getSelf
	End Function

	Public Function checkCRC(ByVal pCrc1() As Byte, ByVal pCrc2() As Byte) As Boolean

		' Compares byte by byte: different lengths give False, two empty arrays give True, and a
		' Nothing array throws.
		If pCrc1.Length <> pCrc2.Length Then
			Return False
		End If
		For i As Int32 = 0 To pCrc1.Length - 1
			If pCrc1(i) <> pCrc2(i) Then
				Return False
			End If
		Next
		Return True
	End Function

	Protected Overridable Sub runModbusCommon()
		' The gauge enumerator is created only once; later calls keep its position.
		If _GaugeEnumerator Is Nothing Then
			_GaugeEnumerator = mGaugeList.Values.GetEnumerator
		End If

		' The result of opening the primary adapter is not checked here. The remaining lines
		' enable auto patrol, record the gauge count, clear any pending command and restart the
		' receive timer.
		createIOAdapter(EMCommChannelType.Primary)

		mAutoPatrol = True
		_GaugeCount = mGaugeList.Count
		clearSentCommand()
		_LastReceiveTime = DateTime.Now
	End Sub

	Public Overrides ReadOnly Property mIsRun As Boolean
		Get
			' Always reports running, whatever the adapter's state.
			Return True
		End Get
	End Property

	Public Overrides Sub heartBeat()
		' With no gauges, the heartbeat is skipped entirely.
		If mGaugeList Is Nothing OrElse mGaugeList.Count = 0 Then Return
		MyBase.heartBeat()
	End Sub


	''' <summary>
	''' 当通讯断开时,将每个仪表设置为不在跟踪状态.
	''' </summary>
	''' <remarks></remarks>
	Protected Overrides Sub disconnectedCommon()
		' Each gauge is flagged as disconnected before the base handles the disconnection.
		For Each lGauge As GaugeBase In mGaugeList.Values
			lGauge.mData.fDisconnection = True
		Next
		MyBase.disconnectedCommon()
	End Sub


	''' <summary>
	''' 执行主通讯程序.
	''' </summary>
	''' <returns></returns>
	''' <remarks></remarks>
	Public Overrides Function runMainComm() As SuccessFailResult
		' Waits up to 5 seconds for the patrol lock, so the adapter is not replaced while a patrol
		' step is using it; otherwise a busy message is returned.
		If Monitor.TryEnter(_patrolLock, 5000) Then
			Try
				closeIOAdapter()

				' The old adapter is closed before the primary one is created, and the new adapter
				' is started only when creation succeeds.
				Dim sResult As SuccessFailResult = createIOAdapter(EMCommChannelType.Primary)
				If sResult.mResult = EMSuccessFail.resultSuccess Then
					mIOAdapter.start()
					Return SuccessFailResult.createSuccessResult(String.Format("{0}重启主通讯口", mCommConfig.fName))
				Else
					Return sResult.getSelf
				End If
			Catch ex As Exception
				mBase.mDebugLog.writerError(Me, ex, "ProtocolModbusBase.runMainComm")
				Return SuccessFailResult.createFailResult("启动主通讯口遇到问题:" & ex.Message)
			Finally
				Monitor.Exit(_patrolLock)
			End Try

		End If
		Return SuccessFailResult.createFailResult("串口忙，无法切换到主通讯，稍候再试")
	End Function

	Public Overrides Function runBackupComm() As SuccessFailResult
		' Closes the current adapter, creates the backup channel and starts it only on success,
		' returning the creation result either way; no patrol lock is taken here.
		closeIOAdapter()
		Dim sResult As SuccessFailResult = createIOAdapter(EMCommChannelType.Backup)
		If sResult.mResult = EMSuccessFail.resultSuccess Then
			mIOAdapter.start()
		End If
		Return sResult.getSelf
	End Function


	Sub New(ByVal pGID As Guid, ByVal pManager As TankProtocolManager)
		MyBase.New(pGID, pManager)
	End Sub

	Protected Overrides Sub Dispose(ByVal disposing As Boolean)
		' The base disposes first. The pending command and the adapter are disposed only when
		' disposing is True, but both references are cleared in either case.
		MyBase.Dispose(disposing)
		If disposing Then
			If _SentCommandData Is Nothing = False Then
				_SentCommandData.Dispose()
			End If
			If _CommunicationAdapter Is Nothing = False Then
				_CommunicationAdapter.Dispose()
			End If

		End If
		_SentCommandData = Nothing
		_CommunicationAdapter = Nothing
	End Sub

	Public Function getCommConfig() As DalnoLix.Entity.Config_Communication Implements IModbusDevice.getCommConfig
		Return mCommConfig
	End Function

	''' <summary>发送当前命令.</summary>
	''' <returns></returns>
	Public MustOverride Function createNextCommand() As PacketRequestBase Implements IModbusDevice.createNextCommand

	''' <summary>
	''' Subclasses supply a blank request packet bound to their device; the RTU gauge, for example,
	''' returns a new RTU request.
	''' </summary>
	Public MustOverride Function getEmptyCommand() As PacketRequestBase Implements IModbusDevice.getEmptyCommand

End Class
