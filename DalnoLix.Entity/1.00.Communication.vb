' Defines the JSON-serializable settings for TCP, Modbus-TCP, OPC client and serial-port channels,
' and each class adds its own defaults on top of a shared base. Constructors that take a
' Config_Communication copy its mGID, and the Modbus-TCP client and OPC constructors also write
' their protocol type back into that config, so the caller's object changes. The Modbus-TCP client
' stores the redundancy-switch, density, multi-point and water-check settings. It also answers,
' through a MEF CompositionContainer, whether any exported support implementation reports a CIU
' name matching this channel's fCIUName. Some properties only alias base storage: fProgID and
' fSerialPort map to fName, and fCIUAddress maps to mAddress.
Option Explicit On

Imports DalnoLix.Contracts.Base
Imports DalnoLix.Contracts.TankMonitor
Imports DalnoLix.Contracts.TankMonitor.V1


''' <summary>
''' Adds a delay in milliseconds, held in a protected field so subclasses can use it directly; it
''' starts at 1000, and nothing here limits its range, so zero or negative values are kept as given.
''' </summary>
Public Class TcpExtendBase
    Inherits CommExtendBase

    Protected _fDelayMS As Integer = 1000

    <Newtonsoft.Json.JsonProperty>
    Public Property fDelayMS As Integer
        Get
            Return _fDelayMS
        End Get
        Set(value As Integer)
            _fDelayMS = value
        End Set
    End Property

End Class

