' Runs the RTU link as a slave: it listens for requests sent to mAddress, passes written register
' values to gauges, and answers each request. start loads the ModbusItem list from
' TM_ModbusRequestDA before the base start runs, and heartBeat only calls patrolCIU.
' getInputMessage scans _ReceivedBuffer for the address followed by an accepted function byte,
' then dispatches by function to search routines that cut out the frame by looking for a matching
' CRC. A write updates every gauge in mGaugeList whose GID matches a decoded item, then is
' answered with a PacketModbusRTUSlaveModeAnswer.
Imports Lorvinix.ShareModuleV200
Imports DalnoLix.Entity

Public Class ProtocolModbusRTUSlaveMode
    Inherits ProtocolModbusRTU

    ''' <summary>
    ''' Guards _ReceivedBuffer here in place of the base _LockInputMessage.
    ''' </summary>
    Private _receivedBufferLock As New Object
    Public mModbusItemList As New List(Of ModbusItem)
    ''' <summary>
    ''' These are the function codes that can start a frame: write single register (0x06) and write
    ''' multiple registers (0x10).
    ''' </summary>
    Public Shared ReadOnly sModbusFunctionList() As Byte = {&H6, &H10}


    Public Sub New(ByVal pGID As System.Guid, ByVal pManager As TankProtocolManager)
        MyBase.New(pGID, pManager)
    End Sub

    Public Overrides Function start() As SuccessFailResult

        ' The item list is reloaded on every start, replacing any earlier list.
        loadModbusItems()
        Return MyBase.start()
    End Function
    ''' <summary>
    ''' 默认读取所有寄存器开始，再按照要求转换
    ''' </summary>
    Private Sub loadModbusItems()
        Dim lMan As New TM_ModbusRequestDA
        If mModbusItemList IsNot Nothing Then mModbusItemList.Clear()
        mModbusItemList = lMan.mFunctions.getListByOuterCondition
    End Sub

    ''' <summary>
    ''' Always returns True, whatever mModbusSentCommand holds.
    ''' </summary>
    Protected Overrides Function checkSentCommandIsNothing() As Boolean
        Return True
    End Function
    Public Overrides Sub heartBeat()
        patrolCIU()
    End Sub
    Private Function filterModbusItemByPacket(ByVal pFunction As EMModbusFunction, ByVal pPacket As PacketModbusRTUSlaveModeReceive) As List(Of ModbusItem)
        If mModbusItemList Is Nothing Then Return Nothing
        ' Returns the items of one function whose address lies in the packet's inclusive
        ' begin-to-end range, sorted by address; after Dispose it returns Nothing.
        Return (From i As ModbusItem In mModbusItemList Where i.mModbusFunction = pFunction AndAlso i.mValueAddress >= pPacket.mBeginAddress AndAlso i.mValueAddress <= pPacket.mEndAddress Order By i.mValueAddress).ToList
    End Function
    Public Overrides Sub getInputMessage(ByVal pMessage() As Byte)
        ' Unlike the master, this handler does not call the base handler and does not check mHalt.
        If pMessage Is Nothing OrElse pMessage.Length = 0 Then
            Return
        End If
        SyncLock _receivedBufferLock
            _ReceivedBuffer.AddRange(pMessage)
            Dim lFrameEndIndex As Integer = -1
            Dim lBeginIndex As Integer = 0
            Do
                ' 8 bytes is the shortest frame handled; for example, a 0x06 request is address,
                ' function, register (2), value (2) and CRC (2).
                If _ReceivedBuffer.Count < 8 Then Exit Do
                lFrameEndIndex = -1
                For i As Integer = 0 To _ReceivedBuffer.Count - 2
                    If _ReceivedBuffer(i) = mAddress AndAlso Array.IndexOf(ProtocolModbusRTUSlaveMode.sModbusFunctionList, _ReceivedBuffer(i + 1)) >= 0 Then
                        lFrameEndIndex = i
                        Exit For
                    End If
                Next i
                If lFrameEndIndex < 0 Then
                    ' When no start is found the whole buffer is discarded, unlike the master,
                    ' which keeps its last byte.
                    _ReceivedBuffer.Clear()
                    Return
                End If

                If lFrameEndIndex > 0 Then
                    _ReceivedBuffer.RemoveRange(0, lFrameEndIndex)
                    lFrameEndIndex = 0
                End If

                If _ReceivedBuffer.Count < 8 Then Exit Do
                Select Case _ReceivedBuffer(1)
                    Case &H3
                        searchReadHoldingRegister()
                    Case &H6
                        searchWriteSingleRegister()
                    Case &H10
                        searchBatchWriteRegister()
                    Case Else
                        searchOtherNotHandle()
                End Select
                ' Each call makes at most six passes. A search that finds no complete frame leaves
                ' the buffer unchanged, so the same bytes are retried until that cap. At the cap,
                ' the buffer is cleared if it holds more than 512 bytes; otherwise the call waits
                ' for more input.
                lBeginIndex += 1
                If lBeginIndex > 5 Then
                    If _ReceivedBuffer.Count > 512 Then
                        _ReceivedBuffer.Clear()
                        Return
                    Else
                        Exit Do
                    End If
                End If
            Loop While _ReceivedBuffer.Count >= 8
        End SyncLock
    End Sub
    Protected Overridable Function searchWriteSingleRegister() As Boolean
        If _ReceivedBuffer.Count < 8 Then Return False
        ' The CRC search from index 5 first tries an 8-byte frame.
        Dim lFrame As List(Of Byte) = getFrameBySearchCRC(5)
        If lFrame IsNot Nothing Then
            Try
                receiveMessageCommon()
                Return handleWriteRegister(lFrame)
            Catch ex As Exception
                MyHub.mBase.mDebugLog.writerDebug(ex.Message, "")
            End Try
        End If
        Return False
    End Function
    Protected Function handleWriteRegister(ByVal pFrame As List(Of Byte)) As Boolean
        ' When halted, the frame has already been cut from the buffer, so it is dropped
        ' unanswered.
        If MyHub.mModuleMain.mHalt Then Return False
        Dim lReceivePacket As New PacketModbusRTUSlaveModeReceive
        If lReceivePacket.parse(pFrame) Then
            ' Items are looked up under ReadHoldingRegister for write frames too.
            Dim lLocalItemList As List(Of ModbusItem) = filterModbusItemByPacket(EMModbusFunction.ReadHoldingRegister, lReceivePacket)
            ' If no configured item is in range, the frame counts as handled but no answer is
            ' sent.
            If lLocalItemList Is Nothing OrElse lLocalItemList.Count = 0 Then Return True
            Try
                ' initReader is called once before the item loop reads values.
                lReceivePacket.initReader()
                For Each lItem As ModbusItem In lLocalItemList
                    Dim lGuid As Guid = lItem.mObjGID
                    If lReceivePacket.getValue(lItem).mResult = EMSuccessFail.resultSuccess Then
                        ' Only gauges whose GID equals the item's mObjGID are notified; a
                        ' successful read with no matching gauge still resets the error count.
                        If mGaugeList.Values.Any(Function(p) p.mGID = lGuid) Then
                            Dim lGauge As GaugeModbusBase = mGaugeList.Values.FirstOrDefault(Function(p) p.mGID = lGuid)
                            If lGauge IsNot Nothing Then lGauge.receiveValueCallCenter(New GaugeValueReceivedEventArgs(DalnoLix.ShareModule.EnumGaugeValueType.None, Nothing, lItem))
                        End If
                        If _getValueErrorCount > 0 Then
                            _getValueErrorCount = 0
                        End If
                    End If
                Next lItem

                ' The answer is sent only after every item is processed; an exception along the
                ' way skips it, and the function returns False.
                Dim lAnswer As New PacketModbusRTUSlaveModeAnswer(lReceivePacket)
                sendCommandBase(lAnswer)
                Return True
            Catch ex As Exception
                receiveValueErrorHandler(ex)
            End Try

        End If
    End Function

    Protected Function handleReadRegister(ByVal pFrame As List(Of Byte)) As Boolean
        If MyHub.mModuleMain.mHalt Then Return False
        Dim lReceivePacket As New PacketModbusRTUSlaveModeReceive
        If lReceivePacket.parse(pFrame) Then
            ' Reads are answered without touching any gauge, under the same empty-list rule as
            ' writes.
            Dim lLocalItemList As List(Of ModbusItem) = filterModbusItemByPacket(EMModbusFunction.ReadHoldingRegister, lReceivePacket)
            If lLocalItemList Is Nothing OrElse lLocalItemList.Count = 0 Then Return True
            Try
                Dim lAnswer As New PacketModbusRTUSlaveModeAnswer(lReceivePacket)
                sendCommandBase(lAnswer)
                Return True
            Catch ex As Exception
                receiveValueErrorHandler(ex)
            End Try
        End If
    End Function
    ''' <summary>
    ''' Counts value errors and wraps to 0 once the count passes 10; from the starting 10, one error
    ''' gives 11 and resets it to 0.
    ''' </summary>
    Private _getValueErrorCount As Integer = 10
    Private Sub receiveValueErrorHandler(ByVal pExp As Exception)
        _getValueErrorCount += 1
        If _getValueErrorCount > 10 Then
            _getValueErrorCount = 0
        End If
    End Sub
    Protected Overridable Function searchBatchWriteRegister() As Boolean
        ' The byte count sits at index 6; the whole request is 7 header bytes, then the data, then
        ' 2 CRC bytes.
        If _ReceivedBuffer.Count < 10 Then Return False
        Dim lDataLength As Byte = _ReceivedBuffer(6)
        ' For example, a byte count of 4 needs 13 bytes.
        If _ReceivedBuffer.Count < 9 + lDataLength Then Return False
        ' The search starts at 6 + count, so the first candidate frame is exactly 9 + count bytes
        ' long.
        Dim lFrame As List(Of Byte) = getFrameBySearchCRC(6 + lDataLength)
        If lFrame IsNot Nothing Then
            Try
                receiveMessageCommon()
                Return handleWriteRegister(lFrame)
            Catch ex As Exception
                MyHub.mBase.mDebugLog.writerDebug(ex.Message, "")
            End Try
        End If
        Return False
    End Function

    Protected Overridable Function searchReadHoldingRegister() As Boolean
        If _ReceivedBuffer.Count < 8 Then Return False
        Dim lFrame As List(Of Byte) = getFrameBySearchCRC(5)
        If lFrame IsNot Nothing Then
            receiveMessageCommon()
            Return handleReadRegister(lFrame)
        End If
        Return False
    End Function
    Protected Overridable Function searchOtherNotHandle() As Boolean
        If _ReceivedBuffer.Count < 8 Then Return False
        ' Any other frame is consumed without an answer once a CRC match is found.
        Dim lFrame As List(Of Byte) = getFrameBySearchCRC(5)
        If lFrame IsNot Nothing Then
            receiveMessageCommon()
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' 根据CRC查找完整的一帧
    ''' </summary>
    ''' <returns>主动查询指令的返回值，不包含主动查询返回校验码的指令.如果没有找到，返回nothing</returns>
    Protected Overridable Function getFrameBySearchCRC(ByVal pSearchBegin As Integer) As List(Of Byte)
        ' Tries ever longer candidates, treating bytes 0 to i as data and the two bytes after them
        ' as the CRC, then removes and returns the first match. For example, pSearchBegin 5 first
        ' checks bytes 0 to 5 against bytes 6 and 7. The buffer must hold at least pSearchBegin +
        ' 2 bytes, and it is left untouched when nothing matches.
        Dim lFirstList As List(Of Byte) = _ReceivedBuffer.GetRange(0, pSearchBegin)
        Dim lFrameList As List(Of Byte) = _ReceivedBuffer.GetRange(0, pSearchBegin + 2)
        For i As Integer = pSearchBegin To _ReceivedBuffer.Count - 3
            lFirstList.Add(_ReceivedBuffer(i))
            lFrameList.Add(_ReceivedBuffer(i + 2))
            Dim lCalCRCCode() As Byte = ModbusFunction.getCRCCode(lFirstList.ToArray)
            Dim lPacketCRCCode(1) As Byte
            lPacketCRCCode(0) = lFrameList(lFrameList.Count - 2)
            lPacketCRCCode(1) = lFrameList(lFrameList.Count - 1)
            If ModbusFunction.checkCRC(lCalCRCCode, lPacketCRCCode) Then
                _ReceivedBuffer.RemoveRange(0, lFrameList.Count)
                Return lFrameList
            End If
        Next i

        Return Nothing
    End Function

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The list is cleared only when disposing, but it is set to Nothing in every case.
        If disposing AndAlso mModbusItemList IsNot Nothing Then mModbusItemList.Clear()

        mModbusItemList = Nothing
        MyBase.Dispose(disposing)

    End Sub
End Class
