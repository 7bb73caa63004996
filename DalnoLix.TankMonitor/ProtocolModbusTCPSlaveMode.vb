' Acts as a Modbus slave on a TCP link. Incoming bytes pile up in a receive buffer and are
' resynchronised to a header made of this device's address and a listed function code. Frames are
' then cut out by scanning for a matching CRC. Read-holding-register frames are only answered,
' while single and batch write frames are parsed, their values are pushed to gauges with matching
' GIDs, and then they are answered. getInputMessage does its buffer work under one lock, and each
' search method removes exactly the bytes of the frame it returns from the front of the buffer.
#Region "@ Imports"
Imports Lorvinix.ShareModuleV200
Imports DalnoLix.Entity
#End Region '@ Imports

Public Class ProtocolModbusTCPSlaveMode
    Inherits ProtocolModbusTcp

#Region "变量"
    ''' <summary>
    ''' Serialises concurrent getInputMessage calls so that appending and consuming frames happen
    ''' one at a time.
    ''' </summary>
    Private _receivedBufferLock As New Object
    ''' <summary>
    ''' Starts at 10, is set to 0 after any successful value read, and wraps to 0 once
    ''' receiveValueErrorHandler pushes it past 10.
    ''' </summary>
    Private _getValueErrorCount As Integer = 10
#End Region '变量