''' <summary>
''' Modbus-Tcp主动连接到模拟器时的参数
''' </summary>
''' <remarks></remarks>
<Newtonsoft.Json.JsonObject(Newtonsoft.Json.MemberSerialization.Fields)>
Public Class ModbusTcpClientExtend
    Inherits ModbusTcpExtend
    Implements ICIU888RedandancyModbusConfig, ICIU888DensityMissionModbusConfig, ICIU888MultiTemMissionModbusConfig, ICIU888WaterMissionModbusConfig

    '''<summary>
    ''' Modbus-Tcp默认从站侦听端口
    ''' </summary>
    Public Shared mModbusTcpDefaultPort As Integer = 502

    <Newtonsoft.Json.JsonProperty>
    Public mFilterRollbackCommand As Boolean    '是否过滤重复的指示命令【回控】

    ''' <summary>
    ''' Sets the defaults every other constructor builds on. Both the remote port and
    ''' mProtocolDefaultPort take the shared mModbusTcpDefaultPort as it is at construction time
    ''' (502 unless reassigned), so changing that shared field only affects objects created later.
    ''' When Json.NET creates the object through this constructor, values present in the JSON then
    ''' overwrite these defaults.
    ''' </summary>
    Public Sub New()
        '根据规约设置默认值
        _fRemotePort = mModbusTcpDefaultPort
        mProtocolDefaultPort = mModbusTcpDefaultPort

        densityStartAddress = 30001
        densityAddressInterval = 125
        multiTemStartAddress = 20001
        multiTemAddressInterval = 125
        switchAddress = 1
        ' switchFunction is an EMModbusFunction, and the integer literal 1 is converted to that
        ' enum implicitly; this compiles only because Option Strict is not on here.
        switchFunction = 1
        densityPointNumber = 10
        multiTemPointNumber = 16
    End Sub

    ''' <summary>
    ''' Runs the default constructor first so all protocol defaults are in place, then assigns the
    ''' given identifier.
    ''' </summary>
    Public Sub New(pGID As Guid)
        Me.New()

        mGID = pGID
    End Sub

    ''' <summary>
    ''' Chains to New() before init, so the defaults exist before the config's identifier is
    ''' applied.
    ''' </summary>
    Public Sub New(pCommConfig As Config_Communication)
        Me.New()

        init(pCommConfig)
    End Sub

    ''' <summary>
    ''' Binds the local endpoint to IPAddress.Any (all local interfaces), takes the identifier from
    ''' the config, and stamps the passed config as ModbusTcpClient, which modifies the caller's
    ''' object. It resets no ports or addresses, so a second call keeps any values changed since
    ''' construction.
    ''' </summary>
    Public Sub init(pCommConfig As Config_Communication)
        _mLocalIP = Net.IPAddress.Any

        mGID = pCommConfig.mGID

        pCommConfig.fProtocolType = EnumProtocolType.ModbusTcpClient
    End Sub

    '======冗余切换 开始========

    Private _enableSwitch As Boolean
    ''' <summary>
    ''' enableSwitch starts False because no constructor sets it, while the switch function and
    ''' address below both default to 1.
    ''' </summary>
    <Newtonsoft.Json.JsonProperty>
    Public Property enableSwitch As Boolean Implements ICIU888RedandancyModbusConfig.enableSwitch
        Get
            Return _enableSwitch
        End Get
        Set(value As Boolean)
            _enableSwitch = value
        End Set
    End Property

    Private _switchFunction As EMModbusFunction
    <Newtonsoft.Json.JsonProperty>
    Public Property switchFunction As EMModbusFunction Implements ICIU888RedandancyModbusConfig.switchFunction
        Get
            Return _switchFunction
        End Get
        Set(value As EMModbusFunction)
            _switchFunction = value
        End Set
    End Property

    Private _switchAddress As Integer
    <Newtonsoft.Json.JsonProperty>
    Public Property switchAddress As Integer Implements ICIU888RedandancyModbusConfig.switchAddress
        Get
            Return _switchAddress
        End Get
        Set(value As Integer)
            _switchAddress = value
        End Set
    End Property
    '======冗余切换 结束========


    '======计量任务 开始========
    Private _enableDensityMission As Boolean
    ''' <summary>
    ''' Like every enable flag here it starts False; the density start address, interval and point
    ''' count are stored independently and are not checked against each other or any address range.
    ''' </summary>
    <Newtonsoft.Json.JsonProperty>
    Public Property enableDensityMission As Boolean Implements ICIU888DensityMissionModbusConfig.enableDensityMission
        Get
            Return _enableDensityMission
        End Get
        Set(value As Boolean)
            _enableDensityMission = value
        End Set
    End Property

    Private _densityStartAddress As Integer

    <Newtonsoft.Json.JsonProperty>
    Public Property densityStartAddress As Integer Implements ICIU888DensityMissionModbusConfig.densityStartAddress
        Get
            Return _densityStartAddress
        End Get
        Set(value As Integer)
            _densityStartAddress = value
        End Set
    End Property

    Private _densityAddressInterval As Integer

    <Newtonsoft.Json.JsonProperty>
    Public Property densityAddressInterval As Integer Implements ICIU888DensityMissionModbusConfig.densityAddressInterval
        Get
            Return _densityAddressInterval
        End Get
        Set(value As Integer)
            _densityAddressInterval = value
        End Set
    End Property
    '======计量任务 结束========


    '======多点任务 开始========
    Private _enableMultiTemMission As Boolean
    ''' <summary>
    ''' Multi-point defaults are start 20001, interval 125 and 16 points, while the enable flag
    ''' starts False.
    ''' </summary>
    <Newtonsoft.Json.JsonProperty>
    Public Property enableMultiTemMission As Boolean Implements ICIU888MultiTemMissionModbusConfig.enableMultiTemMission
        Get
            Return _enableMultiTemMission
        End Get
        Set(value As Boolean)
            _enableMultiTemMission = value
        End Set
    End Property

    Private _multiTemStartAddress As Integer
    <Newtonsoft.Json.JsonProperty>
    Public Property multiTemStartAddress As Integer Implements ICIU888MultiTemMissionModbusConfig.multiTemStartAddress
        Get
            Return _multiTemStartAddress
        End Get
        Set(value As Integer)
            _multiTemStartAddress = value
        End Set
    End Property

    Private _multiTemAddressInterval As Integer
    <Newtonsoft.Json.JsonProperty>
    Public Property multiTemAddressInterval As Integer Implements ICIU888MultiTemMissionModbusConfig.multiTemAddressInterval
        Get
            Return _multiTemAddressInterval
        End Get
        Set(value As Integer)
            _multiTemAddressInterval = value
        End Set
    End Property
    '======多点任务 结束========


    '======水检测 开始========
    Private _enableWaterMission As Boolean
    ''' <summary>
    ''' Water checking has only this enable flag in the class, with no address fields of its own.
    ''' </summary>
    <Newtonsoft.Json.JsonProperty>
    Public Property enableWaterMission As Boolean Implements ICIU888WaterMissionModbusConfig.enableWaterMission
        Get
            Return _enableWaterMission
        End Get
        Set(value As Boolean)
            _enableWaterMission = value
        End Set
    End Property
    '======水检测 结束========

    Private _densityPointNumber As Integer

    ''' <summary>
    ''' Implements the density interface's point count even though it sits after the water section;
    ''' the constructor sets it to 10.
    ''' </summary>
    <Newtonsoft.Json.JsonProperty>
    Public Property densityPointNumber As Integer Implements ICIU888DensityMissionModbusConfig.densityPointNumber
        Get
            Return _densityPointNumber
        End Get
        Set(value As Integer)
            _densityPointNumber = value
        End Set
    End Property

    Private _multiTemPointNumber As Integer

    <Newtonsoft.Json.JsonProperty>
    Public Property multiTemPointNumber As Integer Implements ICIU888MultiTemMissionModbusConfig.multiTemPointNumber
        Get
            Return _multiTemPointNumber
        End Get
        Set(value As Integer)
            _multiTemPointNumber = value
        End Set
    End Property

    ''' <summary>
    ''' Asks the container for every ICIU888RedandancyModbusSupport export and returns True at the
    ''' first one whose getCIUName equals fCIUName, compared case-insensitively under the current
    ''' culture, so "abc" matches "ABC". It returns False when there are no exports or no name
    ''' matches. Reading each Lazy's Value creates that export if it does not exist yet.
    ''' </summary>
    Public Function switchCompatibleCIUName(pContainer As System.ComponentModel.Composition.Hosting.CompositionContainer) As Boolean Implements ICIU888RedandancyModbusConfig.switchCompatibleCIUName
        Dim exportsCollection As IEnumerable(Of Lazy(Of ICIU888RedandancyModbusSupport))
        Dim exportedImplementation As Lazy(Of ICIU888RedandancyModbusSupport)

        exportsCollection = pContainer.GetExports(Of ICIU888RedandancyModbusSupport)()
        If exportsCollection Is Nothing OrElse exportsCollection.Count <= 0 Then Return False
        For Each exportedImplementation In exportsCollection
            If StringComparer.CurrentCultureIgnoreCase.Equals(exportedImplementation.Value.getCIUName, Me.fCIUName) Then Return True
        Next
        Return False
    End Function

    ''' <summary>
    ''' Same first-match lookup as switchCompatibleCIUName, run over the density support exports.
    ''' </summary>
    Public Function densityCompatibleCIUName(pContainer As System.ComponentModel.Composition.Hosting.CompositionContainer) As Boolean Implements ICIU888DensityMissionModbusConfig.densityCompatibleCIUName
        Dim exportsCollection As IEnumerable(Of Lazy(Of ICIU888DensityMissionModbusSupport))
        Dim exportedImplementation As Lazy(Of ICIU888DensityMissionModbusSupport)

        exportsCollection = pContainer.GetExports(Of ICIU888DensityMissionModbusSupport)()
        If exportsCollection Is Nothing OrElse exportsCollection.Count <= 0 Then Return False
        For Each exportedImplementation In exportsCollection
            If StringComparer.CurrentCultureIgnoreCase.Equals(exportedImplementation.Value.getCIUName, Me.fCIUName) Then Return True
        Next
        Return False
    End Function

    ''' <summary>
    ''' Same lookup over the multi-point support exports.
    ''' </summary>
    Public Function multiTemMissionCompatibleCIUName(pContainer As System.ComponentModel.Composition.Hosting.CompositionContainer) As Boolean Implements ICIU888MultiTemMissionModbusConfig.multiTemMissionCompatibleCIUName
        Dim exportsCollection As IEnumerable(Of Lazy(Of ICIU888MultiTemMissionModbusSupport))
        Dim exportedImplementation As Lazy(Of ICIU888MultiTemMissionModbusSupport)

        exportsCollection = pContainer.GetExports(Of ICIU888MultiTemMissionModbusSupport)()
        If exportsCollection Is Nothing OrElse exportsCollection.Count <= 0 Then Return False
        For Each exportedImplementation In exportsCollection
            If StringComparer.CurrentCultureIgnoreCase.Equals(exportedImplementation.Value.getCIUName, Me.fCIUName) Then Return True
        Next
        Return False
    End Function

    ''' <summary>
    ''' Same lookup over the water-check support exports.
    ''' </summary>
    Public Function waterCompatibleCIUName(pContainer As System.ComponentModel.Composition.Hosting.CompositionContainer) As Boolean Implements ICIU888WaterMissionModbusConfig.waterCompatibleCIUName
        Dim exportsCollection As IEnumerable(Of Lazy(Of ICIU888WaterMissionModbusSupport))
        Dim exportedImplementation As Lazy(Of ICIU888WaterMissionModbusSupport)

        exportsCollection = pContainer.GetExports(Of ICIU888WaterMissionModbusSupport)()
        If exportsCollection Is Nothing OrElse exportsCollection.Count <= 0 Then Return False
        For Each exportedImplementation In exportsCollection
            If StringComparer.CurrentCultureIgnoreCase.Equals(exportedImplementation.Value.getCIUName, Me.fCIUName) Then Return True
        Next
        Return False
    End Function

