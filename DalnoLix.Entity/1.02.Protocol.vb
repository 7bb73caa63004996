' Defines the Modbus configuration layer between the generic TCP and serial bases and the concrete
' client and server settings. ModbusTcpExtend and ModbusRTUExtend both implement
' IModbusCIUBaseConfig through a valueAddressBeginZero flag that starts False.
' ModbusRTUClientExtend carries the same redundancy-switch, density, multi-point and water-check
' settings and defaults as the TCP client. It decides CIU-name compatibility by searching a MEF
' CompositionContainer for support exports whose getCIUName matches fCIUName. The RTU server class
' adds only an empty constructor.
Imports System.ComponentModel.Composition.Hosting
Imports System.IO.Ports
Imports DalnoLix.Contracts.Base
Imports DalnoLix.Contracts.TankMonitor
Imports DalnoLix.Contracts.TankMonitor.V1

''' <summary>
''' Adds only the zero-based value-address flag to TcpClientExtendBase; the Modbus-TCP client and
''' server settings inherit it.
''' </summary>
<Newtonsoft.Json.JsonObject(Newtonsoft.Json.MemberSerialization.Fields)>
Public Class ModbusTcpExtend
    Inherits TcpClientExtendBase
    Implements IModbusCIUBaseConfig

    <Newtonsoft.Json.JsonProperty>
    Public Property valueAddressBeginZero As Boolean = False Implements IModbusCIUBaseConfig.valueAddressBeginZero '获量地址是否从0开始，【包括发送的获量及设备响应的获量起始地址】

End Class

''' <summary>
''' Serial counterpart of ModbusTcpExtend; it adds mFilterRollbackCommand beside the zero-based
''' address flag, and both start False.
''' </summary>
<Newtonsoft.Json.JsonObject(Newtonsoft.Json.MemberSerialization.Fields)>
Public Class ModbusRTUExtend
    Inherits SerialPortExtendBase
    Implements IModbusCIUBaseConfig

    <Newtonsoft.Json.JsonProperty>
    Public mFilterRollbackCommand As Boolean    '是否过滤重复的指示命令【回控】

    <Newtonsoft.Json.JsonProperty>
    Public Property valueAddressBeginZero As Boolean = False Implements IModbusCIUBaseConfig.valueAddressBeginZero '获量地址是否从0开始，【包括发送的获量及设备响应的获量起始地址】

End Class

''' <summary>
''' Modbus-Rtu主动连接到模拟器时的参数
''' </summary>
''' <remarks></remarks>
Public Class ModbusRTUClientExtend
    Inherits ModbusRTUExtend
    Implements ICIU888RedandancyModbusConfig, ICIU888DensityMissionModbusConfig, ICIU888MultiTemMissionModbusConfig, ICIU888WaterMissionModbusConfig

    '======冗余切换 开始========
    Public Sub New()
        '根据规约设置默认值
        densityStartAddress = 30001
        ' Sets the same defaults as the TCP client. Density starts at 30001 with interval 125 and
        ' 10 points, and multi-point starts at 20001 with interval 125 and 16 points. Switch
        ' function and address are both 1, with the literal converted implicitly to
        ' EMModbusFunction. No port is set because the channel is serial, and every enable flag
        ' stays False.
        densityAddressInterval = 125
        multiTemStartAddress = 20001
        multiTemAddressInterval = 125
        switchAddress = 1
        switchFunction = 1
        densityPointNumber = 10
        multiTemPointNumber = 16
    End Sub

    ''' <summary>
    ''' Chains to New() so the defaults are set before the identifier is assigned.
    ''' </summary>
    Public Sub New(pGID As Guid)
        Me.New()

        mGID = pGID
    End Sub

    ''' <summary>
    ''' Takes only mGID from the config; unlike the TCP client's init it neither changes the
    ''' config's protocol type nor sets a local address.
    ''' </summary>
    Public Sub New(pCommConfig As Config_Communication)
        Me.New()

        Me.mGID = pCommConfig.mGID
    End Sub

    Private _enableSwitch As Boolean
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
    ''' Locks the container object while reading exports, so calls that lock the same container run
    ''' one at a time; returning from inside SyncLock still releases the lock. Exports whose Value
    ''' is Nothing are skipped. The first case-insensitive match of getCIUName against fCIUName
    ''' returns True, and no exports or no match gives False.
    ''' </summary>
    Public Function switchCompatibleCIUName(pContainer As System.ComponentModel.Composition.Hosting.CompositionContainer) As Boolean Implements ICIU888RedandancyModbusConfig.switchCompatibleCIUName
        Dim exportsCollection As IEnumerable(Of Lazy(Of ICIU888RedandancyModbusSupport))
        Dim exportedImplementation As Lazy(Of ICIU888RedandancyModbusSupport)

        SyncLock pContainer
            exportsCollection = pContainer.GetExports(Of ICIU888RedandancyModbusSupport)()
            If exportsCollection Is Nothing OrElse exportsCollection.Count <= 0 Then Return False
            For Each exportedImplementation In exportsCollection
                If exportedImplementation.Value Is Nothing Then Continue For

                If StringComparer.CurrentCultureIgnoreCase.Equals(exportedImplementation.Value.getCIUName, Me.fCIUName) Then Return True
            Next
        End SyncLock
        Return False
    End Function

    '计量/多点任务/水检测
    Public Function densityCompatibleCIUName(pContainer As CompositionContainer) As Boolean Implements ICIU888DensityMissionModbusConfig.densityCompatibleCIUName
        ' Unlike switchCompatibleCIUName this takes no lock and does not skip exports whose Value
        ' is Nothing. Otherwise it also returns True at the first case-insensitive name match and
        ' False when nothing matches.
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
    ''' Same unlocked lookup over the multi-point support exports.
    ''' </summary>
    Public Function multiTemMissionCompatibleCIUName(pContainer As CompositionContainer) As Boolean Implements ICIU888MultiTemMissionModbusConfig.multiTemMissionCompatibleCIUName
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
    ''' Same unlocked lookup over the water-check support exports; an export reporting "abc" matches
    ''' an fCIUName of "ABC".
    ''' </summary>
    Public Function waterCompatibleCIUName(pContainer As CompositionContainer) As Boolean Implements ICIU888WaterMissionModbusConfig.waterCompatibleCIUName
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
''' Modbus-Rtu被主动连接到监控软件时的参数
''' </summary>
''' <remarks></remarks>
<Newtonsoft.Json.JsonObject(Newtonsoft.Json.MemberSerialization.Fields)>
Public Class ModbusRTUServerExtend
    Inherits ModbusRTUExtend

    ''' <summary>
    ''' Leaves every setting at the inherited field defaults, which gives Json.NET a parameterless
    ''' constructor to use before it fills in the fields.
    ''' </summary>
    Public Sub New()
    End Sub

End Class