#Region "外部可能会调用的"
    ''' <summary>
    ''' 支持的功能码
    ''' </summary>
    Public Shared ReadOnly sModbusFunctionList As Byte() = New Byte() {
        EMModbusFunction.WriteGaugeRegister,
        EMModbusFunction.WriteGaugeRegisters
    }

    Sub New(pGID As Guid, pManager As TankProtocolManager)
        MyBase.New(pGID, pManager)
    End Sub

    Public Overrides Function start() As SuccessFailResult
        Return MyBase.start()
    End Function
#End Region '外部可能会调用的


    Protected Overrides Function checkSentCommandIsNothing() As Boolean
        Return True
    End Function

    Public Overrides Sub heartBeat()
        '巡检
        patrolCIU()
    End Sub

    ''' <summary>
    ''' Keeps items of the given function whose address lies in the packet's inclusive range; begin
    ''' 10 with length 3 matches addresses 10 to 12. Sorting keeps the items in register order.
    ''' </summary>
    Private Function filterModbusItemByPacket(pFunction As EMModbusFunction, pPacket As PacketModbusRTUSlaveModeReceive) As List(Of ModbusItem)
        '返回符合地址范围的所有item
        Return (From p1 In mContentManager.mModbusItemList
                Where (p1.mModbusFunction = pFunction AndAlso
                    p1.mValueAddress >= pPacket.mBeginAddress AndAlso
                    p1.mValueAddress <= pPacket.mEndAddress)
                Order By p1.mValueAddress).ToList()
    End Function

#Region "正常处理"
    ''' <summary>
    ''' 接收处理
    ''' </summary>
    ''' <param name="pMessage"></param>
    ''' <remarks></remarks>
    Public Overrides Sub getInputMessage(pMessage() As Byte)
        If pMessage Is Nothing OrElse pMessage.Length = 0 Then Return

        SyncLock _receivedBufferLock
            _ReceivedBuffer.AddRange(pMessage)

            Dim vIndex As Integer = -1  '命令头开始的位置
            Dim vAccessCount As Integer = 0 '访问次数,防止出现特殊情况死循环

            ' Each pass needs at least 8 bytes, which is the size of the shortest frame handled:
            ' address, function, 4 data bytes and 2 CRC bytes.
            Do
                If _ReceivedBuffer.Count < 8 Then Exit Sub
                vIndex = -1
                '寻找命令头位置
                For i As Integer = 0 To _ReceivedBuffer.Count - 2
                    ' The loop stops at Count - 2 so that i + 1 stays in range.
                    If _ReceivedBuffer(i) = mAddress AndAlso Array.IndexOf(ProtocolModbusRTUSlaveMode.sModbusFunctionList, _ReceivedBuffer(i + 1)) >= 0 Then
                        vIndex = i
                        Exit For
                    End If
                Next
                '判断命令头
                If vIndex < 0 Then
                    ' With no header anywhere, none of the bytes can start a frame, so all of them
                    ' are dropped.
                    _ReceivedBuffer.Clear()
                    Exit Sub
                End If

                If vIndex > 0 Then
                    ' Bytes before the header are discarded so that every search method can assume
                    ' the frame starts at index 0.
                    _ReceivedBuffer.RemoveRange(0, vIndex)
                    vIndex = 0
                End If

                If _ReceivedBuffer.Count < 8 Then Exit Sub

                ' A search that finds no valid CRC leaves the buffer untouched, so the next pass
                ' retries the same bytes.
                Select Case _ReceivedBuffer(1)
                    Case EMModbusFunction.ReadGaugeHoldingRegister   '03
                        searchReadHoldingRegister()

                    Case EMModbusFunction.WriteGaugeRegister    '06
                        searchWriteSingleRegister()
                    Case EMModbusFunction.WriteGaugeRegisters    '10
                        searchBatchWriteRegister()

                    Case Else
                        searchOtherNotHandle()
                End Select

                vAccessCount += 1
                ' After 6 passes the loop stops. Up to 512 bytes are kept to wait for the rest of
                ' a frame, and a larger backlog is discarded.
                If vAccessCount > 5 Then
                    If _ReceivedBuffer.Count <= 512 Then
                        Exit Do
                    Else
                        _ReceivedBuffer.Clear()
                        Exit Sub
                    End If
                End If
            Loop While _ReceivedBuffer.Count >= 8

        End SyncLock
    End Sub

    ''' <summary>
    ''' 06功能码处理
    ''' </summary>
    ''' <returns></returns>
    Protected Overridable Function searchWriteSingleRegister() As Boolean
        If _ReceivedBuffer.Count < 8 Then Return False
        '3:寄存器高字节对应串口字节索引
        Dim vFrame As List(Of Byte) = getFrameBySearchCRC(5)
        If vFrame IsNot Nothing Then
            Try
                Me.receiveMessageCommon()

                Return Me.handleWriteRegister(vFrame)
            Catch ex As Exception
                ' After logging, the function falls through to its default False result.
                MyHub.mBase.mDebugLog.writerDebug(ex.Message, "")
            End Try
        Else
            Return False
        End If
    End Function

    Protected Function handleWriteRegister(pFrame As List(Of Byte)) As Boolean
        ' While halted, the frame has already been removed from the buffer, so it is consumed but
        ' neither applied nor answered.
        If MyHub.mModuleMain.mHalt Then Return False

        '处理6功能码的指令
        Dim vReceivePacket As New PacketModbusRTUSlaveModeReceive
        If vReceivePacket.parse(pFrame) Then
            '解包成功,找到对应的Item
            Dim vFindItems As List(Of ModbusItem) = filterModbusItemByPacket(EMModbusFunction.ReadGaugeHoldingRegister, vReceivePacket)
            If vFindItems Is Nothing OrElse vFindItems.Count = 0 Then
                ' When no item matches, the frame counts as handled and no answer is sent.
                Return True
            End If

            Try
                '初始化下
                vReceivePacket.initReader()

                For Each vItem In vFindItems
                    Dim vItemGID = vItem.mObjGID  '使用匿名函数必须区分变量作用域
                    ' Only items whose value is read successfully are forwarded, and only to a
                    ' gauge with the same GID.
                    If vReceivePacket.getValue(vItem).isSuccess Then
                        If mGaugeList.Values.Any(Function(p) p.mGID = vItemGID) Then
                            '取到值
                            Dim vGaugeObj As GaugeModbusBase = CType(mGaugeList.Values.Where(Function(p) p.mGID = vItemGID).FirstOrDefault, GaugeModbusBase)
                            If vGaugeObj IsNot Nothing Then
                                vGaugeObj.receiveValueCallCenter(New GaugeValueReceivedEventArgs(DalnoLix.ShareModule.EnumGaugeValueType.None, Nothing, vItem))
                            End If
                        End If

                        If _getValueErrorCount > 0 Then _getValueErrorCount = 0
                    End If
                Next

                '返回
                Dim vAnswerPacket As New PacketModbusRTUSlaveModeAnswer(vReceivePacket)
                ' The answer is built from the parsed request and sent only after every matched
                ' item has been processed.
                Me.sendCommandBase(vAnswerPacket)

                Return True
            Catch ex As Exception
                ' On an exception no answer is sent and the function returns its default False. A
                ' failed parse also ends in False.
                receiveValueErrorHandler(ex)
            End Try

        End If

    End Function

    Protected Function handleReadRegister(pFrame As List(Of Byte)) As Boolean
        If MyHub.mModuleMain.mHalt Then Return False

        '处理03功能码的指令
        Dim vReceivePacket As New PacketModbusRTUSlaveModeReceive
        If vReceivePacket.parse(pFrame) Then
            '解包成功,扔到现存数据接口
            Dim vUseItems As List(Of ModbusItem) = filterModbusItemByPacket(EMModbusFunction.ReadGaugeHoldingRegister, vReceivePacket)
            If vUseItems Is Nothing OrElse vUseItems.Count = 0 Then
                Return True
            End If

            Try
                '返回
                Dim vAnswerPacket As New PacketModbusRTUSlaveModeAnswer(vReceivePacket)
                ' Reads only send the answer packet; no gauge values are touched here.
                Me.sendCommandBase(vAnswerPacket)

                Return True
            Catch ex As Exception
                receiveValueErrorHandler(ex)
            End Try

        End If
    End Function

    Private Sub receiveValueErrorHandler(pExp As Exception)
        '可能新建气罐,还没有新建Item,这里出现异常
        '不将异常抛出去,这样会导致模块异常
        _getValueErrorCount += 1
        ' Counting starts at 10, so the first error gives 11 and wraps straight back to 0.
        If _getValueErrorCount > 10 Then
            _getValueErrorCount = 0
        End If
    End Sub

    Protected Overridable Function searchBatchWriteRegister() As Boolean
        ' 10 bytes is the least needed to read the byte-count field at index 6 and still reach a
        ' CRC.
        If _ReceivedBuffer.Count < 10 Then Return False
        '7:寄存器个数*2
        Dim vDataLengthXX As Byte = _ReceivedBuffer(6)
        '7+,开始数据,有写入的数据*2+1("时间设定"这里是特殊的)
        If _ReceivedBuffer.Count < 9 + vDataLengthXX Then Return False
        '6:寄存器高字节对应串口字节索引
        Dim vFrame As List(Of Byte) = getFrameBySearchCRC(6 + vDataLengthXX)
        If vFrame IsNot Nothing Then
            Try
                Me.receiveMessageCommon()

                Return Me.handleWriteRegister(vFrame)
            Catch ex2 As Exception
                MyHub.mBase.mDebugLog.writerDebug(ex2.Message, "")
            End Try
        Else
            Return False
        End If
    End Function

    Protected Overridable Function searchReadHoldingRegister() As Boolean
        If _ReceivedBuffer.Count < 8 Then Return False
        '3:寄存器高字节对应串口字节索引
        Dim vFrame As List(Of Byte) = getFrameBySearchCRC(5)
        If vFrame IsNot Nothing Then
            Me.receiveMessageCommon()

            Return Me.handleReadRegister(vFrame)
        Else
            Return False
        End If
    End Function

    Protected Overridable Function searchOtherNotHandle() As Boolean
        If _ReceivedBuffer.Count < 8 Then Return False
        ' Frames with an unhandled function code are still cut out by CRC so the buffer moves past
        ' them, and are then ignored.
        If getFrameBySearchCRC(5) IsNot Nothing Then
            Me.receiveMessageCommon()

            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Grows a candidate one byte at a time from pSearchBegin. vCRCFrame holds bytes 0 to index,
    ''' and vFrame holds the same bytes plus the next two, which are compared with the computed CRC.
    ''' The first match is removed from the buffer and returned. If nothing matches, the result is
    ''' Nothing and the buffer is left unchanged. Count must be at least pSearchBegin + 2 for the
    ''' initial ranges.
    ''' </summary>
    Protected Overridable Function getFrameBySearchCRC(pSearchBegin As Integer) As List(Of Byte)
        Dim vCRCFrame As List(Of Byte) = _ReceivedBuffer.GetRange(0, pSearchBegin)
        Dim vFrame As List(Of Byte) = _ReceivedBuffer.GetRange(0, pSearchBegin + 2)
        For index As Integer = pSearchBegin To _ReceivedBuffer.Count - 3
            vCRCFrame.Add(_ReceivedBuffer(index))
            vFrame.Add(_ReceivedBuffer(index + 2))

            Dim vCRCData As Byte() = ModbusFunction.getCRCCode(vCRCFrame.ToArray)
            Dim vRealCRCData(1) As Byte
            vRealCRCData(0) = vFrame(vFrame.Count - 2)
            vRealCRCData(1) = vFrame(vFrame.Count - 1)

            If ModbusFunction.checkCRC(vCRCData, vRealCRCData) Then
                _ReceivedBuffer.RemoveRange(0, vFrame.Count)
                Return vFrame
            End If
        Next
        Return Nothing
    End Function
#End Region '正常处理


    Protected Overrides Sub Dispose(disposing As Boolean)
        MyBase.Dispose(disposing)
    End Sub

End Class