End Class

''' <summary>
''' Modbus-Tcp被主动连接到监控软件时的参数
''' </summary>
''' <remarks></remarks>
<Newtonsoft.Json.JsonObject(Newtonsoft.Json.MemberSerialization.Fields)>
Public Class ModbusTcpServerExtend
    Inherits ModbusTcpExtend

    ''' <summary>
    ''' The listen address has no initializer and stays Nothing until set or deserialized. The port
    ''' starts at its own 502 rather than reading the shared mModbusTcpDefaultPort, so changing that
    ''' field does not change this default.
    ''' </summary>
    <Newtonsoft.Json.JsonProperty>
    Public Property mModbusTcpServerIP As String
    <Newtonsoft.Json.JsonProperty>
    Public Property mModbusTcpServerPort As Integer = 502

    <Newtonsoft.Json.JsonProperty>
    Public Property mModbusTcpServerAutoIP As Boolean = False '自动设置IP及端口，如非明确指定，将添加到Any地址

End Class

''' <summary>
''' The parameterless constructor sets nothing, so fGroupName, fHostName and mAllItemList stay
''' Nothing and fDelayMS keeps 1000 unless JSON supplies values.
''' </summary>
<Newtonsoft.Json.JsonObject(Newtonsoft.Json.MemberSerialization.Fields)>
Public Class Config_OPCClientConnectInfo
    Inherits TcpExtendBase

    <Newtonsoft.Json.JsonProperty>
    Public Property fHostName As String
    Public Sub New()
    End Sub
    ''' <summary>
    ''' Does not chain to New(); it copies the identifier, marks the passed config as OPCClient, and
    ''' fills fProgID from the config's name, which lands in this object's fName. It sets the group
    ''' name, a patrol interval of 500 and an empty host name, but leaves the item list Nothing.
    ''' </summary>
    Public Sub New(pCommConfig As Config_Communication)
        mGID = pCommConfig.mGID

        pCommConfig.fProtocolType = EnumProtocolType.OPCClient
        Me.fProgID = pCommConfig.fName
        fGroupName = "GroupOne"
        fPatrolInterval = 500
        fHostName = ""
    End Sub
    <Newtonsoft.Json.JsonProperty>
    Public Property fGroupName As String
    ''' <summary>
    ''' Has no storage of its own: reading or writing fProgID reads or writes the base fName, so the
    ''' two always hold the same value.
    ''' </summary>
    <Newtonsoft.Json.JsonProperty>
    Public Property fProgID As String
        Get
            Return MyBase.fName
        End Get
        Set(value As String)
            MyBase.fName = value
        End Set
    End Property

    ''' <summary>
    ''' No constructor creates this list; it is Nothing until assigned or read from JSON, so code
    ''' adding items must create it first.
    ''' </summary>
    <Newtonsoft.Json.JsonProperty>
    Public mAllItemList As List(Of String)
