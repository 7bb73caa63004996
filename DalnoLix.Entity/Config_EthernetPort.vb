' Holds TCP/IP port settings stored in the Config_TCPIPPort table. IP addresses are kept as
' IPAddress objects, and string properties expose them for the database mapping. fLocalIP and
' fRemoteIP parse into and format from the same backing fields as mLocalIP and mRemoteIP, so
' either view updates the other. The constructor taking a Config_Communication creates a new
' Modbus TCP port and links it both ways with that communication record.
Imports System.Net
Imports Lorvinix.DBProxy.DBArmor

''' <summary>
''' Config_TCPIPPort tab
''' </summary>
<DBTable("Config_TCPIPPort", True, "")>
Public Class Config_EthernetPort
    Inherits Config_PortBase
    Private _mLocalIP As IPAddress
    Private _fLocalPort As Integer = 0
    Private _fLocalRndPort As Boolean = True

    ''' <summary>
    ''' Default modbus port
    ''' </summary>
    Public Shared mModbusDefaultPort As Integer = 502
    ''' <summary>
    ''' Default enraf port
    ''' </summary>
    Public Shared mEnrafDefaultPort As Integer = 55598

    Public Property mLocalIP As IPAddress
        Get
            Return _mLocalIP
        End Get
        Set(ByVal value As IPAddress)
            _mLocalIP = value
        End Set
    End Property
    <DBField()>
    Public Property fLocalIP As String
        Get
            Return If(_mLocalIP Is Nothing, String.Empty, _mLocalIP.ToString)
        End Get
        Set(ByVal value As String)
            ' IPAddress.TryParse sets the field to Nothing when the text is not an address, so
            ' setting "abc" makes the getter return an empty string.
            IPAddress.TryParse(value, _mLocalIP)
        End Set
    End Property
    <DBField()>
    Public Property fLocalPort As Integer
        Get
            Return _fLocalPort
        End Get
        Set(ByVal value As Integer)
            _fLocalPort = value
        End Set
    End Property
    <DBField()>
    Public Property fLocalRndPort As Boolean
        Get
            Return _fLocalRndPort
        End Get
        Set(ByVal value As Boolean)
            _fLocalRndPort = value
        End Set
    End Property
    ''' <summary>
    ''' Default remote address, used until fRemoteIP or fName assigns another.
    ''' </summary>
    Private _mRemoteIP As New IPAddress(New Byte() {192, 168, 1, 5})
    Public Property mRemoteIP As IPAddress
        Get
            Return _mRemoteIP
        End Get
        Set(ByVal pValue As IPAddress)
            _mRemoteIP = pValue
        End Set
    End Property

    <DBField(50)>
    Public Property fRemoteIP() As String
        Get
            Return If(_mRemoteIP Is Nothing, String.Empty, _mRemoteIP.ToString)
        End Get
        Set(ByVal pValue As String)
            IPAddress.TryParse(pValue, _mRemoteIP)
        End Set
    End Property

    ''' <summary>
    ''' 名称，通常为远端IP地址
    ''' </summary>
    Public Overrides Property fName() As String
        Get
            ' The name is not stored separately: it comes from the remote address, so renaming the
            ' port changes mRemoteIP.
            Return If(_mRemoteIP Is Nothing, String.Empty, _mRemoteIP.ToString)
        End Get
        Set(ByVal pValue As String)
            ' IPAddress.Parse throws on text that is not an address, whereas fRemoteIP uses
            ' TryParse.
            _mRemoteIP = IPAddress.Parse(pValue)
        End Set
    End Property

    Private _fRemoteDefaultPort As Boolean = True
    <DBField()>
    Public Property fRemoteDefaultPort() As Boolean
        Get
            Return _fRemoteDefaultPort
        End Get
        Set(ByVal pValue As Boolean)
            _fRemoteDefaultPort = pValue
        End Set
    End Property

    Private _fRemotePort As Integer = 502
    <DBField()>
    Public Property fRemotePort() As Integer
        Get
            Return _fRemotePort
        End Get
        Set(ByVal pValue As Integer)
            _fRemotePort = pValue
        End Set
    End Property

    Private _fDelayMS As Integer = 1000
    <DBField()>
    Public Property fDelayMS() As Integer
        Get
            ' Delegates to the base fReceiveDelay, so this column and fReceiveDelay always hold
            ' the same value.
            Return fReceiveDelay
        End Get
        Set(ByVal pValue As Integer)
            fReceiveDelay = pValue
        End Set
    End Property

    Sub New()
        ' The local bind address defaults to IPAddress.Any, which covers all local interfaces.
        _mLocalIP = IPAddress.Any
    End Sub

    Sub New(ByVal pCommConfig As Config_Communication)
        Me.New()

        Me.fModule = pCommConfig.fModule
        Me.mGID = Guid.NewGuid
        Me.fProtocolType = EnumProtocolType.modbus_TCP
        Me.mLastTime = Date.Now
        Me.mRowState = DataRowState.Added

        ' Links both ways: this port records the communication GID, and the record gets this
        ' port's GID and object. mGID must already be assigned above for the copy to be
        ' meaningful.
        Me.fCommGID = pCommConfig.mGID
        pCommConfig.fContextGID = Me.mGID
        pCommConfig.mContextPort = Me
    End Sub

End Class
