' Defines database-mapped configuration entities for communication channels and the serial,
' Ethernet and OPC ports they use, with column mapping declared through attributes. A
' Config_Communication row points at one port row through fContextGID. The link methods look that
' GUID up in a loaded list of ports, keep the match in mContextPort, and write the channel's own
' GUID into the port's fCommGID, so each side references the other. The port classes share
' Config_PortBase for identity, timing, protocol and redundancy fields. Each port class has a
' constructor that creates a new port for a given channel and sets up the same two-way link at
' once.
Imports System.IO.Ports
Imports System.ComponentModel

Imports Lorvinix.DBProxy
Imports Lorvinix.DBProxy.DBArmor
Imports Newtonsoft.Json

Imports System.Net

''' <summary>
''' Both fModule and fName carry DBKey, so a channel row is identified by the pair of module and
''' name rather than by mGID.
''' </summary>
<DBTable("Config_Communication")> _
Public Class Config_Communication
    Inherits EntityExtendAbleBase(Of Config_CommunicationExtend)

    ''' <summary>
    ''' A new channel belongs to the tank-monitor module until something assigns another module.
    ''' </summary>
    Private _fModule As ExtendModuleEnum = ExtendModuleEnum.tankMonitor
    <DBField(),
        DBKey()> _
    Public Property fModule() As ExtendModuleEnum
        Get
            Return _fModule
        End Get
        Set(ByVal value As ExtendModuleEnum)
            _fModule = value
        End Set
    End Property

    ''' <summary>
    ''' Starts as an empty string rather than Nothing, so toString on a fresh instance returns ""
    ''' instead of Nothing.
    ''' </summary>
    Private _fName As String = ""
    <DBKey,
        DBField(50)> _
    Public Property fName() As String
        Get
            Return _fName
        End Get
        Set(ByVal value As String)
            _fName = value
        End Set
    End Property
    ''' <summary>
    ''' VB matches names without regard to case, so this overrides Object.ToString. Controls that
    ''' show items by their ToString text therefore show the channel name.
    ''' </summary>
    Public Overrides Function toString() As String
        Return fName
    End Function

#Region "实体基本信息区"

    ''' <summary>
    ''' Mapped to the fGID column but not marked DBKey here, unlike Config_PortBase.mGID; the key of
    ''' this table is the module and name pair.
    ''' </summary>
    Private _mGID As System.Guid
    <DBField("fGID")> _
    Public Overrides Property mGID As Guid
        Get
            Return _mGID
        End Get
        Set(ByVal value As Guid)
            _mGID = Value
        End Set
    End Property

    Private _mRemark As String
    <DBField("fRemark", 250)> _
    Public Property mRemark As String
        Get
            Return _mRemark
        End Get
        Set(ByVal value As String)
            _mRemark = value
        End Set
    End Property

    Private _mLastUser As String
    <DBField("fLastUser", 50)> _
    Public Property mLastUser() As String
        Get
            Return _mLastUser
        End Get
        Set(ByVal value As String)
            _mLastUser = value
        End Set
    End Property

    Private _mLastTime As DateTime
    <DBField("fLastTime")> _
    Public Property mLastTime() As DateTime
        Get
            Return _mLastTime
        End Get
        Set(ByVal value As DateTime)
            _mLastTime = value
        End Set
    End Property


#End Region
    ''' <summary>
    ''' 是否需要使用储罐特性的数据来配置通讯张力计
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private _mCalcByCIU As Boolean
    <DBField("fCalcByCIU")> _
    Public Property mCalcByCIU() As Boolean
        Get
            Return _mCalcByCIU
        End Get
        Set(ByVal value As Boolean)
            _mCalcByCIU = value
        End Set
    End Property

    ''' <summary>
    ''' 信息获取--从模式
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private _mSlaveMode As Boolean
    <DBField("fSlaveMode")> _
    Public Property mSlaveMode() As Boolean
        Get
            Return _mSlaveMode
        End Get
        Set(ByVal value As Boolean)
            _mSlaveMode = value
        End Set
    End Property

    Private _skipBX As Boolean

    <DBField("fSkipBX")> _
    Public Property mSkipBX() As Boolean
        Get
            Return _skipBX
        End Get
        Set(ByVal value As Boolean)
            _skipBX = value
        End Set
    End Property

    ''' <summary>
    ''' Both strings are property names of this class, suitable as ValueMember and DisplayMember for
    ''' list binding. They must be changed by hand if mGID or fName is renamed.
    ''' </summary>
    Public Shared ReadOnly Property valueMember() As String
        Get
            Return "mGID"
        End Get
    End Property

    Public Shared ReadOnly Property displayMember() As String
        Get
            Return "fName"
        End Get
    End Property

#Region "端口信息"

    Private _fPause As Boolean

    <DBCondition("fPause"),
     DBField()> _
    Public Property fPause() As Boolean
        Get
            Return _fPause
        End Get
        Set(ByVal value As Boolean)
            _fPause = value
        End Set
    End Property

    Private _fIsAssistant As Boolean
    ''' <summary>
    ''' 是否冗余: the channel stands by for another one (fIsAssistant column of Config_Communication).
    ''' </summary>
    <DBField()> _
    Public Property fIsAssistant() As Boolean
        Get
            Return _fIsAssistant
        End Get
        Set(ByVal value As Boolean)
            _fIsAssistant = value
        End Set
    End Property

    ''' <summary>
    ''' New channels start with serial-port media, which matches the Config_SerialPort constructor
    ''' further down.
    ''' </summary>
    Private _fMediaType As EMMediaType = EMMediaType.serialPort

    <DBField()> _
    Public Property fMediaType() As EMMediaType
        Get
            Return _fMediaType
        End Get
        Set(ByVal value As EMMediaType)
            _fMediaType = value
        End Set
    End Property

    ''' <summary>
    ''' Holds the mGID of the port row this channel uses. The link methods compare it against each
    ''' port, and every port constructor with a channel argument overwrites it with the new port's
    ''' GUID.
    ''' </summary>
    Private _fContextGID As System.Guid
    ''' <summary>
    '''   指向中间数据
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <DBField()> _
    Public Property fContextGID() As System.Guid
        Get
            Return _fContextGID
        End Get
        Set(ByVal value As System.Guid)
            _fContextGID = value
        End Set
    End Property

    ''' <summary>
    ''' Not a DBField, so it is never persisted. It stays Nothing after loading until a link method
    ''' or a port constructor fills it.
    ''' </summary>
    Private _contextPort As Config_PortBase
    Public Property mContextPort() As Config_PortBase
        Get
            Return _contextPort
        End Get
        Set(ByVal value As Config_PortBase)
            _contextPort = value
        End Set
    End Property

    ''' <summary>
    ''' Runtime-only like mContextPort; it has no column mapping.
    ''' </summary>
    Private _backupPort As Config_PortBase
    Public Property mBackupPort() As Config_PortBase
        Get
            Return _backupPort
        End Get
        Set(ByVal value As Config_PortBase)
            _backupPort = value
        End Set
    End Property

    ''' <summary>
    ''' Scans the list in order and stops at the first port whose mGID equals fContextGID. A Nothing
    ''' or empty list, or no match, returns False and leaves the existing mContextPort unchanged. On
    ''' a match the port's fCommGID is also set to this channel's mGID. For example, if fContextGID
    ''' is G and the second port has mGID G, that port becomes the context port and the method
    ''' returns True.
    ''' </summary>
    Public Function linkSerialPort(ByVal pList As List(Of Config_SerialPort)) As Boolean
        If pList Is Nothing OrElse pList.Count <= 0 Then Return False
        For Each p In pList
            If _fContextGID = p.mGID Then
                _contextPort = p
                p.fCommGID = Me.mGID
                Return True
            End If
        Next
        Return False
    End Function

    ''' <summary>
    ''' Same lookup and back-link as linkSerialPort, but over Ethernet ports.
    ''' </summary>
    Public Function linkTcpipPort(ByVal pList As List(Of Config_EthernetPort)) As Boolean
        If pList Is Nothing OrElse pList.Count <= 0 Then Return False
        For Each p In pList
            If _fContextGID = p.mGID Then
                _contextPort = p
                p.fCommGID = Me.mGID
                Return True
            End If
        Next
        Return False
    End Function

    ''' <summary>
    ''' Same contract as the other link methods for a Nothing or empty list.
    ''' </summary>
    Public Function linkOpc(ByVal pList As List(Of Config_OPCClientConnectInfo)) As Boolean
        If pList Is Nothing OrElse pList.Count <= 0 Then Return False
        ' List.Find returns Nothing when no port matches. Unlike the loop-based link methods, a
        ' failed lookup here therefore clears any previous mContextPort before False is returned.
        _contextPort = pList.Find(Function(p) p.mGID = _fContextGID)
        If _contextPort Is Nothing Then Return False
        ' Writes the back-reference so the OPC port points at this channel, just as the serial and
        ' Ethernet link methods do.
        _contextPort.fCommGID = Me.mGID
        Return True
    End Function

    Private _ExtendProperty As PortExtendProperty

    ''' <summary>
    ''' 附加属性
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property mExtendProperty() As PortExtendProperty
        Get
            ' Created and loaded on first read only, using mGID as it is at that moment. If mGID
            ' changes later, the cached instance still belongs to the old GUID.
            If _ExtendProperty Is Nothing Then
                _ExtendProperty = New PortExtendProperty(Me.mGID)
                _ExtendProperty.load()
            End If
            Return _ExtendProperty
        End Get
    End Property


#End Region


    
End Class
''' <summary>
''' Supplies the extension type argument for EntityExtendAbleBase; it adds nothing beyond
''' ExtendBase.
''' </summary>
Public Class Config_CommunicationExtend
    Inherits ExtendBase

    Public Sub New()
        MyBase.New()
    End Sub
End Class

''' <summary>
''' The Ethernet port keeps its addresses as IPAddress values and stores them as text columns. Its
''' display name is the remote address.
''' </summary>
<DBTable("Config_TCPIPPort")>
Public Class Config_EthernetPort
    Inherits Config_PortBase

    ''' <summary>
    ''' Not mapped to a column; fLocalIP persists this value as text.
    ''' </summary>
    Private _mLocalIP As IPAddress
    Public Property mLocalIP() As IPAddress
        Get
            Return _mLocalIP
        End Get
        Set(ByVal value As IPAddress)
            _mLocalIP = value
        End Set
    End Property
    <DBField()> _
    Public Property fLocalIP() As String
        Get
            ' An unset address is stored and shown as an empty string.
            Return If(_mLocalIP Is Nothing, String.Empty, _mLocalIP.ToString)
        End Get
        Set(ByVal value As String)
            ' IPAddress.TryParse sets the output to Nothing when parsing fails. Empty or invalid
            ' text such as "abc" therefore clears the local address, and the getter then returns
            ' "".
            System.Net.IPAddress.TryParse(value, _mLocalIP)
        End Set
    End Property
    Private _fLocalPort As Integer = 0
    <DBField()> _
    Public Property fLocalPort() As Integer
        Get
            Return _fLocalPort
        End Get
        Set(ByVal value As Integer)
            _fLocalPort = value
        End Set
    End Property
    Private _fLocalRndPort As Boolean = True
    <DBField()> _
    Public Property fLocalRndPort() As Boolean
        Get
            Return _fLocalRndPort
        End Get
        Set(ByVal value As Boolean)
            _fLocalRndPort = value
        End Set
    End Property

    ''' <summary>
    ''' Shared and writable, so any change is seen by every instance. fRemotePort's initial value
    ''' repeats the Modbus number as a literal instead of reading this field.
    ''' </summary>
    Public Shared mModbusDefaultPort As Integer = 502
    Public Shared mEnrafDefaultPort As Integer = 55598
    ''' <summary>
    ''' A new Ethernet port starts with a fixed remote address, so its fName and fRemoteIP are never
    ''' empty at first.
    ''' </summary>
    Private _mRemoteIP As IPAddress = New IPAddress(New Byte() {192, 168, 1, 5})
    Public Property mRemoteIP() As IPAddress
        Get
            Return _mRemoteIP
        End Get
        Set(ByVal value As IPAddress)
            _mRemoteIP = value
        End Set
    End Property
    <DBField(50)> _
    Public Property fRemoteIP() As String
        Get
            Return If(_mRemoteIP Is Nothing, String.Empty, _mRemoteIP.ToString)
        End Get
        Set(ByVal value As String)
            ' Same TryParse behaviour as fLocalIP: invalid text leaves _mRemoteIP as Nothing.
            System.Net.IPAddress.TryParse(value, _mRemoteIP)
        End Set
    End Property

    ''' <summary>
    ''' The name is derived from the remote IP, so fName, fRemoteIP and mRemoteIP all read and write
    ''' the same field. The setter uses IPAddress.Parse, which throws on text that is not an address
    ''' instead of clearing the field.
    ''' </summary>
    Public Overrides Property fName As String
        Get
            Return If(_mRemoteIP Is Nothing, String.Empty, _mRemoteIP.ToString)
        End Get
        Set(value As String)
            _mRemoteIP = System.Net.IPAddress.Parse(value)
        End Set
    End Property

    Private _fRemoteDefaultPort As Boolean = True
    <DBField()> _
    Public Property fRemoteDefaultPort() As Boolean
        Get
            Return _fRemoteDefaultPort
        End Get
        Set(ByVal value As Boolean)
            _fRemoteDefaultPort = value
        End Set
    End Property
    Private _fRemotePort As Integer = 502
    <DBField()> _
    Public Property fRemotePort() As Integer
        Get
            Return _fRemotePort
        End Get
        Set(ByVal value As Integer)
            _fRemotePort = value
        End Set
    End Property
    Private _fDelayMS As Integer = 1000
    ''' <summary>
    ''' Reads and writes the base fReceiveDelay, so this column and fReceiveDelay always hold the
    ''' same value. A new instance therefore reports 3000.
    ''' </summary>
    <DBField()> _
    Public Property fDelayMS() As Integer
        Get
            Return Me.fReceiveDelay
        End Get
        Set(ByVal value As Integer)
            Me.fReceiveDelay = value
        End Set
    End Property

    Public Sub New()
        MyBase.New()
        _mLocalIP = System.Net.IPAddress.Any
    End Sub

    ''' <summary>
    ''' Runs the parameterless constructor first so the local address is set before the
    ''' channel-specific fields.
    ''' </summary>
    Public Sub New(ByVal pCommConfig As Config_Communication)
        Me.New()

        With Me
            .fModule = pCommConfig.fModule

            Me.mGID = System.Guid.NewGuid
            .fProtocolType = EnumProtocolType.modbus_TCP
            .mLastTime = DateTime.Now
            .mLastUser = MyHub.mBase.mUserName
            ' Marks the entity as a newly added row rather than one loaded from the database.
            .mRowState = DataRowState.Added
            .fCommGID = pCommConfig.mGID
        End With
        ' Completes the two-way link that linkTcpipPort sets up for loaded ports: the channel
        ' points at this port, and fCommGID above points back at the channel.
        pCommConfig.fContextGID = Me.mGID
        pCommConfig.mContextPort = Me
    End Sub

End Class


''' <summary>
''' With MemberSerialization.OptIn, Newtonsoft.Json serializes only members marked JsonProperty,
''' which here is only mAllItemList.
''' </summary>
<DBTable("Config_OPCClientConnectInfo"), _
     JsonObject(MemberSerialization.OptIn)> _
Public Class Config_OPCClientConnectInfo
    Inherits Config_PortBase

    Private _fHostName As String
    <DBField(50)> _
    Public Property fHostName() As String
        Get
            Return _fHostName
        End Get
        Set(ByVal value As String)
            _fHostName = value
        End Set
    End Property
    Private _fGroupName As String
    <DBField(50)> _
    Public Property fGroupName() As String
        Get
            Return _fGroupName
        End Get
        Set(ByVal value As String)
            _fGroupName = value
        End Set
    End Property

    ''' <summary>
    ''' 返回所有的测点名称
    ''' </summary>
    ''' <remarks></remarks>
    <JsonProperty()> _
    Public mAllItemList As List(Of String)

    ''' <summary>
    ''' Another name for the base fName, stored in the fProgID column with room for 100 characters.
    ''' </summary>
    <DBField(100)> _
    Public Property fProgID() As String
        Get
            Return MyBase.fName
        End Get
        Set(ByVal value As String)
            MyBase.fName = value
        End Set
    End Property

    ''' <summary>
    ''' Keeps the item list as JSON text in a column without a size limit. The getter returns ""
    ''' when the list is Nothing. The setter turns Nothing or "" into an empty list, so after a load
    ''' the list is never Nothing and the getter then returns the serialized empty list rather than
    ''' "".
    ''' </summary>
    <DBField(Integer.MaxValue)> _
    Public Property fAllItemList() As String
        Get
            If mAllItemList Is Nothing Then
                Return String.Empty
            Else
                Return serializeJSON(mAllItemList)
            End If
        End Get
        Set(ByVal value As String)
            If String.IsNullOrEmpty(value) Then
                mAllItemList = New List(Of String)
            Else
                mAllItemList = deserializeJSON(Of List(Of String))(value)
            End If
        End Set
    End Property

    Public Sub New()
        MyBase.New()

    End Sub

    ''' <summary>
    ''' Calls MyBase.New directly; the parameterless constructor of this class adds nothing, so no
    ''' setup is skipped.
    ''' </summary>
    Public Sub New(ByVal pCommConfig As Config_Communication)
        MyBase.New()

        With Me
            .mGID = System.Guid.NewGuid
            .fProtocolType = EnumProtocolType.opc
            .fAssistGID = System.Guid.Empty
            .fCommGID = pCommConfig.mGID
            ' The channel name becomes the OPC ProgID, which is the base fName.
            .fProgID = pCommConfig.fName
            .fGroupName = "GroupOne"
            .fPatrolInterval = 500
            .fHostName = ""
            .fModule = pCommConfig.fModule

            .mLastTime = DateTime.Now
            .mLastUser = MyHub.mBase.mUserName
            .mRowState = DataRowState.Added

            ' Links channel and port both ways, as linkOpc does for ports that are already stored.
            pCommConfig.fContextGID = .mGID
            pCommConfig.mContextPort = Me
        End With

    End Sub

