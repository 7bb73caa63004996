' Builds and matches Enraf request frames addressed either to a CIU (gauge address 0) or to one
' gauge behind it. The constructors or parseCommandString fill the address, instrument, record and
' optional Z command. createRequestStringNoCRC lays these fields out between STX and ETX, and
' createRequestBytes adds the XOR check byte. compareAnswer decides whether a PacketEnrafResponse
' answers this request. The mGaugeAddress setter keeps mIsCIUCommand in step with the address,
' which picks the frame layout.
Imports System.Text
Imports DalnoLix.Entity

''' <summary>
''' 用于建立请求数据
''' </summary>
''' <remarks></remarks>
Public Class PacketEnrafRequest
    Inherits PacketRequestBase

    ''' <summary>
    ''' Exposes mTypeOfRecord as its character code: 'X' reads as 88, and setting 77 stores 'M'.
    ''' </summary>
    Public Property mTypeOfRecordCode As Integer
        Get
            Return AscW(mTypeOfRecord)
        End Get
        Set(value As Integer)
            mTypeOfRecord = ChrW(value)
        End Set
    End Property

    Public mTypeOfInstrument As Char = "B"c
    Public mTypeOfRecord As Char = "X"c
    Public mZCommand As String = String.Empty
    Public mIsCIUCommand As Boolean = False

    Protected _gaugeAddress As Integer = 0

    ''' <summary>
    ''' Every set decides the frame layout: 0 marks a CIU command and any other value a gauge
    ''' command, overriding an earlier mIsCIUCommand.
    ''' </summary>
    Public Property mGaugeAddress As Integer
        Get
            Return _gaugeAddress
        End Get
        Set(value As Integer)
            _gaugeAddress = value
            mIsCIUCommand = _gaugeAddress = 0
        End Set
    End Property

    Public mResultValue As String
    Public mCIUValue As String = String.Empty

    ''' <summary>
    ''' Reads a text command by position. Index 1 is a one-digit comm address, and a non-digit at
    ''' index 2 makes it a CIU command that keeps only that character in mCIUValue. Otherwise
    ''' indexes 2–3 are the gauge address, 4 the instrument and 5 the record. A string that is too
    ''' short, or a non-numeric address, throws inside the Try and gives False; fields set up to
    ''' that point keep their new values.
    ''' </summary>
    Public Function parseCommandString(pCommandString As String) As Boolean
        If String.IsNullOrEmpty(pCommandString) Then Return False
        Try
            mCommAddress = CInt(pCommandString.Substring(1, 1))
            If Not Char.IsNumber(pCommandString(2)) Then
                mIsCIUCommand = True
                mCIUValue = pCommandString(2)
                Return True
            End If

            mGaugeAddress = CInt(pCommandString.Substring(2, 2))
            mTypeOfInstrument = pCommandString.Chars(4)
            mTypeOfRecord = pCommandString.Chars(5)
            ' The Z command (indexes 6–7) is taken only from strings of 10 or more characters.
            If pCommandString.Length >= 10 Then
                mZCommand = pCommandString.Substring(6, 2)
            Else : mZCommand = String.Empty
            End If

            If pCommandString.Length > 8 Then
                ' Takes everything from index 6 except the last two characters: a 12-character
                ' string gives the 4 characters at indexes 6–9, and a 9-character string gives
                ' only index 6.
                mResultValue = pCommandString.Substring(6, pCommandString.Length - 2 - 6)
            Else
                mResultValue = String.Empty
            End If
            Return True

        Catch ex As Exception
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Compares the addressing fields and Z command only; mResultValue and mCIUValue play no part.
    ''' </summary>
    Public Function isEqual(pData As PacketEnrafRequest) As Boolean
        If mCommAddress <> pData.mCommAddress Then Return False
        If mGaugeAddress <> pData.mGaugeAddress Then Return False
        If mTypeOfInstrument <> pData.mTypeOfInstrument Then Return False
        If mTypeOfRecord <> pData.mTypeOfRecord Then Return False
        If mZCommand <> pData.mZCommand Then Return False
        Return True
    End Function

    Public Overrides Function ToString() As String
        Return MyBase.toRequestString
    End Function

    ''' <summary>
    ''' 创建原始解码数据CRC不考虑，
    '''203B01MX,
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Protected Function createRequestStringNoCRC() As String
        Dim xLS As New StringBuilder

        ' Frame text is STX and one comm-address digit. A CIU command then adds instrument and
        ' record. A gauge command adds a two-digit gauge address, instrument, record and the
        ' upper-cased Z command. ETX closes the frame. For example, comm address 2, gauge 3, 'B',
        ' 'X' gives STX "203BX" ETX.
        xLS.Append(ChrW(2))
        xLS.Append(mCommAddress.ToString("0"))
        If mIsCIUCommand Then
            xLS.Append(mTypeOfInstrument)
            xLS.Append(mTypeOfRecord)
        Else
            xLS.Append(mGaugeAddress.ToString("00"))
            xLS.Append(mTypeOfInstrument)
            xLS.Append(mTypeOfRecord)
            If Not String.IsNullOrEmpty(mZCommand) Then xLS.Append(mZCommand.ToUpper)
        End If
        xLS.Append(ChrW(3))

        Return xLS.ToString
    End Function

    ''' <summary>
    ''' 考虑CRC问题
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Overrides Function createRequestBytes() As Byte()
        ' XORs every byte after STX, ETX included, each masked to 7 bits, into one check byte
        ' appended at the end. For STX "203BX" ETX this is 0x32 xor 0x30 xor 0x33 xor 0x42 xor
        ' 0x58 xor 0x03 = 0x28. mRequestBuffer is replaced on every call.
        Dim xData() As Byte = System.Text.Encoding.ASCII.GetBytes(createRequestStringNoCRC)
        mRequestBuffer = New List(Of Byte)
        Dim xCrc As Byte
        xCrc = 0
        mRequestBuffer.Add(xData(0))
        For xi = 1 To xData.Length - 1
            mRequestBuffer.Add(xData(xi))
            xCrc = xCrc Xor Convert.ToByte(xData(xi) And 127)
        Next

        mRequestBuffer.Add(xCrc)
        Return mRequestBuffer.ToArray
    End Function

    ''' <summary>
    ''' 响应数据是否有效
    ''' </summary>
    ''' <param name="pResponseData">要验证的数据</param>
    ''' <returns>True -有效，False 无效</returns>
    ''' <remarks></remarks>
    Public Overrides Function compareAnswer(pResponseData As PacketResponseBase) As Boolean
        ' CType throws if the response is not a PacketEnrafResponse. A CIU request matches only a
        ' CIU response, and then only the comm address is compared.
        Dim xData As PacketEnrafResponse = CType(pResponseData, PacketEnrafResponse)
        If xData.mIsCIUCommand <> mIsCIUCommand Then Return False
        If xData.mIsCIUCommand AndAlso mIsCIUCommand Then Return xData.mCommAddress = mCommAddress


        If Me.mCommAddress <> xData.mCommAddress Then Return False
        If mGaugeAddress <> xData.mGaugeAddress Then Return False
        If mTypeOfInstrument <> xData.mTypeOfInstrument Then Return False
        If mTypeOfRecord <> xData.mTypeOfRecord Then Return False
        ' A request Z command shorter than two characters accepts any response Z command;
        ' otherwise the response's must begin with the request's first two characters, so "AB"
        ' matches "ABC".
        If String.IsNullOrEmpty(mZCommand) OrElse mZCommand.Length < 2 Then
            Return True
        Else
            Return xData.mZCommand.StartsWith(mZCommand.Substring(0, 2))
        End If

    End Function


    ''' <summary>
    ''' The record types of the lettered Enraf requests, as character codes (pTypeOfRecordAsc).
    ''' </summary>
    Public Enum ECommandType
        A = 65
        B = 66
        C = 67
        D = 68
        E = 69
        F = 70
        L = 76
        M = 77
        X = 88
    End Enum

#Region "Construct"

    ''' <summary>
    ''' Sets only the comm address; the gauge address setter is not run here, so mIsCIUCommand keeps
    ''' its False default.
    ''' </summary>
    Public Sub New(pCIUAddress As Integer)
        mCommAddress = pCIUAddress

    End Sub

    Public Sub New(pCIUAddress As Integer, pTypeOfRecord As Char)
        mCommAddress = pCIUAddress
        mGaugeAddress = 0
        mIsCIUCommand = True
        mTypeOfInstrument = "B"c
        mTypeOfRecord = pTypeOfRecord
    End Sub

    ''' <summary>
    ''' The instrument stays 'B' from its initializer, and the gauge address setter makes this a CIU
    ''' command when the address is 0.
    ''' </summary>
    Public Sub New(pProtocol As TankProtocolBase, pGaugeAddress As Integer, pTypeOfRecordAsc As Integer)
        mCommAddress = pProtocol.mCIUAddress
        mGaugeAddress = pGaugeAddress
        mTypeOfRecord = ChrW(pTypeOfRecordAsc)
    End Sub

    Public Sub New(pProtocol As TankProtocolBase, pGauge As GaugeBase, pTypeOfRecordAsc As Integer)
        mCommAddress = pProtocol.mCIUAddress
        mGaugeAddress = pGauge.mAddress
        mTypeOfRecord = ChrW(pTypeOfRecordAsc)
    End Sub

    Public Sub New(pProtocol As TankProtocolBase, pGauge As GaugeBase, pZCommand As String)
        mCommAddress = pProtocol.mCIUAddress
        mGaugeAddress = pGauge.mAddress
        mTypeOfRecord = "Z"c
        mZCommand = pZCommand
    End Sub


#End Region

End Class
