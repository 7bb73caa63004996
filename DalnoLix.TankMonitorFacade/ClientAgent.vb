Imports System
Imports System.IO
Imports System.Net.Sockets
Imports Lorvinix.ProtocolParse
Imports Lorvinix.ShareModule
Imports DalnoLix.Contracts.Base
Imports DalnoLix.Entity
Imports DalnoLix.TankMonitor

''' <summary>
''' One agent per accepted connection. It parses request frames, asks the request handler for values
''' and writes the reply to its own TcpClient.
''' </summary>
Public Class ClientAgent
  Implements IDisposable
  ''' <summary>
  ''' Doc. 6
  ''' </summary>
  Public mTcpClient As TcpClient
  Public mGID As Guid = Guid.NewGuid()
  Protected _parseAgent As ProtocolParse
  Private _Reader As ModbusBinaryReader
  Private _protocol As ModbusProtocolTcp

  Public Event eConnectionClosed As DConnectionClosed
  Public mManager As ModbusProtocolBase

  ''' <summary>
  ''' reportAnswer runs once per received chunk, even when no frame parsed successfully, and this
  ''' keeps the receive time current.
  ''' </summary>
  Public Sub getInputMessage(pMessage() As Byte)
    Dim resultList As List(Of SuccessFailResult(Of Byte())) = _parseAgent.handleMessage(pMessage)
    For Each result As SuccessFailResult(Of Byte()) In resultList
      If result.isTrue Then
        Dim frame() As Byte = result.mValue
        parseModbusTcpRequestFrame(frame)
        _protocol.raiseEventCommReceived(frame)

        mBase.mGlobalEvent.raiseCommMessageEvent(EMCommMessageClass.RECEIVED, frame, _protocol.mCommConfig, mGID.ToString)
      End If
    Next

    _protocol.reportAnswer()
  End Sub

  Protected Sub initReader(pFrame() As Byte)
    If Not _Reader Is Nothing Then
      _Reader.Dispose()
      _Reader = Nothing
    End If

    Dim mmsReader As New MemoryStream(pFrame)
    _Reader = New ModbusBinaryReader(mmsReader)
  End Sub

  ''' <summary>
  ''' DOC. 5
  ''' </summary>
  ''' <param name="pFrame"></param>
  ''' <remarks></remarks>
  Public Sub parseModbusTcpRequestFrame(pFrame() As Byte)
    ' While the manager or its parent is halted or paused, requests are dropped and no reply is
    ' sent.
    If mManager Is Nothing OrElse mManager.mHalt Then Return
    If mManager.mManager Is Nothing OrElse mManager.mManager.mHalt OrElse mManager.mManager.isPause Then Return

    Dim packet As PacketModbusTcp = Nothing

    Try
      ' Modbus TCP request layout: transaction id (2), protocol id (2), length (2), unit id (1),
      ' function (1), start register (2), register count (2).
      initReader(pFrame)
      packet = New PacketModbusTcp

      'bit 1
      packet.mTran0 = _Reader.ReadByte() '14/11/2020
      packet.mTran1 = _Reader.ReadByte() '14/11/2020

      'bit 2
      packet.mProtocol0 = _Reader.ReadByte() '0
      packet.mProtocol1 = _Reader.ReadByte() '1

      'bit 3,4 = 1 byte length
      packet.mContentLength0 = _Reader.ReadByte()
      packet.mContentLength1 = _Reader.ReadByte()

      'bit 5 = 1 byte address
      packet.mAddress = _Reader.ReadByte()
      'bit 6 = 1 byte command
      packet.mCmd = _Reader.ReadByte()

      ' Nếu là 1 hàm lạ thì ngưng xử lý:
      If Array.IndexOf(ModbusProtocolBase.sModbusFunctionList, packet.mCmd) < 0 Then Return

      'byte (7, 8) = 2 byte begin position...
      packet.mBegin = _Reader.ReadInt16()
      'byte (9, 10) - 2 byte length of data
      Dim length As Short = _Reader.ReadInt16()

      ' mEnd is one past the last register. For example, start 100 with count 10 gives 110. Short
      ' addition is overflow-checked, so a sum above 32767 throws and the request is dropped here.
      packet.mEnd = packet.mBegin + length
    Catch ex As Exception
      ' A short frame makes a read throw. Connection-closed is raised only if the socket is also
      ' down; otherwise the request just gets no reply.
      If Not mTcpClient.Connected Then
        RaiseEvent eConnectionClosed(Me, ex.Message)
      End If

      Return
    End Try

    Try
      Dim sfResult As SuccessFailResult = _protocol.mManager.mRequestHandler.requestValue(_protocol, packet).throwIfFalse()

      '27/11/2020
      ' ‘register bắt đầu’ < 1 hay ‘register bắt đầu’ + ‘số register dữ liệu phần Hold Input và Discrete input) > ‘số register tối đa của giao thức’ thì bỏ qua không trả lời.
      If sfResult.isEndNext() Then Return

      ' Nothing found for the range: the reply uses the request function plus 128 and exception
      ' code 2, which Modbus defines as illegal data address.
      If sfResult.isNothing() Then
        packet.mCmd = CByte(packet.mCmd Or &H80)
        packet.mExceptionCode = 2
      End If

      responseData(packet)

      _protocol.showCommInfo("Running")
    Catch ex As Exception
      ' Handler failures are logged and the client gets no reply.
      mBase?.createExceptionResultAndOftenLog("{936F2899-DB70-4691-B190-5BFC2CAC4C92}", ex, "{F3C2E314-59CE-496F-A8F7-D5B3EC965978}")
    End Try
  End Sub

  ''' <summary>
  ''' DOC.6
  ''' </summary>
  Private Sub responseData(pReqPacket As PacketModbusTcp)
    If pReqPacket Is Nothing Then Return

    Dim resPacket As New PacketModbusTcp()
    ' Checked again because the request handler ran in between and the state may have changed.
    If mManager.mHalt OrElse mManager.mManager.isPause Then Return

    Try
      '' Copy header... 14/11/2020
      resPacket.addBuffer(pReqPacket.mTran0)
      ' The transaction and protocol ids are echoed so the client can match the reply to its
      ' request.
      resPacket.addBuffer(pReqPacket.mTran1)

      ' Byte protocol
      resPacket.addBuffer(pReqPacket.mProtocol0)
      resPacket.addBuffer(pReqPacket.mProtocol1)

      ' value content length . thay bang content lenght pReqPacket

      resPacket.addBuffer(pReqPacket.mContentLength0)

      Dim resContentPacket As New PacketModbusTcp()
      For Each tValue As TwoParameter(Of ETConfigModbusExport, Object) In pReqPacket.mResValues
        If tValue.mValue1 Is Nothing Then
          resContentPacket.addBuffer(ModbusProtocolBase.getByte(tValue.mValue2))
          Continue For
        End If

        Select Case tValue.mValue1.fDataType
          Case EMModbusDataType.Double
            resContentPacket.addBuffer(ModbusBinaryConverter.getDoubleBytes(CDbl(tValue.mValue2)))
          Case EMModbusDataType.Float
            resContentPacket.addBuffer(ModbusBinaryConverter.getSingleBytes(CSng(tValue.mValue2)))
          Case EMModbusDataType.SwappedFloat
            resContentPacket.addBuffer(ModbusBinaryConverter.getSwappedSingleBytes(CSng(tValue.mValue2)))
          Case EMModbusDataType.SwappedDouble
            resContentPacket.addBuffer(ModbusBinaryConverter.getSwappedDoubleBytes(CDbl(tValue.mValue2)))
          Case Else
            resContentPacket.addBuffer(ModbusProtocolBase.getByte(tValue.mValue2))
        End Select
      Next

      Dim contentBuffer() As Byte = resContentPacket.getBuffer()

      ' Data is capped at 250 bytes. The length byte 0xFD is 253, which is 250 plus unit id,
      ' function and byte count.
      If pReqPacket.mCmd >= 128 Then
        ' (SL byte) (Add) (FC) (EC)
        resPacket.addBuffer(CByte(3))
        resPacket.addBuffer(pReqPacket.mAddress)
        resPacket.addBuffer(pReqPacket.mCmd)
        resPacket.addBuffer(CByte(pReqPacket.mExceptionCode))
      ElseIf contentBuffer.Length > 250 Then
        ' "Số byte trả về lớn hơn 250 thì chỉ trả về 250 byte và khi đó trả về lỗi bằng cách gán giá trị (SL byte) (Add) (FC) (EC) + nội dung trả về.
        resPacket.addBuffer(CByte(&HFD)) 'Length: 253
        resPacket.addBuffer(pReqPacket.mAddress)
        resPacket.addBuffer(pReqPacket.mCmd)
        resPacket.addBuffer(CByte(&HFA)) 'Length: 250
        resPacket.addBuffer(contentBuffer, 0UI, CByte(&HFA)) ' Length = 250
      Else
        ' (SL byte) (Add) (FC)	+ nội dung trả về.
        resPacket.addBuffer(CByte(contentBuffer.Length + 3))
        resPacket.addBuffer(pReqPacket.mAddress)
        resPacket.addBuffer(pReqPacket.mCmd)
        resPacket.addBuffer(CByte(contentBuffer.Length))
        resPacket.addBuffer(contentBuffer)
      End If

      ' Any failure while building the reply is passed to the caller, which logs it.
      sendData(resPacket.getBuffer())
    Catch ex As Exception
      Throw
    End Try
  End Sub

  Public Sub sendData(theData() As Byte)
    ' The missing connection is reported as an event instead of thrown to the caller.
    If mTcpClient Is Nothing OrElse mTcpClient.Client Is Nothing OrElse Not mTcpClient.Connected Then
      RaiseEvent eConnectionClosed(Me, String.Format("{0},{1}", My.Resources.rCommDisconnected, My.Resources.rUnableSendData))
      Return
    End If

    Try
      mTcpClient.GetStream().Write(theData, 0, theData.Length)

      Dim gID As String = mGID.ToString


      mBase.mGlobalEvent.raiseCommMessageEvent(EMCommMessageClass.SENT, theData, _protocol.mCommConfig, gID)
    Catch ex As Exception
      If Not mTcpClient.Connected Then
        RaiseEvent eConnectionClosed(Me, ex.Message)
      End If
    End Try
  End Sub

  Public Sub New(pProtocol As ModbusProtocolTcp, pClient As TcpClient, pManager As ModbusProtocolBase)
    _protocol = pProtocol
    mTcpClient = pClient
    mManager = pManager

    _parseAgent = New ProtocolParse(EMParseType.ModbusTCPLocal)
  End Sub

  ''' <summary>
  ''' The parser is disposed only on an explicit Dispose. The socket and reader are released either
  ''' way. A second call does nothing.
  ''' </summary>
  Protected Overridable Overloads Sub Dispose(disposing As Boolean)
    If Not Me.disposedValue Then
      If disposing AndAlso Not _parseAgent Is Nothing Then _parseAgent.Dispose()

      If Not mTcpClient Is Nothing Then mTcpClient.Close()
      If Not _Reader Is Nothing Then _Reader.Dispose()

      _protocol = Nothing
      _parseAgent = Nothing
      mTcpClient = Nothing
      _Reader = Nothing
      _protocol = Nothing
    End If
    Me.disposedValue = True
  End Sub

#Region " IDisposable Support "
  Private disposedValue As Boolean

  Public Overloads Sub Dispose() Implements IDisposable.Dispose
    Dispose(True)
    GC.SuppressFinalize(Me)
  End Sub
#End Region

End Class
