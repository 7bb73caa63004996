' Acts as a Modbus RTU responder on a serial port. Opening the port routes received bytes to
' getInputMessage, which buffers them, resynchronises on the station address followed by a listed
' function code, and checks the CRC of each 8-byte request. Valid requests go to
' parseReceivedData, which decodes the register range and asks the manager's request handler for
' values. responseData then builds the reply or an exception frame, appends the CRC and sends it.
' On a communication timeout the adapter is disposed and reopened through restart.
Imports System.IO
Imports System.Threading
Imports Lorvinix.ShareModule
Imports Lorvinix.ProtocolParse
Imports Lorvinix.Contracts.Share
Imports DalnoLix.Entity
Imports DalnoLix.Contracts.TankMonitor
Imports DalnoLix.TankMonitor
Imports DalnoLix.Contracts.Base
Public Class ModbusProtocolRTU
    Inherits ModbusProtocolBase
    Implements IRestartable

    ''' <summary>
    ''' Reader over the current request frame; initReader replaces it for each frame, and
    ''' parseReceivedData reads the frame in order.
    ''' </summary>
    Private _Reader As ModbusBinaryReader

    ''' <summary>
    ''' Concatenates decimal byte values with no separator, so {1,3,16} gives "1316".
    ''' </summary>
    Private Function changeToString(ByVal pBytes() As Byte) As String
        Dim sb As New System.Text.StringBuilder()
        For Each b As Byte In pBytes
            sb.Append(b.ToString())
        Next
        Return sb.ToString()
    End Function


    ''' <summary>
    ''' 打开串口
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Protected Overrides Function openCommAdapter() As SuccessFailResult
        ' Without a config no adapter is created and a fail result is returned.
        If mCommConfig Is Nothing Then
            Return SuccessFailResult.createFailResult(String.Format("{0},{1}", String.Format(My.Resources.rCannotEmptyFmt, My.Resources.rCommConfig), My.Resources.rCannotStartComm))
        End If


        '初始化通讯
        _COMAdapter = New ModbusComAdapter(mCommConfig, AddressOf getInputMessage, Me)
        _COMAdapter.mNoAnswerCountLimitedSecond = MyHub.mBase.mGlobalProperty.mCommunicationTimeoutSecond
        ' Starts the receive clock at the moment the port is opened.
        _COMAdapter.mReceiveTime = Date.Now
        _COMAdapter.init()
        ' The adapter is initialised before it is started, and the result of start is returned.
        Return _COMAdapter.start().getSelf()
    End Function

    Public Sub getInputMessage(ByVal pMessage() As Byte)

        ' Empty or null chunks are ignored.
        If pMessage Is Nothing OrElse pMessage.Length = 0 Then
            Return
        End If

        ' While halted or paused, incoming bytes are dropped rather than buffered.
        If mHalt Then Return
        If isPause Then Return


        'Parse Recieved Byte-array
        If _ReceivedBuffer Is Nothing Then Return
        ' Waits up to 3000 ms for the buffer lock; if it is not acquired, this chunk is lost.
        If Not Monitor.TryEnter(_receivedBufferLock, 3000) Then Return

        Try
            ' Checked again under the lock because the state may have changed while waiting.
            If mHalt OrElse isPause OrElse _ReceivedBuffer Is Nothing Then Return
            _ReceivedBuffer.AddRange(pMessage)
            Dim searchIdx As Integer = -1
            Do
                ' A request is exactly 8 bytes: address, function, start register (2), count (2)
                ' and CRC (2).
                If _ReceivedBuffer.Count < 8 Then Exit Do '最少8个字节
                '这个方法得到的Frame要么是非法的，要么是最完整的，就是模拟从头开始解析报文
                '找到地址符及功能码的起始位置
                searchIdx = -1
                ' Finds the first position where a byte equals the station address and the next
                ' byte is a listed function code; the last byte is never a candidate because it
                ' has no successor.
                For i = 0 To _ReceivedBuffer.Count - 2  '因为两个字节：地址码+功能码
                    If _ReceivedBuffer(i) = mAddress AndAlso Array.IndexOf(sModbusFunctionList, _ReceivedBuffer(i + 1)) >= 0 Then
                        searchIdx = i
                        Exit For
                    End If
                Next
                ' With no candidate, the whole buffer is discarded, including a trailing address
                ' byte whose function byte has not arrived yet.
                If searchIdx < 0 Then
                    _ReceivedBuffer.Clear()
                    Return
                End If
                ' Drops the leading garbage, e.g. [00, 00, addr, 03, ...] loses 2 bytes so the
                ' frame starts at index 0.
                If searchIdx > 0 Then
                    _ReceivedBuffer.RemoveRange(0, searchIdx)
                    searchIdx = 0
                End If

                ' After trimming, the buffer may hold only part of a frame, so it waits for more
                ' bytes.
                If _ReceivedBuffer.Count < 8 Then Exit Do '最少8个字节

                ' Holds the full 8-byte frame with the CRC; parseReceivedData reads all of it.
                Dim data(7) As Byte  '读取地址、功能码、寄存器地址、寄存器长度的6个byte
                _ReceivedBuffer.CopyTo(0, data, 0, 8)

                '验证CRC的数据
                Dim validateCrcData(5) As Byte '不包括CRC
                ' The CRC covers only the first 6 bytes.
                _ReceivedBuffer.CopyTo(0, validateCrcData, 0, 6)

                Dim newCrc As Byte() = getCRCCode(validateCrcData)
                Dim oldCrc(1) As Byte '接收到的Crc16校验码
                ' The received CRC is low byte first, which matches getCRCCode's BitConverter
                ' output on a little-endian machine.
                oldCrc(0) = data(6)
                oldCrc(1) = data(7)


                ' On a match, the 8 bytes are consumed and parsed. On a mismatch, only one byte is
                ' dropped so a real frame starting inside the bad one can still be found.
                If checkCRC(newCrc, oldCrc) Then
                    _ReceivedBuffer.RemoveRange(0, 8)
                    parseReceivedData(data)
                Else
                    '从第一个字节开始重新取报文
                    _ReceivedBuffer.RemoveRange(0, 1)
                End If
            Loop While _ReceivedBuffer.Count >= 8
        Finally
            ' Releases the lock on every path, including the early Returns inside the Try.
            Monitor.Exit(_receivedBufferLock)
        End Try

    End Sub

    Public Overridable Sub parseReceivedData(ByVal pFrame() As Byte)
        ' Frames are silently ignored while there is no manager, the manager is halted, or the
        ' tank farm is not yet loaded.
        If mManager Is Nothing Then Return
        If mManager.mHalt Then Return

        '如果初始化没有完成就不响应任何报文
        If mManager.mManager.mTankFarm Is Nothing Then Return

        initReader(pFrame)

        '解析数据
        Dim address = _Reader.ReadByte()
        ' Repeats the address and function checks because this method is public and overridable.
        If address <> mAddress Then Return

        Dim data As New PacketModbusBase
        data.mAddress = address

        Dim functionCode As Byte = _Reader.ReadByte()
        If Array.IndexOf(sModbusFunctionList, functionCode) < 0 Then Return
        data.mCmd = functionCode
        data.mBegin = _Reader.ReadInt16()
        Dim length As Int16 = _Reader.ReadInt16()
        ' mEnd is begin plus count, so start 100 with count 10 gives mEnd 110, one past the last
        ' register.
        data.mEnd = data.mBegin + length

        Dim byteSwap() As Byte = New Byte(1) {}
        ' Consumes the two CRC bytes that close the frame.
        byteSwap(0) = _Reader.ReadByte()
        byteSwap(1) = _Reader.ReadByte()

        Try
            ' While paused, only a status message is shown and no reply is sent.
            If mManager.isPause() Then
                showCommInfo(My.Resources.rPause)
                Return
            End If
            Dim result As SuccessFailResult = mManager.mRequestHandler.requestValue(Me, data).throwIfFalse()

            ' isEndNext suppresses the reply. isNothing turns it into Modbus exception 2 (illegal
            ' data address), with the function's high bit set, e.g. 0x03 becomes 0x83.
            If result.isEndNext Then Return
            If result.isNothing Then
                '寄存器地址非法
                data.mCmd = functionCode Or &H80S
                data.mExceptionCode = 2
            End If
            responseData(data)
            showCommInfo("Running")
        Catch ex As Exception
            'log框中不挂载错误信息--这样能提高速度
            _errCounter += 1
            If _errCounter > 100 Then
                _errCounter = 0
                MyHub.mBase?.createExceptionResultAndOftenLog("{5E6568DC-409D-4AD1-9B23-EBA21B20E5FB}", ex, "{62341D1A-8678-4CAB-93D6-8052270A9191}")
            End If
        End Try

    End Sub

    Protected Sub initReader(ByVal pFrame() As Byte)
        If _Reader IsNot Nothing Then
            ' Disposes the previous reader and its stream before building one over the new frame.
            _Reader.Dispose() 'MemoryStream未Dispose会导致内存泄漏
            _Reader = Nothing
        End If
        '因为每个请求的数字不一样，所以需要初始化一次Stream
        _Reader = New ModbusBinaryReader(New MemoryStream(pFrame))
    End Sub

    Public Overrides Function start() As SuccessFailResult
        ' If the port fails to open, the fail result is returned and automatic communication
        ' checking is not enabled.
        Dim result As SuccessFailResult = openCommAdapter()
        If result.mResult <> EMSuccessFail.resultSuccess Then
            Return result.getSelf()
        End If
        result = Nothing
        enableAutoCheckCommunication(Me)

        Return SuccessFailResult.mSuccessResult

    End Function


    Protected Overrides Sub raiseEventCommTimeout(ByVal e As CommEventArgs)

        ' Uses the adapter's port name, so the adapter must still exist when a timeout is raised.
        Dim msg = $"{My.Resources.rCommPort}:{_COMAdapter.portName}{My.Resources.rEmptyOrSpace}{My.Resources.rNoCommData}." '通讯口:{0}未接收到通讯数据.
        MyHub.mBase.mMessageCenter.addMessage(msg, ModbusExport.sClassGID, EMMessageStatus.OK_NEED_CONFIRM, EMGlobalMessageShowLocation.NotificationBar, EMImportanceDegree.MEDIUM)
        mManager.mManager.raiseEventGlobalMessage(msg, EMMessageStatus.OK_NEED_CONFIRM)


        MyBase.raiseEventCommTimeout(My.Resources.rNoCommData)
        ' disposeForRestart runs first, as an argument, so the old port is released before restart
        ' is handed over to reopen it; any failure is posted to the message center.
        SuccessFailResult.doFuncListWithFailHandler(disposeForRestart(), Sub(result As SuccessFailResult)
                                                                             MyHub.mBase.mMessageCenter.addMessage($"{My.Resources.rErrorRestartComm}:" & result.mInfo, ModbusExport.sClassGID, EMMessageStatus.EXCEPTION, EMGlobalMessageShowLocation.NotificationBar, EMImportanceDegree.MEDIUM)
                                                                         End Sub, AddressOf restart)

    End Sub

    ''' <summary>
    ''' CRC生成算法
    ''' </summary>
    ''' <param name="pSendBuf"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Protected Function getCRCCode(ByVal pSendBuf() As Byte) As Byte()

        ' CRC-16/MODBUS: it starts at 0xFFFF, processes bits least significant first, and uses the
        ' reflected polynomial 0xA001.
        Dim vCrc As UInt16 = 65535
        For Each vByte As Byte In pSendBuf
            vCrc = vCrc Xor CType(vByte, UInt16)
            For vBit As Integer = 0 To 7
                ' A nonzero low bit converts to True, so the polynomial is applied after the
                ' shift.
                If vCrc And 1 Then
                    vCrc = vCrc >> 1
                    vCrc = vCrc Xor &HA001
                Else
                    vCrc = vCrc >> 1
                End If
            Next vBit
        Next vByte

        Return BitConverter.GetBytes(vCrc)
    End Function


    Function checkCRC(ByVal pCrc1() As Byte, ByVal pCrc2() As Byte) As Boolean
        ' True only when both arrays have the same length and identical bytes.
        If pCrc1.Length <> pCrc2.Length Then Return False
        For i As Integer = 0 To pCrc1.Length - 1
            If pCrc1(i) <> pCrc2(i) Then Return False
        Next
        Return True
    End Function

    ''' <summary>
    ''' A typed view of the base class's mIOAdapter; setting it replaces the adapter the base uses
    ''' as well.
    ''' </summary>
    Protected Property _COMAdapter() As ComAdapterBase
        Get
            Return CType(mIOAdapter, ComAdapterBase)
        End Get
        Set(ByVal value As ComAdapterBase)
            mIOAdapter = value
        End Set
    End Property

    ''' <summary>
    ''' Builds the reply as address, function, then either an exception code or a byte count with
    ''' data, then the CRC, and sends it.
    ''' </summary>
    Private Sub responseData(ByVal pSendData As PacketModbusBase)
        If pSendData Is Nothing Then Return
        Try
            '1、计算回复报文
            If _COMAdapter Is Nothing OrElse _COMAdapter.disConnected Then Return
            pSendData.addBuffer(pSendData.mAddress)
            pSendData.addBuffer(pSendData.mCmd)

            ' Function codes 0x80–0xFF are exception replies: address, code, exception code and
            ' CRC.
            If pSendData.mCmd >= &H80S AndAlso pSendData.mCmd <= &HFFS Then
                pSendData.addBuffer(pSendData.mExceptionCode)
            Else
                '需要对数据进行打包，默认就是先有寄存器地址再有数据
                Dim sendDataPack As New PacketModbusBase
                ' When there are no values, a single zero UInt16 is packed so the frame still
                ' carries data.
                If pSendData.mResValues.Count = 0 Then
                    '只要保证按照顺序就行
                    sendDataPack.addBuffer(getByte(Convert.ToUInt16(0)))
                Else

                    For Each x In pSendData.mResValues
                        ' Values without a type description go through getByte; typed values use
                        ' the converter for their float layout.
                        If x.mValue1 Is Nothing Then
                            sendDataPack.addBuffer(getByte(x.mValue2))
                        Else
                            Select Case x.mValue1.fDataType
                                Case EMModbusDataType.FLOAT_ABCD_32_INVERSE
                                    sendDataPack.addBuffer(ModbusBinaryConverter.getDoubleBytes(CType(x.mValue2, Double)))
                                Case EMModbusDataType.FLOAT_AB_16_INVERSE
                                    sendDataPack.addBuffer(ModbusBinaryConverter.getSingleBytes(CType(x.mValue2, Single)))
                                Case EMModbusDataType.FLOAT_CDAB_32_INVERSE
                                    sendDataPack.addBuffer(ModbusBinaryConverter.getSwappedSingleBytes(CType(x.mValue2, Single)))
                                Case EMModbusDataType.FLOAT_BADC_32_INVERSE
                                    sendDataPack.addBuffer(ModbusBinaryConverter.getSwappedDoubleBytes(CType(x.mValue2, Double)))
                                Case Else
                                    sendDataPack.addBuffer(getByte(x.mValue2)) '默认放了数字
                            End Select
                        End If

                    Next
                End If

                Dim dataPack() As Byte = sendDataPack.getBuffer()
                ' The byte count field is one byte, so more than 255 data bytes become exception 3
                ' instead.
                If dataPack.Length > 255 Then '长度不能超过255
                    '长度溢出处理
                    responseDataWhenLengthOverflow(pSendData)
                    Return
                Else
                    pSendData.addBuffer(Convert.ToByte(dataPack.Length))
                    pSendData.addBuffer(dataPack)
                End If
            End If

            ' The CRC is computed over everything already in the buffer and appended last.
            Dim CRCCode() As Byte = getCRCCode(pSendData.getBuffer())
            pSendData.addBuffer(CRCCode)

            '2、发送回复报文
            _COMAdapter.sendData(pSendData.getBuffer(), Nothing)

        Catch ex As System.Exception
            ' Errors are only logged, and no reply is sent.
            MyHub.mBase.mDebugLog.writeOftenError(Me, ex, "ModbusProtocolRTU.responseData2", "ModbusProtocolRTU.responseData2")
        End Try
    End Sub

    Private Sub responseDataWhenLengthOverflow(ByVal pSendData As PacketModbusBase)
        ' Sends exception code 3 in place of the oversized data; the frame is built anew, without
        ' the address and function already put in the buffer.
        pSendData.mBuffer.Clear()
        ' 0x82 falls in the exception range checked by responseData, so the recursive call builds
        ' the short exception frame and stops there.
        pSendData.mCmd = &H82S
        pSendData.mExceptionCode = 3
        responseData(pSendData)
    End Sub

    Private _errCounter As Integer = 0
    Public Sub New(ByVal pParent As ModbusExport, ByVal pComConfig As Entity.Config_Communication)
        MyBase.New(pParent, pComConfig)
        ' The flags sum to 1543.
        _enableEvents = 1 + 2 + 4 + 512 + 1024
    End Sub


    Public Overrides Function init() As SuccessFailResult
        ' Marks the instance initialised before the base init runs.
        Me.mInitOK = True
        Return MyBase.init()
    End Function

    ''' <summary>
    ''' Reopens the port by creating a fresh adapter; on success a global message is raised, and
    ''' exceptions become a logged fail result.
    ''' </summary>
    Public Function restart() As SuccessFailResult Implements IRestartable.restart
        Try
            Dim result As SuccessFailResult = openCommAdapter()  '打开串口
            If result.mResult = EMSuccessFail.resultSuccess Then
                mManager.mManager.raiseEventGlobalMessage($"{mCommConfig.fName}:{My.Resources.rOpenAgain},{My.Resources.rStartListening}...", EMMessageStatus.OK_NEED_CONFIRM)
            End If
            Return result
        Catch ex As Exception
            MyHub.mBase.mDebugLog.writeOftenError(Me, ex, "ModbusProtocolRTU.checkAnswer", "ModbusProtocolRTU.checkAnswer")
            Return SuccessFailResult.createFailResultAutoConcat(My.Resources.rErrorRestartComm, ex)
        End Try
    End Function

    ''' <summary>
    ''' Disposes and clears the adapter and always returns success; openCommAdapter builds a new one
    ''' on restart.
    ''' </summary>
    Public Function disposeForRestart() As SuccessFailResult Implements IRestartable.disposeForRestart
        '释放資源
        If _COMAdapter IsNot Nothing Then
            _COMAdapter.Dispose()
        End If
        _COMAdapter = Nothing

        Return SuccessFailResult.mSuccessResult
    End Function

End Class
