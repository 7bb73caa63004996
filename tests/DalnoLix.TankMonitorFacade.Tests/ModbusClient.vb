' Builds Modbus read requests (function byte, then start and count as big-endian 16-bit words) and
' sends them either as RTU frames with a CRC over a serial port or as TCP frames with an MBAP
' header over a network stream. readRtu waits up to five seconds, checks the reply's CRC and
' returns its data bytes, or stores the exception code in mException and returns Nothing. readTcp
' reads the fixed header, then exactly the announced data bytes. register turns those bytes into
' 16-bit values.
Imports System.IO
Imports System.IO.Ports
Imports System.Net.Sockets

''' <summary>
''' The test's own Modbus master: read requests (function 3 or 4) over RTU on a serial port and
''' over TCP, returning the data bytes of the reply, or the exception code as a negative number in
''' mException.
''' </summary>
Public Class ModbusClient

    Public mException As Integer

    ''' <summary>
    ''' Reflected CRC-16 with start value FFFF and polynomial A001, returned low byte first as RTU
    ''' frames carry it.
    ''' </summary>
    Public Shared Function crc16(pData As IEnumerable(Of Byte)) As Byte()
        Dim lCrc As Integer = &HFFFF
        For Each lByte As Byte In pData
            lCrc = lCrc Xor lByte
            For i As Integer = 0 To 7
                If (lCrc And 1) <> 0 Then lCrc = (lCrc >> 1) Xor &HA001 Else lCrc >>= 1
            Next
        Next
        Return New Byte() {CByte(lCrc And &HFF), CByte(lCrc >> 8)}
    End Function

    Private Shared Function pdu(pFunction As Byte, pStart As Integer, pCount As Integer) As Byte()
        Return New Byte() {pFunction, CByte(pStart >> 8), CByte(pStart And &HFF), CByte(pCount >> 8), CByte(pCount And &HFF)}
    End Function

    Public Function readRtu(pPort As SerialPort, pSlave As Byte, pFunction As Byte, pStart As Integer, pCount As Integer) As Byte()
        Dim lRequest As Byte() = New Byte() {pSlave}.Concat(pdu(pFunction, pStart, pCount)).ToArray
        lRequest = lRequest.Concat(crc16(lRequest)).ToArray
        pPort.DiscardInBuffer()
        pPort.Write(lRequest, 0, lRequest.Length)
        Dim lReply As New List(Of Byte)
        Dim lDeadline As Date = Date.Now.AddSeconds(5)
        Do While Date.Now < lDeadline
            If pPort.BytesToRead > 0 Then
                Dim lBuffer(pPort.BytesToRead - 1) As Byte
                Dim lRead As Integer = pPort.Read(lBuffer, 0, lBuffer.Length)
                lReply.AddRange(lBuffer.Take(lRead))
            Else
                Threading.Thread.Sleep(20)
            End If
            ' An exception reply has a fixed 5 bytes: slave, function with bit 80 set, code and
            ' CRC.
            If lReply.Count >= 5 AndAlso (lReply(1) And &H80) <> 0 Then Exit Do
            ' A normal reply is complete at 3 header bytes plus the byte count plus 2 CRC bytes,
            ' so a count of 4 needs 9 bytes.
            If lReply.Count >= 3 AndAlso lReply.Count >= 5 + lReply(2) Then Exit Do
        Loop
        If lReply.Count < 5 Then Throw New TimeoutException("no RTU reply")
        ' The CRC covers everything but its own last two bytes.
        Dim lBody As Byte() = lReply.Take(lReply.Count - 2).ToArray
        If Not crc16(lBody).SequenceEqual(lReply.Skip(lReply.Count - 2)) Then Throw New InvalidDataException("bad CRC in the reply")
        If (lReply(1) And &H80) <> 0 Then
            mException = lReply(2)
            Return Nothing
        End If
        mException = 0
        Return lReply.Skip(3).Take(lReply(2)).ToArray
    End Function

    Public Function readTcp(pStream As NetworkStream, pTransaction As Integer, pUnit As Byte, pFunction As Byte, pStart As Integer, pCount As Integer) As Byte()
        Dim lPdu As Byte() = pdu(pFunction, pStart, pCount)
        ' MBAP header: transaction id, protocol 0, then the length of the unit byte plus the PDU
        ' (6 for a read), then the unit.
        Dim lRequest As Byte() = New Byte() {CByte(pTransaction >> 8), CByte(pTransaction And &HFF), 0, 0, 0, CByte(lPdu.Length + 1), pUnit}.Concat(lPdu).ToArray
        pStream.Write(lRequest, 0, lRequest.Length)
        pStream.ReadTimeout = 5000
        ' Nine bytes: the 7-byte MBAP header, the function and the byte count.
        Dim lHeader(8) As Byte
        readAll(pStream, lHeader)
        Assert.Equal(pTransaction, lHeader(0) * 256 + lHeader(1))
        Dim lData(lHeader(8) - 1) As Byte
        readAll(pStream, lData)
        Assert.Equal(lHeader(5), CByte(lData.Length + 3))
        mException = 0
        Return lData
    End Function

    ''' <summary>
    ''' Read may return fewer bytes than asked, so this loops until the buffer is full; 0 bytes
    ''' means the stream closed.
    ''' </summary>
    Private Shared Sub readAll(pStream As NetworkStream, pBuffer As Byte())
        Dim lOffset As Integer = 0
        Do While lOffset < pBuffer.Length
            Dim lRead As Integer = pStream.Read(pBuffer, lOffset, pBuffer.Length - lOffset)
            If lRead = 0 Then Throw New EndOfStreamException
            lOffset += lRead
        Loop
    End Sub

    ''' <summary>
    ''' Big-endian pair: index 1 reads bytes 2 and 3, so 01 2C gives 300.
    ''' </summary>
    Public Shared Function register(pData As Byte(), pIndex As Integer) As Integer
        Return pData(pIndex * 2) * 256 + pData(pIndex * 2 + 1)
    End Function
End Class
