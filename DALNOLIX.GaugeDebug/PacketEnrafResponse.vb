''' <summary>
''' Parses an Enraf reply frame into CIU address, gauge address, instrument and record types, Z
''' command and result value. parse stores the received bytes before mResponseString is read and
''' parsed. Every field position is shifted by the digit count of the CIU address given to the
''' constructor, and an empty string or any parsing exception makes parse return False.
''' </summary>
Public Class PacketEnrafResponse
    Inherits PacketResponseBase
    Public mTypeOfInstrument As Char = "B"
    Public mTypeOfRecord As Char = "X"
    Public mZCommand As String = String.Empty


    Public mResultValue As String

    Private _ciuAddressLength As Integer = 1
    Public mCIUValue As String = String.Empty
    Public Overrides Function parse(ByVal pBytes As List(Of Byte)) As Boolean
        Me.mResponseBuffer = pBytes
        Return parseCommandString(mResponseString)
    End Function

    Public Sub New(ByVal pCIUAddress As Integer)
        mCIUAddress = pCIUAddress
        ' The digit count of the expected CIU address sets every later offset; address 12 gives 2,
        ' so the gauge address comes from indexes 3 and 4 and the record type from index 6.
        _ciuAddressLength = mCIUAddress.ToString.Length
    End Sub

    ''' <summary>
    ''' JXS远传协议解析 返回字符串信息为完整返回信息，但并不包括校验位
    ''' </summary>
    ''' <param name="pCommandString">返回字符串信息，并不包括校验位</param>
    ''' <returns>解析结果，如果解析出错，则返回False 否则返回True</returns>
    ''' <remarks></remarks>
    Private Function parseCommandString(ByVal pCommandString As String) As Boolean
        If String.IsNullOrEmpty(pCommandString) Then
            Return False
        End If
        Dim i As Integer = 0
        Try

            i = 1
            mCIUAddress = CInt(pCommandString.Substring(1, _ciuAddressLength))

            i = 2
            If Char.IsNumber(pCommandString.Chars(_ciuAddressLength + 1)) = False Then
                mIsCIUCommand = True
                mCIUValue = pCommandString.Chars(_ciuAddressLength + 1)
                Return True
            Else
                mGaugeAddress = CInt(pCommandString.Substring(_ciuAddressLength + 1, 2))
            End If

            i = 3
            mTypeOfInstrument = pCommandString.Chars(_ciuAddressLength + 3)
            i = 4
            mTypeOfRecord = pCommandString.Chars(_ciuAddressLength + 4)
            i = 5
            ' A Z command is read from the two characters after the record type only for
            ' instrument 'B' and record 'Z' and a string of at least 9 plus the address length,
            ' i.e. ten characters for a one-digit address.
            If mTypeOfInstrument = "B" AndAlso mTypeOfRecord = "Z" AndAlso pCommandString.Length >= 9 + _ciuAddressLength Then
                mZCommand = pCommandString.Substring(5 + _ciuAddressLength, 2)
            Else
                mZCommand = String.Empty
            End If

            i = 6
            If pCommandString.Length > 7 + _ciuAddressLength Then
                mResultValue = pCommandString.Substring(5 + _ciuAddressLength, pCommandString.Length - 2 - 5 - _ciuAddressLength)   '1为\002 CIU 仪表地址 仪表号 仪表类型 2为\003 和CRC位
            Else
                mResultValue = String.Empty
            End If

            i = 7

            Return True
        Catch ex As Exception
            Return False
        End Try

    End Function
End Class
