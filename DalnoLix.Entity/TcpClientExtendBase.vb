Imports System.Net
Imports Newtonsoft.Json

''' <summary>
''' Client connection settings saved as JSON. Each address is kept as an IPAddress, with a
''' string mirror that is the form written to JSON.
''' </summary>
Public Class TcpClientExtendBase
    Inherits TcpExtendBase

    ' Kept out of the JSON of the field-serialized extends (an IPAddress cannot be written as an
    ' object); fLocalIP carries it as text.
    <JsonIgnore>
    Protected _mLocalIP As New Net.IPAddress({127, 0, 0, 1})
    Protected _fLocalPort As Integer = 0
    Protected _fLocalRndPort As Boolean = True


    ''' <summary>
    ''' Shares _mLocalIP with fLocalIP, so setting either one changes both.
    ''' </summary>
    Public Property mLocalIP As IPAddress
        Get
            Return _mLocalIP
        End Get
        Set(value As IPAddress)
            _mLocalIP = value
        End Set
    End Property

    ''' <summary>
    ''' Text form of _mLocalIP used for JSON. TryParse writes directly into the backing field.
    ''' </summary>
    <JsonProperty>
    Public Property fLocalIP As String
        Get
            Return If(_mLocalIP Is Nothing, String.Empty, _mLocalIP.ToString)
        End Get
        Set(value As String)
            IPAddress.TryParse(value, _mLocalIP)
        End Set
    End Property

    <JsonProperty>
    Public Property fLocalPort As Integer
        Get
            Return _fLocalPort
        End Get
        Set(value As Integer)
            _fLocalPort = value
        End Set
    End Property

    <JsonProperty>
    Public Property fLocalRndPort As Boolean
        Get
            Return _fLocalRndPort
        End Get
        Set(value As Boolean)
            _fLocalRndPort = value
        End Set
    End Property

    ''' <summary>
    ''' from Client: the address as text, the form in which the field-serialized extends
    ''' (ModbusTcpClientExtend) carry it in their JSON (an IPAddress cannot be written there).
    ''' </summary>
    Protected _fRemoteIP As String = "127.0.0.1"
    Protected _fRemoteDefaultPort As Boolean = True
    Public mProtocolDefaultPort As Integer = 502
    Protected _fRemotePort As Integer = 502

    Public Property mRemoteIP As IPAddress
        Get
            Return IPAddress.Parse(_fRemoteIP)
        End Get
        Set(value As IPAddress)
            _fRemoteIP = value.ToString
        End Set
    End Property


    ''' <summary>
    ''' Text form of the address, used for JSON.
    ''' </summary>
    <JsonProperty>
    Public Property fRemoteIP As String
        Get
            Return _fRemoteIP
        End Get
        Set(value As String)
            Dim vAddress As IPAddress = Nothing
            _fRemoteIP = If(IPAddress.TryParse(value, vAddress), vAddress.ToString, "127.0.0.1")
        End Set
    End Property

    Public Overrides Property fName As String
        Get
            Return fRemoteIP & ":" & fRemotePort
        End Get
        Set(value As String)

        End Set
    End Property

    <JsonProperty>
    Public Property fRemoteDefaultPort As Boolean
        Get
            Return _fRemoteDefaultPort
        End Get
        Set(value As Boolean)
            _fRemoteDefaultPort = value
        End Set
    End Property

    ''' <summary>
    ''' Add On Jan 06 2022
    ''' </summary>
    <JsonProperty>
    Public Property fRemotePort As Integer
        Get
            Return _fRemotePort
        End Get
        Set(value As Integer)
            _fRemotePort = value
        End Set
    End Property
End Class
