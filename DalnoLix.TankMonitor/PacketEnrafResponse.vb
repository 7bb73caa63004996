' Parses a text response frame from a gauge reached through a CIU. parse stores the bytes as the
' base response buffer, then reads mResponseString from the base class. The first character is
' skipped and the CIU address follows, with a width fixed at construction. Next comes either a
' single non-digit CIU status character or a two-digit gauge address, followed by the instrument
' type, record type, an optional two-character Z sub-command and a payload that leaves out the
' last two characters.
Imports Lorvinix.DBProxy.DBArmor
Imports DalnoLix.Entity

Public Class PacketEnrafResponse
    Inherits PacketResponseBase
    Public mIsCIUCommand As Boolean = False

    Protected _gaugeAddress As Integer = 0

    Public Overridable Property mGaugeAddress As Integer
        Get
            Return _gaugeAddress
        End Get
        Set(ByVal value As Integer)
            _gaugeAddress = value
        End Set
    End Property

    Public mTypeOfInstrument As Char = "B"
    Public mTypeOfRecord As Char = "X"
    Public mZCommand As String = String.Empty

    Public Overrides Function parse(pBytes As System.Collections.Generic.List(Of Byte)) As Boolean
        mResponseBuffer = pBytes
        Return parseCommandString(mResponseString)
    End Function

    Public mResultValue As String

    Private _ciuAddressLength As Integer = 1
    Public mCIUValue As String = String.Empty

    Public Sub New(pCIUAddress As Integer)
        MyBase.New()
        Me.mCommAddress = pCIUAddress
        ' The CIU address width is the digit count of the address given here, so address 12 reads
        ' two characters from each frame.
        _ciuAddressLength = Me.mCommAddress.ToString.Length
    End Sub

    Private Function parseCommandString(pCommandString As String) As Boolean
        If String.IsNullOrEmpty(pCommandString) Then Return False

        Try
            mCommAddress = pCommandString.Substring(1, _ciuAddressLength)

            If Not Char.IsNumber(pCommandString.Chars(_ciuAddressLength + 1)) Then
                mIsCIUCommand = True
                ' For CIU-level replies only this character is read, and the gauge fields keep
                ' their earlier or default values.
                mCIUValue = pCommandString.Chars(_ciuAddressLength + 1)
                Return True
            End If

            mGaugeAddress = CInt(pCommandString.Substring(_ciuAddressLength + 1, 2))

            mTypeOfInstrument = pCommandString.Chars(_ciuAddressLength + 3)
            mTypeOfRecord = pCommandString.Chars(_ciuAddressLength + 4)

            ' With address width 1, a Z record needs at least 10 characters, and the sub-command
            ' is taken from indices 6 and 7.
            If mTypeOfInstrument = "B"c AndAlso mTypeOfRecord = "Z"c AndAlso pCommandString.Length >= (9 + _ciuAddressLength) Then
                mZCommand = pCommandString.Substring(_ciuAddressLength + 5, 2)
            Else
                mZCommand = String.Empty
            End If

            If pCommandString.Length > 7 + _ciuAddressLength Then
                ' The payload starts just after the record type, so a Z sub-command is included in
                ' it. With width 1 and 12 characters, Substring(6, 4) takes indices 6 to 9 and
                ' drops the final two.
                mResultValue = pCommandString.Substring(5 + _ciuAddressLength, pCommandString.Length - 2 - 5 - _ciuAddressLength)
            Else
                mResultValue = String.Empty
            End If

            Return True
        Catch ex As Exception
            ' Any failure, such as a frame that is too short or a gauge address that CInt cannot
            ' convert, returns False, and fields assigned before the failure keep their new
            ' values.
            Return False
        End Try
    End Function
End Class
