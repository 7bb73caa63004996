''' <summary>
''' Collects incoming byte chunks in one shared buffer and, on each call to parseMessage or
''' parseTcpipMessage, tries to cut a single complete frame off its front, returning Nothing when no
''' whole frame is buffered yet. The frame format comes from the parse type fixed in the
''' constructor: Modbus TCP frames are sized by header byte 5, Modbus RTU requests are a fixed 8
''' bytes checked by CRC, and Enraf frames run from the begin marker to the end marker. parseMessage
''' first scans for the begin marker and discards anything before it, while parseTcpipMessage
''' assumes the buffer already starts at a frame. Unconsumed bytes stay buffered, so chunks must be
''' fed in arrival order, and more than one buffered frame needs more than one call. All buffer work
''' happens under _lockObject.
''' </summary>
Public Class CommParseAgent
    Implements IDisposable
    Public Enum EnumCommParseType As Integer
        modbusRequest = 1
        modbusResponse = 2
        modbusTcpRequest = 3
        modbusTcpRespose = 4
        enrafResponse = 5
    End Enum
    Protected _parseType As EnumCommParseType
    ''' <summary>
    ''' Survives across calls. Parsed frames and rejected bytes are removed from the front, so index
    ''' 0 is always the next candidate frame start.
    ''' </summary>
    Protected _ReceivedBuffer As New List(Of Byte)
    ''' <summary>
    ''' Serialises both parse entry points. The private helpers touch the buffer without locking and
    ''' are only called from inside this lock.
    ''' </summary>
    Protected _lockObject As New Object

    ''' <summary>
    ''' Both parse loops wait while fewer bytes than this are buffered, and searchBegin only tries
    ''' start positions that leave this many bytes. The Modbus branches read index 5 and up to 8
    ''' bytes, which the default of 8 covers.
    ''' </summary>
    Public Property mMessageMinLength As Integer = 8
    ''' <summary>
    ''' Checked before the chunk is appended, so if it is null or empty the incoming chunk is
    ''' dropped without being buffered.
    ''' </summary>
    Public Property mMessageBeginBytes As List(Of Byte)
    Public Property mMessageEndBytes As List(Of Byte)
    ''' <summary>
    ''' The Enraf frame normally ends at the first byte of the end marker. When true, one more byte
    ''' is included, so an end byte at index 10 gives 12 bytes instead of 11.
    ''' </summary>
    Public Property mHaveCheckChar As Boolean = False

    ''' <summary>
    ''' 解析报文
    ''' </summary>
    ''' <param name="pMessage"></param>
    ''' <returns></returns>
    Public Function parseMessage(pMessage As Byte()) As List(Of Byte)
        SyncLock _lockObject

            ' An empty chunk does not re-run parsing, so frames already buffered wait for the next
            ' non-empty chunk.
            If pMessage Is Nothing OrElse pMessage.Length = 0 Then
                Return Nothing
            End If
            If mMessageBeginBytes Is Nothing OrElse mMessageBeginBytes.Count = 0 Then
                Return Nothing
            End If
            _ReceivedBuffer.AddRange(pMessage)

            Dim tIsPacketBegin As Boolean = False
            Dim begin As Integer = -1
            Dim tTempOffset As Integer = -1
            Dim end_Renamed As Integer = -1

            If _ReceivedBuffer.Count = 0 Then
                Return Nothing
            End If

            Do
                If _ReceivedBuffer.Count < mMessageMinLength Then
                    Return Nothing
                End If

                ' begin starts at -1, so the first search starts at 0. After an Enraf restart
                ' begin is 0, so the search starts at 1 and skips the marker already at the front.
                begin = searchBegin(begin + 1, 0)
                If begin < 0 Then
                    ' With no begin marker anywhere in the searchable range, the buffered bytes
                    ' cannot start a frame and are all discarded.
                    _ReceivedBuffer.Clear()
                    Return Nothing
                End If

                ' All frame helpers assume the frame starts at index 0, so the junk before the
                ' marker is dropped here.
                If begin > 0 Then
                    _ReceivedBuffer.RemoveRange(0, begin)
                    begin = 0
                End If

                If _ReceivedBuffer.Count < mMessageMinLength Then
                    Return Nothing
                End If

                Select Case _parseType
                    Case EnumCommParseType.modbusTcpRespose
                        ' Bytes 4 and 5 are the Modbus TCP length field, and only byte 5 is used
                        ' as the length, so a non-zero high byte is treated as a false start. One
                        ' byte is dropped and the marker search restarts from 0.
                        If _ReceivedBuffer(4) <> 0 Then
                            _ReceivedBuffer.RemoveAt(0)
                            begin = -1
                            Continue Do
                        Else
                            Return parseModbusTcpResponse()
                        End If
                    Case EnumCommParseType.modbusTcpRequest
                        If _ReceivedBuffer(4) <> 0 Then
                            _ReceivedBuffer.RemoveAt(0)
                            begin = -1
                            Continue Do
                        Else
                            Return parseModbusTcpRequest()
                        End If
                    Case EnumCommParseType.modbusRequest
                        Return parseModbusRequest()
                    Case EnumCommParseType.enrafResponse
                        If mMessageEndBytes Is Nothing OrElse mMessageEndBytes.Count = 0 Then
                            Return Nothing
                        End If
                        ' An end marker found at index 0 is treated the same as no end marker.
                        end_Renamed = searchEnd()
                        If end_Renamed <= 0 Then
                            Return Nothing
                        End If
                        ' This looks for another start marker between index 1 and the end marker.
                        ' If there is one, the loop goes back to the start marker search.
                        tTempOffset = searchBegin(1, end_Renamed)
                        If tTempOffset >= 0 Then
                            Continue Do
                        End If
                        If mHaveCheckChar Then
                            ' Example with one check byte: marker at index 9 gives 10. If byte 10
                            ' has not arrived yet, the next check waits for more data.
                            end_Renamed = end_Renamed + 1
                        End If
                        If end_Renamed >= _ReceivedBuffer.Count Then
                            Return Nothing
                        End If
                        Return parseEnrafResponse(end_Renamed)
                    Case Else
                        Return Nothing
                End Select
            Loop While _ReceivedBuffer.Count >= mMessageMinLength
        End SyncLock
        ' Reached only when a Continue Do leaves fewer than mMessageMinLength bytes, which ends
        ' the loop.
        Return Nothing
    End Function

    Public Function parseTcpipMessage(pMessage As Byte()) As List(Of Byte)

        SyncLock _lockObject

            If pMessage Is Nothing OrElse pMessage.Length = 0 Then
                Return Nothing
            End If
            If mMessageBeginBytes Is Nothing OrElse mMessageBeginBytes.Count = 0 Then
                Return Nothing
            End If
            _ReceivedBuffer.AddRange(pMessage)

            Dim tIsPacketBegin As Boolean = False
            Dim begin As Integer = -1
            Dim tTempOffset As Integer = -1
            Dim end_Renamed As Integer = -1

            If _ReceivedBuffer.Count = 0 Then
                Return Nothing
            End If

            Do
                If _ReceivedBuffer.Count < mMessageMinLength Then
                    Return Nothing
                End If

                ' There is no marker search here, so the caller must keep the buffer aligned to
                ' frame starts.
                begin = 0

                If _ReceivedBuffer.Count < mMessageMinLength Then
                    Return Nothing
                End If

                Select Case _parseType
                    Case EnumCommParseType.modbusTcpRespose
                        If _ReceivedBuffer(4) <> 0 Then
                            _ReceivedBuffer.RemoveAt(0)
                            Continue Do
                        Else
                            Return parseModbusTcpResponse()
                        End If
                    Case EnumCommParseType.modbusTcpRequest
                        If _ReceivedBuffer(4) <> 0 Then
                            _ReceivedBuffer.RemoveAt(0)
                            Continue Do
                        Else
                            Return parseModbusTcpRequest()
                        End If
                    Case EnumCommParseType.modbusRequest
                        Return parseModbusRequest()
                    Case EnumCommParseType.enrafResponse
                        If mMessageEndBytes Is Nothing OrElse mMessageEndBytes.Count = 0 Then
                            Return Nothing
                        End If
                        end_Renamed = searchEnd()
                        If end_Renamed <= 0 Then
                            Return Nothing
                        End If
                        tTempOffset = searchBegin(1, end_Renamed)
                        If tTempOffset >= 0 Then
                            ' Instead of rescanning, this drops everything before the later begin
                            ' marker. For example, a marker at 5 and an end at 20 removes the
                            ' first 5 bytes.
                            _ReceivedBuffer.RemoveRange(0, tTempOffset)
                            Continue Do
                        End If
                        If mHaveCheckChar Then
                            end_Renamed = end_Renamed + 1
                        End If
                        If end_Renamed >= _ReceivedBuffer.Count Then
                            Return Nothing
                        End If
                        Return parseEnrafResponse(end_Renamed)
                    Case Else
                        Return Nothing
                End Select
            Loop While _ReceivedBuffer.Count >= mMessageMinLength
        End SyncLock
        Return Nothing
    End Function

    ''' <summary>
    ''' 搜寻开端字符集
    ''' </summary>
    ''' <returns></returns>
    Private Function searchBegin(pOffset As Integer, pEnd As Integer) As Integer
        ' A pEnd of zero or less means the whole searchable range. Stopping at Count -
        ' mMessageMinLength keeps i + j inside the buffer as long as the marker is no longer than
        ' mMessageMinLength.
        Dim tEnd As Integer
        If pEnd <= 0 Then
            tEnd = _ReceivedBuffer.Count - mMessageMinLength
        Else
            tEnd = Math.Min(pEnd, _ReceivedBuffer.Count - mMessageMinLength)
        End If
        Dim i As Integer, j As Integer
        ' Returns the first position where every marker byte matches. Any mismatch moves on to the
        ' next i.
        For i = pOffset To tEnd
            For j = 0 To mMessageBeginBytes.Count - 1
                If _ReceivedBuffer(i + j) <> mMessageBeginBytes(j) Then
                    Exit For
                Else
                    If j = mMessageBeginBytes.Count - 1 Then
                        Return i
                    End If
                End If
            Next
        Next
        Return -1
    End Function

    ''' <summary>
    ''' 搜寻结尾字符集
    ''' </summary>
    ''' <returns></returns>
    Private Function searchEnd() As Integer
        ' Scans the whole buffer from 0 and returns the first occurrence, so an end marker inside
        ' a frame's payload would end the frame early.
        Dim i As Integer, j As Integer
        For i = 0 To _ReceivedBuffer.Count - mMessageEndBytes.Count
            For j = 0 To mMessageEndBytes.Count - 1
                If _ReceivedBuffer(i + j) <> mMessageEndBytes(j) Then
                    Exit For
                Else
                    If j = mMessageEndBytes.Count - 1 Then
                        Return i
                    End If
                End If
            Next
        Next
        Return -1
    End Function

    Private Function parseModbusTcpResponse() As List(Of Byte)
        ' Byte 5 counts the bytes after the 6-byte header. For example, a value of 6 gives a
        ' 12-byte frame. Because it is a Byte, the largest frame is 261 bytes.
        Dim toReadCount As Byte = _ReceivedBuffer(5)
        Dim toReadEndCount As Integer = toReadCount + 6
        Dim tBuf As List(Of Byte)
        ' An incomplete frame is left buffered so a later chunk can finish it.
        If _ReceivedBuffer.Count < toReadEndCount Then
            Return Nothing
        End If
        tBuf = _ReceivedBuffer.GetRange(0, toReadEndCount)
        _ReceivedBuffer.RemoveRange(0, toReadEndCount)
        Return tBuf
    End Function
    Private Function parseModbusTcpRequest() As List(Of Byte)
        ' Same sizing as parseModbusTcpResponse: the header's length byte plus the 6 header bytes.
        Dim toReadCount As Byte = _ReceivedBuffer(5)
        Dim toReadEndCount As Integer = toReadCount + 6
        Dim tBuf As List(Of Byte)
        If _ReceivedBuffer.Count < toReadEndCount Then
            Return Nothing
        End If
        tBuf = _ReceivedBuffer.GetRange(0, toReadEndCount)
        _ReceivedBuffer.RemoveRange(0, toReadEndCount)
        Return tBuf
    End Function

    Private Function parseModbusRequest() As List(Of Byte)
        Dim tBuf, tCRCBuf As Byte()
        ' The frame is a fixed 8 bytes: 6 header and data bytes followed by a 2-byte CRC.
        Dim tTotalBuf As List(Of Byte) = _ReceivedBuffer.GetRange(0, 8)
        tBuf = _ReceivedBuffer.GetRange(0, 6).ToArray()
        ' BitConverter returns the CRC low byte first on little-endian platforms, which matches
        ' the order of bytes 6 and 7 in the frame.
        tCRCBuf = getCRCCode(tBuf)
        Dim tReceivedCrcBuf(1) As Byte
        tReceivedCrcBuf(0) = tTotalBuf(6)
        tReceivedCrcBuf(1) = tTotalBuf(7)
        If checkCRC(tCRCBuf, tReceivedCrcBuf) Then
            _ReceivedBuffer.RemoveRange(0, 8)
            Return tTotalBuf
        Else
            ' On a CRC mismatch only one byte is dropped and Nothing is returned, so a frame
            ' starting later is only tried on the next call.
            _ReceivedBuffer.RemoveRange(0, 1)
            Return Nothing
        End If
    End Function

    Private Function parseEnrafResponse(pEndPos As Integer) As List(Of Byte)
        ' Includes index pEndPos itself, which is why the count is pEndPos + 1.
        Dim tBuf As List(Of Byte) = _ReceivedBuffer.GetRange(0, pEndPos + 1)
        _ReceivedBuffer.RemoveRange(0, pEndPos + 1)
        Return tBuf
    End Function

    Public Sub New(pParseType As EnumCommParseType)
        _parseType = pParseType
    End Sub

#Region "Crc"
    ''' <summary>
    ''' 生成CRC码
    ''' </summary>
    ''' <param name="pSendBuf"></param>
    ''' <returns></returns>
    Protected Function getCRCCode(pSendBuf As Byte()) As Byte()
        ' Standard Modbus CRC-16: the register starts at FFFF, each byte is XORed into its low
        ' bits, and each bit is shifted right with XOR by A001 when the bit shifted out was 1.
        Dim tCrcReg As UInt16 = &HFFFFUS
        Dim tCrcByte As Byte
        For Each tCrcByte In pSendBuf
            tCrcReg = tCrcReg Xor tCrcByte
            For j As Integer = 0 To 7
                If (tCrcReg And &H1US) Then
                    tCrcReg = tCrcReg >> 1US
                    tCrcReg = tCrcReg Xor &HA001US
                Else
                    tCrcReg = tCrcReg >> 1US
                End If
            Next
        Next
        Return BitConverter.GetBytes(tCrcReg)
    End Function

    ''' <summary>
    ''' 校验CRC码
    ''' </summary>
    ''' <param name="pCrc1"></param>
    ''' <param name="pCrc2"></param>
    ''' <returns></returns>
    Public Function checkCRC(pCrc1 As Byte(), pCrc2 As Byte()) As Boolean
        ' Arrays of different lengths never match. Otherwise each byte must be equal at the same
        ' position.
        If pCrc1.Length <> pCrc2.Length Then
            Return False
        End If
        For i As Integer = 0 To pCrc1.Length - 1
            If pCrc1(i) <> pCrc2(i) Then
                Return False
            End If
        Next
        Return True
    End Function
#End Region

#Region "IDisposable Support"
    Private disposedValue As Boolean ' 检测冗余的调用

    Protected Overridable Sub Dispose(disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then
                If _ReceivedBuffer IsNot Nothing Then
                    _ReceivedBuffer.Clear()
                End If
            End If
            ' The buffer reference is released even when called without disposing.
            _ReceivedBuffer = Nothing
        End If
        Me.disposedValue = True
    End Sub

    ''' <summary>
    ''' 请勿更改此代码。将清理代码放入以上 Dispose(disposing As Boolean) 中。
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

#End Region
End Class
