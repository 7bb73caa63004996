' Describes a serial port entry in table Config_SerialPort, with line settings from
' System.IO.Ports and options for a CIU device. The port name is kept in the base fName and is
' exposed and mapped as fSerialPort. The defaults give 9600 baud, no parity, 7 data bits, one stop
' bit and no handshake. The constructor taking a Config_Communication sets protocol type
' enraf_GPU_SerialPort and links the port both ways with that record.
Imports System.IO.Ports
Imports Lorvinix.DBProxy.DBArmor

''' <summary>
''' Config_COMPort tab
''' </summary>
<DBTable("Config_SerialPort", True, "")>
Public Class Config_SerialPort
    Inherits Config_PortBase

    ''' <summary>
    ''' 系统所在串口
    ''' </summary>
    <DBField(10)>
    Public Property fSerialPort() As String
        Get
            ' Reads and writes the base fName, so the column value and the port name are one
            ' value; setting "COM3" makes fName "COM3".
            Return MyBase.fName
        End Get
        Set(ByVal pValue As String)
            MyBase.fName = pValue
        End Set
    End Property

    Private _baudRate As Integer = 9600
    <DBField()>
    Public Property baudRate() As Integer
        Get
            Return _baudRate
        End Get
        Set(ByVal pValue As Integer)
            _baudRate = pValue
        End Set
    End Property

    Private _parity As Parity = Parity.None
    ''' <summary>
    ''' Column names differ from property names here: parity, stopBits and flowCtrl map to mParity,
    ''' mStopBits and mFlowCtrl.
    ''' </summary>
    <DBField("parity")>
    Public Property mParity() As Parity
        Get
            Return _parity
        End Get
        Set(ByVal Value As Parity)
            _parity = Value
        End Set
    End Property

    Private _dataBits As Integer = 7
    <DBField()>
    Public Property dataBits() As Integer
        Get
            Return _dataBits
        End Get
        Set(ByVal pValue As Integer)
            _dataBits = pValue
        End Set
    End Property

    Private _stopBits As StopBits = StopBits.One
    <DBField("stopBits")>
    Public Property mStopBits() As StopBits
        Get
            Return _stopBits
        End Get
        Set(ByVal pValue As StopBits)
            _stopBits = pValue
        End Set
    End Property

    Private _flowCtrl As Handshake = Handshake.None
    <DBField("flowCtrl")>
    Public Property mFlowCtrl() As Handshake
        Get
            Return _flowCtrl
        End Get
        Set(ByVal pValue As Handshake)
            _flowCtrl = pValue
        End Set
    End Property

    Private _maxTryCount As Integer = 0
    ''' <summary>
    ''' Stored in column maxWaitCount and defaults to 0.
    ''' </summary>
    <DBField("maxWaitCount")>
    Public Property maxTryCount() As Integer
        Get
            Return _maxTryCount
        End Get
        Set(ByVal pValue As Integer)
            _maxTryCount = pValue
        End Set
    End Property

    ''' <summary>
    ''' 是否通过CIU驱动
    ''' </summary>
    Private _fViaCIU As Boolean = True
    <DBField("fViaCIU")>
    Public Property fViaCIU As Boolean
        Get
            Return _fViaCIU
        End Get
        Set(ByVal value As Boolean)
            _fViaCIU = value
        End Set
    End Property

    ''' <summary>
    ''' CIU设备地址
    ''' </summary>
    Private _fCIUAddress As Integer = 0
    <DBField()>
    Public Property fCIUAddress As Integer
        Get
            Return _fCIUAddress
        End Get
        Set(ByVal value As Integer)
            _fCIUAddress = value
        End Set
    End Property

    Sub New()
    End Sub

    Sub New(ByVal pCommConfig As Config_Communication)
        MyBase.New()

        Me.fModule = pCommConfig.fModule
        Me.fProtocolType = EnumProtocolType.enraf_GPU_SerialPort
        Me.mGID = Guid.NewGuid
        Me.mLastTime = Date.Now
        Me.mRowState = DataRowState.Added

        ' mGID is assigned above before it is copied into the record's fContextGID, so the record
        ' points back at this port's key and object.
        Me.fCommGID = pCommConfig.mGID
        pCommConfig.fContextGID = Me.mGID
        pCommConfig.mContextPort = Me
    End Sub

End Class
