' Describes one Enraf request frame and turns it into bytes. createRequestStringNoCRC lays out
' STX, the CIU address, the gauge address for gauge commands, the instrument and record type
' letters, an optional Z command and ETX. createRequestBytes encodes that text as ASCII and
' appends a checksum byte. The mGaugeAddress setter keeps mIsCIUCommand in step, since gauge
' address 0 selects the short CIU form; compareAnswer decides whether a received response belongs
' to this request.
Imports System.Text
Public Class PacketEnrafRequest
    Inherits PacketRequestBase

    Public mTypeOfInstrument As Char = "B"

    Public mTypeOfRecord As Char = "X"

    ''' <summary>
    ''' Record type as a character code, so 65 reads and writes 'A'.
    ''' </summary>
    Public Property mTypeOfRecordCode() As Integer
        Get
            Return AscW(mTypeOfRecord)
        End Get
        Set(ByVal value As Integer)
            mTypeOfRecord = ChrW(value)
        End Set
    End Property


    Public mZCommand As String = String.Empty

    Public mResultValue As String
    ''' <summary>
    ''' 拓展字段，CIU命令的返回参数，由Gauge接收到返回参数的时候 自行填充,Gauge命令对此字段保留为空
    ''' </summary>
    ''' <remarks></remarks>
    Public mCIUValue As String = String.Empty
    Public Overrides Property mGaugeAddress() As Integer
        Get
            Return _gaugeAddress
        End Get
        Set(ByVal value As Integer)
            _gaugeAddress = value
            ' Address 0 switches createRequestStringNoCRC to the CIU form without gauge address or
            ' Z command.
            If _gaugeAddress = 0 Then
                mIsCIUCommand = True
            Else
                mIsCIUCommand = False
            End If
        End Set
    End Property

    ''' <summary>
    ''' JXS远传协议解析 返回字符串信息为完整返回信息，但并不包括校验位
    ''' </summary>
    ''' <param name="pCommandString">返回字符串信息，并不包括校验位</param>
    ''' <returns>解析结果，如果解析出错，则返回False 否则返回True</returns>
    ''' <remarks></remarks>
    Public Function parseCommandString(ByVal pCommandString As String) As Boolean
        If String.IsNullOrEmpty(pCommandString) Then
            Return False
        End If
        Dim i As Integer = 0
        Try

            i = 1
            ' Fixed layout: index 0 is the start character and index 1 a one-digit CIU address; a
            ' non-digit at index 2 marks a CIU reply, whose single character is kept in mCIUValue,
            ' and parsing stops there.
            mCIUAddress = CInt(pCommandString.Substring(1, 1))
            i = 2
            If Char.IsNumber(pCommandString.Chars(2)) = False Then
                mIsCIUCommand = True
                mCIUValue = pCommandString.Chars(2)
                Return True
            Else
                ' Indexes 2 and 3 form the gauge address, e.g. "03" gives 3, and the setter then
                ' clears mIsCIUCommand.
                mGaugeAddress = CInt(pCommandString.Substring(2, 2))
            End If
            i = 3
            mTypeOfInstrument = pCommandString.Chars(4)
            i = 4
            mTypeOfRecord = pCommandString.Chars(5)
            i = 5

            If pCommandString.Length >= 10 Then
                mZCommand = pCommandString.Substring(6, 2)
            Else
                mZCommand = String.Empty
            End If

            i = 6
            If pCommandString.Length > 8 Then
                ' Example: a 12-character string yields Substring(6, 4), the characters at indexes
                ' 6 to 9, so the value also includes any Z command characters.
                mResultValue = pCommandString.Substring(6, pCommandString.Length - 2 - 6)  '6为\002 CIU 仪表地址 仪表号 仪表类型 记录类型 共6个字符 -2为\003 和CRC位
            Else
                mResultValue = String.Empty
            End If

            i = 7

            Return True
        Catch ex As Exception
            ' Any exception, such as a string too short for the fixed indexes or a non-digit
            ' address, gives False with the fields possibly half filled.
            Return False
        End Try

    End Function

    ''' <summary>
    ''' 比较是否设备命令相同。首先仪表地址相同，Zcommand 如果为空则返回True，表示命令已存在。结果也返回True。否则比较Zcommand的前两位字符，如果相同则返回True。
    ''' </summary>
    ''' <param name="pData"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function isEqual(ByVal pData As PacketEnrafRequest) As Boolean
        ' All five fields must match exactly, Z command included, which is stricter than
        ' compareAnswer, which looks only at the first two Z characters.
        If mCIUAddress = pData.mCIUAddress AndAlso _
            mGaugeAddress = pData.mGaugeAddress AndAlso _
             mTypeOfInstrument = pData.mTypeOfInstrument AndAlso _
             mTypeOfRecord = pData.mTypeOfRecord AndAlso _
             mZCommand = pData.mZCommand Then
            Return True
        End If
        Return False
    End Function

    Public Overrides Function ToString() As String
        Return toRequestString()
    End Function

    Protected Function createRequestStringNoCRC() As String
        Dim lSB As New StringBuilder
        With Me
            ' Example: CIU address 1, gauge 3, record 'Z' and Z command "3a" give STX, "1", "03",
            ' "B", "Z", "3A", ETX; with gauge address 0 only STX, the CIU digit, the two type
            ' letters and ETX are written.
            lSB.Append(CChar(ChrW(ProtocolEnraf.STX)))

            lSB.Append(.mCIUAddress.ToString("0"))

            If .mIsCIUCommand Then
                lSB.Append(.mTypeOfInstrument)
                lSB.Append(.mTypeOfRecord)
            Else
                lSB.Append(.mGaugeAddress.ToString("00"))
                lSB.Append(.mTypeOfInstrument)
                lSB.Append(.mTypeOfRecord)

                If Not String.IsNullOrEmpty(.mZCommand) Then
                    lSB.Append(.mZCommand.ToUpper)
                End If
            End If


            lSB.Append(CChar(ChrW(ProtocolEnraf.ETX)))
        End With

        Return lSB.ToString()
    End Function

    Public Overrides Function createRequestBytes() As Byte()
        Dim lArr() As Byte = Encoding.ASCII.GetBytes(createRequestStringNoCRC())
        Dim lCRC As Byte
        mRequestBuffer = New List(Of Byte)

        lCRC = 0
        mRequestBuffer.Add(lArr(0))
        For i As Integer = 1 To lArr.Length - 1
            mRequestBuffer.Add(lArr(i))
            ' The checksum XORs every byte after STX, ETX included, each masked to its low seven
            ' bits. Example: for "1","0","3","B","A" the running value goes 49, 1, 50, 112, 49
            ' before ETX is folded in.
            lCRC = lCRC Xor Convert.ToByte(lArr(i) And 127)
        Next
        mRequestBuffer.Add(lCRC)

        Return mRequestBuffer.ToArray
    End Function

    ''' <summary>
    ''' 比较帧数据和帧返回数据是否为一个帧的相关返回。
    ''' 比较时长度和前部相同则认为是同一个命令的返回
    ''' </summary>
    ''' <param name="pData"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Overrides Function compareAnswer(ByVal pData As PacketResponseBase) As Boolean
        If pData.mIsCIUCommand Then
            If pData.mCIUAddress = mCIUAddress Then
                Return True
            Else
                Return False
            End If
        End If

        ' A CIU response matches on the CIU address alone; any other response must be a
        ' PacketEnrafResponse, since this CType throws for another type.
        Dim pDataEnraf As PacketEnrafResponse = CType(pData, PacketEnrafResponse)

        If mCIUAddress = pData.mCIUAddress AndAlso _
            mGaugeAddress = pData.mGaugeAddress AndAlso _
             mTypeOfInstrument = pDataEnraf.mTypeOfInstrument AndAlso _
             mTypeOfRecord = pDataEnraf.mTypeOfRecord Then
            ' Without a Z command of at least two characters, any response with matching addresses
            ' and types is accepted; otherwise the response's Z command must start with the first
            ' two, so request "3A" accepts "3A" but not "3B".
            If String.IsNullOrEmpty(mZCommand) OrElse mZCommand.Length < 2 Then
                Return True
            Else
                Return pDataEnraf.mZCommand.StartsWith(mZCommand.Substring(0, 2))
            End If
        End If
        Return False
    End Function

    Public Sub New(ByVal pCIUAddress As Integer, ByVal pImportant As Boolean)
        MyBase.New()
        mCIUAddress = pCIUAddress
    End Sub

    Public Sub New(ByVal pCIUAddress As Integer, ByVal pTypeOfRecord As Char, ByVal pImportant As Boolean)
        MyBase.New()
        mCIUAddress = pCIUAddress
        mGaugeAddress = 0
        mIsCIUCommand = True
        mTypeOfInstrument = "B"
        mTypeOfRecord = pTypeOfRecord
    End Sub

    Public Sub New(ByVal pProtocol As ProtocolBase, ByVal pGaugeAddress As Integer, ByVal pTypeOfRecordAsc As Integer, ByVal pImportant As Boolean)
        MyBase.New()
        mCIUAddress = pProtocol.mCIUAddress
        mGaugeAddress = pGaugeAddress
        mTypeOfRecord = ChrW(pTypeOfRecordAsc)
    End Sub
    ''' <summary>
    ''' 创建新的EnrafPacket
    ''' </summary>
    ''' <param name="pProtocol"></param>
    ''' <param name="pGauge"></param>
    ''' <param name="pTypeOfRecordAsc"></param>
    ''' <param name="pImportant"></param>
    ''' <remarks></remarks>
    Public Sub New(ByVal pProtocol As ProtocolBase, ByVal pGauge As GaugeBase, ByVal pTypeOfRecordAsc As Integer, ByVal pImportant As Boolean)
        MyBase.New()
        mCIUAddress = pProtocol.mCIUAddress
        mGaugeAddress = pGauge.mAddress
        mTypeOfRecord = ChrW(pTypeOfRecordAsc)
    End Sub
    Public Sub New(ByVal pProtocol As ProtocolBase, ByVal pGauge As GaugeBase, ByVal pZCommand As String, ByVal pImportant As Boolean)
        MyBase.New()
        mCIUAddress = pProtocol.mCIUAddress
        mGaugeAddress = pGauge.mAddress
        mTypeOfRecord = "Z"
        mZCommand = pZCommand

    End Sub
End Class