End Class


''' <summary>
''' Holds no state beyond an empty constructor.
''' </summary>
Public Class RSCommunication

    Sub New()
    End Sub

End Class

''' <summary>
''' Serial defaults are 9600 baud, no parity, 7 data bits, one stop bit and no handshake, kept in
''' the System.IO.Ports enum types; fViaCIU starts True.
''' </summary>
<Newtonsoft.Json.JsonObject(Newtonsoft.Json.MemberSerialization.Fields)>
Public Class SerialPortExtendBase
    Inherits CommExtendBase

    ''' <summary>
    ''' Port name and base fName are one value, so setting either changes both; this alias itself
    ''' carries no JsonProperty attribute.
    ''' </summary>
    Public Property fSerialPort As String
        Get
            Return MyBase.fName
        End Get
        Set(value As String)
            MyBase.fName = value
        End Set
    End Property

    Private _baudRate As Integer = 9600
    <Newtonsoft.Json.JsonProperty>
    Public Property baudRate As Integer
        Get
            Return _baudRate
        End Get
        Set(value As Integer)
            _baudRate = value
        End Set
    End Property

    Private _parity As System.IO.Ports.Parity = IO.Ports.Parity.None
    <Newtonsoft.Json.JsonProperty>
    Public Property mParity As System.IO.Ports.Parity
        Get
            Return _parity
        End Get
        Set(value As System.IO.Ports.Parity)
            _parity = value
        End Set
    End Property

    ''' <summary>
    ''' Defaults to 7 data bits, not the 8 that SerialPort uses by default.
    ''' </summary>
    Private _dataBits As Integer = 7
    <Newtonsoft.Json.JsonProperty>
    Public Property dataBits As Integer
        Get
            Return _dataBits
        End Get
        Set(value As Integer)
            _dataBits = value
        End Set
    End Property

    Private _stopBits As System.IO.Ports.StopBits = System.IO.Ports.StopBits.One
    <Newtonsoft.Json.JsonProperty>
    Public Property mStopBits As System.IO.Ports.StopBits
        Get
            Return _stopBits
        End Get
        Set(value As System.IO.Ports.StopBits)
            _stopBits = value
        End Set
    End Property

    Private _flowCtrl As System.IO.Ports.Handshake = System.IO.Ports.Handshake.None
    <Newtonsoft.Json.JsonProperty>
    Public Property mFlowCtrl As System.IO.Ports.Handshake
        Get
            Return _flowCtrl
        End Get
        Set(value As System.IO.Ports.Handshake)
            _flowCtrl = value
        End Set
    End Property

    Private _fViaCIU As Boolean = True
    <Newtonsoft.Json.JsonProperty>
    Public Property fViaCIU As Boolean
        Get
            Return _fViaCIU
        End Get
        Set(value As Boolean)
            _fViaCIU = value
        End Set
    End Property

    ''' <summary>
    ''' Alias over the inherited mAddress, with no storage of its own.
    ''' </summary>
    Public Property fCIUAddress As Integer
        Get
            Return mAddress
        End Get
        Set(value As Integer)
            mAddress = value
        End Set
    End Property

    Public Sub New()
    End Sub
    ''' <summary>
    ''' Copies only the identifier; unlike the TCP and OPC constructors it leaves the passed
    ''' config's protocol type unchanged.
    ''' </summary>
    Public Sub New(pCommConfig As Config_Communication)
        mGID = pCommConfig.mGID
    End Sub
End Class
