Option Strict On
Imports Lorvinix.ShareModule

''' <summary>
''' Splits the bytes that arrive on a connection into whole frames. Modbus TCP: MBAP header
''' (transaction id 2, protocol id 2 = 0, length 2 = unit id + PDU, unit id 1), then the PDU.
''' A partial frame waits in the buffer for the next read.
''' </summary>
Public Class ProtocolParse
    Implements IDisposable

    ''' <summary>
    ''' The length field counts the unit id and the PDU: at least unit id and function code, at
    ''' most unit id and a 253-byte PDU.
    ''' </summary>
    Private Const cMinLength As Integer = 2
    Private Const cMaxLength As Integer = 254
    Private Const cHeaderSize As Integer = 6

    Private ReadOnly _buffer As New List(Of Byte)

    Public Sub New(pParseType As EMParseType)
        If pParseType <> EMParseType.ModbusTCPLocal Then
            Throw New NotSupportedException(pParseType.ToString())
        End If
    End Sub

    ''' <summary>
    ''' Adds the bytes read and returns each whole frame as a success result. Bytes that can't
    ''' start a frame (protocol id not 0, length out of range) are dropped up to the next place
    ''' where a frame can start, as one fail result.
    ''' </summary>
    Public Function handleMessage(pData As Byte()) As List(Of SuccessFailResult(Of Byte()))
        Dim results As New List(Of SuccessFailResult(Of Byte()))
        If pData IsNot Nothing Then _buffer.AddRange(pData)

        Do While _buffer.Count > 0
            If Not isHeaderPossible(0) Then
                Dim skip As Integer = 1
                Do While skip < _buffer.Count AndAlso Not isHeaderPossible(skip)
                    skip += 1
                Loop
                _buffer.RemoveRange(0, skip)
                results.Add(SuccessFailResult(Of Byte()).createFailResult(String.Format("Invalid Modbus TCP header, {0} bytes skipped", skip)))
                Continue Do
            End If

            If _buffer.Count < cHeaderSize Then Exit Do
            Dim frameSize As Integer = cHeaderSize + getLength(0)
            If _buffer.Count < frameSize Then Exit Do

            Dim frame As Byte() = _buffer.GetRange(0, frameSize).ToArray()
            _buffer.RemoveRange(0, frameSize)
            results.Add(SuccessFailResult(Of Byte()).createSuccessResult(frame))
        Loop

        Return results
    End Function

    ''' <summary>
    ''' Whether a header can start at pIndex, judged on the bytes that have arrived.
    ''' </summary>
    Private Function isHeaderPossible(pIndex As Integer) As Boolean
        If pIndex + 2 < _buffer.Count AndAlso _buffer(pIndex + 2) <> 0 Then Return False
        If pIndex + 3 < _buffer.Count AndAlso _buffer(pIndex + 3) <> 0 Then Return False
        If pIndex + 5 < _buffer.Count Then
            Dim length As Integer = getLength(pIndex)
            If length < cMinLength OrElse length > cMaxLength Then Return False
        End If
        Return True
    End Function

    Private Function getLength(pIndex As Integer) As Integer
        Return (CInt(_buffer(pIndex + 4)) << 8) Or _buffer(pIndex + 5)
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        _buffer.Clear()
    End Sub
End Class