End Class

''' <summary>
''' Has no DBTable attribute itself; each subclass supplies its own table and inherits these
''' columns.
''' </summary>
Public Class Config_PortBase
    Inherits EntityBase

#Region "实体基本信息区"

    Private _mGID As System.Guid
    ''' <summary>
    ''' Unlike Config_Communication, the port's GUID is its primary key.
    ''' </summary>
    <DBKey()> _
    <DBField("fGID")> _
    Public Overrides Property mGID() As System.Guid
        Get
            Return _mGID
        End Get
        Set(ByVal value As System.Guid)
            _mGID = value
        End Set
    End Property

    ''' <summary>
    ''' The code default and the database default are both 3000, and the column does not allow null.
    ''' </summary>
    Private _fReceiveDelay As Integer = 3000
    <DBField(mAllowNull:=False, mDefaultValue:="3000")>
    Public Property fReceiveDelay() As Integer
        Get
            Return _fReceiveDelay
        End Get
        Set(ByVal value As Integer)
            _fReceiveDelay = value
        End Set
    End Property

    ''' <summary>
    ''' Back-reference to the owning channel's mGID, filled by the link methods and by every channel
    ''' constructor.
    ''' </summary>
    Private _fCommGID As Guid
    <DBField()> _
    Public Property fCommGID() As Guid
        Get
            Return _fCommGID
        End Get
        Set(ByVal value As Guid)
            _fCommGID = value
        End Set
    End Property

    Private _mRemark As String = String.Empty
    ''' <summary>
    ''' </summary>
    ''' <remarks></remarks>
    ''' <history>
    ''' </history>
    ''' <ModifyJounal>
    '''       2015-3-19   停用
    ''' </ModifyJounal>
    <DBField("fRemark", 150)> _
    <Obsolete()> _
    Public Property mRemark() As String
        Get
            Return _mRemark
        End Get
        Set(ByVal value As String)
            _mRemark = value
        End Set
    End Property

    Private _mLastUser As String
    <DBField("fLastUser", 50)> _
    Public Property mLastUser() As String
        Get
            Return _mLastUser
        End Get
        Set(ByVal value As String)
            _mLastUser = value
        End Set
    End Property

    Private _mLastTime As DateTime
    <DBField("fLastTime")> _
    Public Property mLastTime() As DateTime
        Get
            Return _mLastTime
        End Get
        Set(ByVal value As DateTime)
            _mLastTime = value
        End Set
    End Property

    ''' <summary>
    ''' Not a DBField. Subclasses persist it through their own mapped properties (fSerialPort,
    ''' fProgID) or derive it (the Ethernet remote IP).
    ''' </summary>
    Private _fName As String
    Public Overridable Property fName() As String
        Get
            Return _fName
        End Get
        Set(ByVal value As String)
            _fName = value
        End Set
    End Property

    Private _fModule As ExtendModuleEnum
    <DBCondition("fModule")> _
    <DBField()>
    Public Property fModule() As ExtendModuleEnum
        Get
            Return _fModule
        End Get
        Set(ByVal value As ExtendModuleEnum)
            _fModule = value
        End Set
    End Property

    Private _fProtocolType As EnumProtocolType
    <DBField()> _
    Public Property fProtocolType() As EnumProtocolType
        Get
            Return _fProtocolType
        End Get
        Set(ByVal value As EnumProtocolType)
            _fProtocolType = value
        End Set
    End Property

    ''' <summary>
    ''' 可以考虑只定义一个循环，所有的事件都设置为不循环
    ''' </summary>
    ''' <remarks>默认500ms</remarks>
    Private _patrolInterval As Integer = 500
    <DBField()> _
    Public Property fPatrolInterval() As Integer
        Get
            Return _patrolInterval
        End Get
        Set(ByVal value As Integer)
            _patrolInterval = value
        End Set
    End Property

    Private _fIsAssistant As Boolean = False
    <DBField()> _
    Public Property fIsAssistant() As Boolean
        Get
            Return _fIsAssistant
        End Get
        Set(ByVal value As Boolean)
            _fIsAssistant = value
        End Set
    End Property

    ''' <summary>
    ''' The OPC constructor sets Guid.Empty explicitly as well, matching this default.
    ''' </summary>
    Private _fAssistPort As System.Guid = System.Guid.Empty
    <DBField()>
    Public Property fAssistGID() As System.Guid
        Get
            Return _fAssistPort
        End Get
        Set(ByVal value As System.Guid)
            _fAssistPort = value
        End Set
    End Property

#End Region

End Class

<DBTable("Config_SerialPort")>
Public Class Config_SerialPort
    Inherits Config_PortBase

#Region "实体基本信息区"

    ''' <summary>
    ''' Another name for the base fName, stored as the serial port column with room for 10
    ''' characters.
    ''' </summary>
    <DBField(10)>
    Public Property fSerialPort() As String
        Get
            Return MyBase.fName
        End Get
        Set(ByVal value As String)
            MyBase.fName = value
        End Set
    End Property

    ''' <summary>
    ''' Defaults for a new serial port: 9600 baud, no parity, 7 data bits, one stop bit and no
    ''' handshake.
    ''' </summary>
    Private _baudRate As Integer = 9600
    <DBField()> _
    Public Property baudRate() As Integer
        Get
            Return _baudRate
        End Get
        Set(ByVal value As Integer)
            _baudRate = value
        End Set
    End Property

    Private _parity As Parity = Parity.None
    ''' <summary>
    ''' The column names for parity, stop bits and flow control drop the m prefix of the property
    ''' names.
    ''' </summary>
    <DBField("parity")> _
    Public Property mParity() As Parity
        Get
            Return _parity
        End Get
        Set(ByVal value As Parity)
            _parity = value
        End Set
    End Property

    Private _dataBits As Integer = 7
    <DBField()> _
    Public Property dataBits() As Integer
        Get
            Return _dataBits
        End Get
        Set(ByVal value As Integer)
            _dataBits = value
        End Set
    End Property

    Private _stopBits As StopBits = StopBits.One
    <DBField("stopBits")> _
    Public Property mStopBits() As StopBits
        Get
            Return _stopBits
        End Get
        Set(ByVal value As StopBits)
            _stopBits = value
        End Set
    End Property

    Private _flowCtrl As Handshake = Handshake.None
    <DBField("flowCtrl")> _
    Public Property mFlowCtrl() As Handshake
        Get
            Return _flowCtrl
        End Get
        Set(ByVal value As Handshake)
            _flowCtrl = value
        End Set
    End Property

    Private _maxTryCount As Integer = 0
    ''' <summary>
    ''' Stored in the maxWaitCount column even though the property is called maxTryCount; queries
    ''' must use the column name.
    ''' </summary>
    <DBField("maxWaitCount")> _
    Public Property maxTryCount() As Integer
        Get
            Return _maxTryCount
        End Get
        Set(ByVal value As Integer)
            _maxTryCount = value
        End Set
    End Property

    ''' <summary>
    ''' true对进出ciu进行加减处理,不负责修正的处理
    ''' </summary>
    ''' <remarks></remarks>
    Private _fViaCIU As Boolean = True
    <DBField("fViaCIU")> _
    Public Property fViaCIU() As Boolean
        Get
            Return _fViaCIU
        End Get
        Set(ByVal value As Boolean)
            _fViaCIU = value
        End Set
    End Property


    Private _fCIUAddress As Integer = 0

    <DBField()> _
    Public Property fCIUAddress() As Integer
        Get
            Return _fCIUAddress
        End Get
        Set(ByVal value As Integer)
            _fCIUAddress = value
        End Set
    End Property

#End Region

    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Every new serial port gets the enraf_GPU_SerialPort protocol and a fresh GUID, whatever the
    ''' channel's media type.
    ''' </summary>
    Public Sub New(ByVal pCommConfig As Config_Communication)
        MyBase.New()

        With Me
            .fModule = pCommConfig.fModule
            .fProtocolType = EnumProtocolType.enraf_GPU_SerialPort

            Me.mGID = System.Guid.NewGuid
            .mLastTime = DateTime.Now
            .mLastUser = MyHub.mBase.mUserName
            .mRowState = DataRowState.Added
            .fCommGID = pCommConfig.mGID
        End With
        ' Same two-way link as linkSerialPort, applied to the new port.
        pCommConfig.fContextGID = Me.mGID
        pCommConfig.mContextPort = Me
    End Sub

End Class
