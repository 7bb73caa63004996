' Defines the event-argument types raised around communication links and the configuration entity
' for one communication channel, plus its JSON extension types. Connection events carry the
' channel's GID, channel type and connected flag; I/O events carry one message's raw bytes
' together with the Config_Communication that produced them. Config_Communication is stored in the
' Config_Communication table. Its typed extension, CommExtendBase, is read through the shadowed
' mExtend. EnrafGPUTCPClientExtend, when built from a config, copies the config's GID and also
' rewrites that config's protocol type.
Imports System.Net
Imports Lorvinix.DBProxy
Imports Lorvinix.DBProxy.DBArmor
Imports Newtonsoft.Json
Imports DalnoLix.Contracts.Base
Imports Lorvinix.ShareModule
Imports DalnoLix.ShareModule
Imports DalnoLix.Contracts.TankMonitor

''' <summary>
''' Tells listeners which communication (by GID) over which channel type just connected or
''' disconnected.
''' </summary>
Public Class CommConnectChangedArgs
    Inherits EventArgs
    Public mConnected As Boolean
    Public mCommChannel As EMCommChannelType
    Public mGID As Guid
    Public Sub New(ByVal pGID As Guid, ByVal pConnected As Boolean, ByVal pCommChannel As EMCommChannelType)
        mConnected = pConnected
        mGID = pGID
        mCommChannel = pCommChannel
    End Sub
End Class

''' <summary>
''' Wraps the raw bytes of one message with its message class and the config it belongs to; neither
''' constructor fills mASCIIValue, so it stays Nothing unless a caller sets it.
''' </summary>
Public Class CommIOEventArgs
    Inherits EventArgs
    ''' <summary>
    ''' 值为Byte[]类型
    ''' </summary>
    Public mIsASCII As Boolean = False
    ''' <summary>
    ''' 通讯值
    ''' </summary>
    Public mCommValue As Byte()
    ''' <summary>
    ''' 十六进制转 ASCII
    ''' </summary>
    Public mASCIIValue As String '可由CommValue转换而来  

    ''' <summary>
    ''' The default of send only matters to code that reads the field before a constructor runs,
    ''' since both constructors overwrite it.
    ''' </summary>
    Public mCommMessageClass As EMCommMessageClass = EMCommMessageClass.send

    Public mCommConfig As Config_Communication
    ''' <summary>
    ''' 扩展
    ''' </summary>
    Public mCommUserData As String

    Public Sub New(ByVal pCommMessageClass As EMCommMessageClass, ByVal pValue As Byte(), ByVal pComm As Config_Communication)
        mCommMessageClass = pCommMessageClass
        mCommValue = pValue
        mCommConfig = pComm
        mIsASCII = False
    End Sub

    ''' <summary>
    ''' Same as the three-argument constructor, plus free-form user data; the shorter constructor
    ''' leaves mCommUserData as Nothing.
    ''' </summary>
    Public Sub New(ByVal pCommMessageClass As EMCommMessageClass, ByVal pValue As Byte(), ByVal pComm As Config_Communication, ByVal pUserData As String)
        mCommMessageClass = pCommMessageClass
        mCommValue = pValue
        mCommConfig = pComm
        mIsASCII = False
        mCommUserData = pUserData
    End Sub
End Class

''' <summary>
''' The one-argument constructor leaves mMessage as Nothing.
''' </summary>
Public Class ValueChangedEventArgs(Of T)
    Inherits EventArgs

    Property mValue As TwoValue(Of T)

    Property mMessage As String

    Public Sub New(pValue As TwoValue(Of T))
        mValue = pValue
    End Sub

    Public Sub New(pValue As TwoValue(Of T), pMessage As String)
        mValue = pValue
        mMessage = pMessage
    End Sub
End Class

''' <summary>
''' With OptIn, only members marked JsonProperty are written to or read from the extension JSON; a
''' member added without the attribute will not persist.
''' </summary>
<JsonObject(MemberSerialization.OptIn)>
Public Class CommExtendBase
    Inherits ExtendBase
    <Obsolete("Because this GID is used with uncertainty, use it with caution")>
    <JsonProperty()>
    Overridable Property mGID As Guid
    <JsonProperty()>
    Property mRemark As String = String.Empty

    ''' <summary>
    ''' 命名
    ''' </summary>
    <JsonProperty()>
    Overridable Property fName As String

    ''' <summary>
    ''' The default of 500 applies whenever the stored JSON lacks this value; the setter stores any
    ''' integer unchanged, with no range check.
    ''' </summary>
    Private _patrolInterval As Integer = 500
    <JsonProperty()>
    Property fPatrolInterval As Integer ' 巡检,Interval 扫描间隔。每个周期扫一个。周期越小巡检越快
        Get
            Return _patrolInterval
        End Get
        Set(value As Integer)
            _patrolInterval = value
        End Set
    End Property

    ''' <summary>
    ''' 仪表端接受人群到数据返回时间
    ''' </summary>
    <JsonProperty()>
    Property fReceiveDelay As UInt16 = 3000

    ''' <summary>
    ''' 地址
    ''' </summary>
    <JsonProperty()>
    Public mAddress As Integer
    <JsonProperty()>
    Property fCIUName As String = String.Empty

    ''' <summary>
    ''' 重试次数
    ''' </summary>
    <JsonProperty()>
    Public Property maxTryCount As Integer = 0

End Class


''' <summary>
''' One persisted communication configuration row, keyed by mGID in column fGID; fModule and fName
''' both carry DBUnique.
''' </summary>
<DBTable("Config_Communication")>
Public Class Config_Communication
    Inherits EntityFixedNameMultiExtendAbleWithTypeBase
    ''' <summary>
    ''' 模块
    ''' </summary>
    <DBField()>
    <DBUnique()>
    Public Property fModule As ExtendModuleEnum = ExtendModuleEnum.Comm

    ''' <summary>
    ''' 命名
    ''' </summary>
    <DBUnique()>
    <DBField(50)>
    Public Property fName As String = ""

    ''' <summary>
    ''' Returning the name makes bound lists and combo boxes show fName instead of the type name.
    ''' </summary>
    Public Overrides Function ToString() As String
        Return fName
    End Function

    ''' <summary>
    ''' GID
    ''' </summary>
    <DBField("fGID")>
    <DBKey()>
    Public Overrides Property mGID As Guid

    ''' <summary>
    ''' 备注
    ''' </summary>
    <DBField("fRemark", 250)>
    Public Property mRemark As String

    ''' <summary>
    ''' 最后修改人
    ''' </summary>
    <DBField("fLastUser", 50)>
    Public Property mLastUser As String

    ''' <summary>
    ''' 最后修改时间
    ''' </summary>
    <DBField("fLastTime")>
    Public Property mLastTime As Date

    ''' <summary>
    ''' 是否受CIU启用而计算时间或暂停
    ''' </summary>
    <DBField("fCalcByCIU")>
    Public Property mCalcByCIU As Boolean

    ''' <summary>
    ''' 是否从机
    ''' </summary>
    <DBField("fSlaveMode")>
    Public Property mSlaveMode As Boolean

    Private _skipBX As Boolean
    ''' <summary>
    ''' 是否跳过BX
    ''' </summary>
    <DBField("fSkipBX")>
    Public Property mSkipBX As Boolean
        Get
            Return _skipBX
        End Get
        Set(value As Boolean)
            _skipBX = value
        End Set
    End Property


    ''' <summary>
    ''' HostView
    ''' </summary>

    Public Shared ReadOnly Property valueMember As String
        Get
            ' valueMember and displayMember are plain strings naming mGID and fName for data
            ' binding, so renaming either property also requires editing these strings.
            Return "mGID"
        End Get
    End Property

    Public Shared ReadOnly Property displayMember As String
        Get
            Return "fName"
        End Get
    End Property


    ''' <summary>
    ''' 是否暂停
    ''' </summary>
    <DBField()>
    <DBCondition("fPause")>
    Public Property fPause As Boolean

    ''' <summary>
    ''' New configs default to a serial-port medium until the caller changes it.
    ''' </summary>
    <DBField()>
    Public Property fMediaType As EMMediaType = EMMediaType.serialPort

    <DBField()>
    Public Property fProtocolType As EnumProtocolType

    <DBField()>
    Public Property fIsAssistant As Boolean = False

    ''' <summary>
    ''' The assist GID starts as Guid.Empty until a value is assigned.
    ''' </summary>
    Private _fAssistPort As Guid = Guid.Empty
    <DBField()>
    Public Property fAssistGID As Guid
        Get
            Return _fAssistPort
        End Get
        Set(value As Guid)
            _fAssistPort = value
        End Set
    End Property

    Public Property mHideGauge As Boolean
        Get
            ' Has no DBField; the value lives in the outer extension values under the key
            ' "hideGauge", with False passed as the fallback.
            Return getOuterValue("hideGauge", False)
        End Get
        Set(value As Boolean)
            setOuterValue("hideGauge", value)
        End Set
    End Property

    <DBField(), Obsolete("No longer use")>
    Public Property fContextGID As Guid

    ''' <summary>
    ''' The serial or Ethernet port this communication runs on (the port sets itself here).
    ''' </summary>
    Public Property mContextPort As Config_PortBase

    ''' <summary>
    ''' vb相对偷懒所以用=关系,不识别property
    ''' </summary>
    Public Shadows ReadOnly Property mExtend As CommExtendBase
        Get
            ' Shadows hides the base mExtend and returns the inherited _innerExtend typed as
            ' CommExtendBase; code holding this object through a base-class reference gets the
            ' base member instead.
            Return _innerExtend
        End Get
    End Property

    Public Sub New()
    End Sub

    ''' <summary>
    ''' Lets the caller pick the module; the parameterless constructor keeps the Comm default.
    ''' </summary>
    Public Sub New(pModule As ExtendModuleEnum)
        fModule = pModule
    End Sub

    ''' <summary>
    ''' Unlike the stored columns, the backup port has no DBField attribute and is held only in
    ''' memory.
    ''' </summary>
    Private _backupPort As Config_Communication
    Property mBackupPort As Config_Communication
        Get
            Return _backupPort
        End Get
        Set(value As Config_Communication)
            _backupPort = value
        End Set
    End Property

End Class

''' <summary>
''' Serial-port extension whose constructors only set mGID, either directly or from the config's
''' GID.
''' </summary>
<JsonObject(MemberSerialization.OptIn)>
Public Class EnrafGPUSerialPortExtend
    Inherits SerialPortExtendBase
    Public Sub New()
    End Sub

    Public Sub New(pGID As Guid)
        mGID = pGID
    End Sub

    Public Sub New(pCommConfig As Config_Communication)
        mGID = pCommConfig.mGID
    End Sub

End Class

''' <summary>
''' TCP扩展参数
''' </summary>
Public Class EnrafGPUTCPClientExtend
    Inherits TcpClientExtendBase


    ''' <summary>
    ''' Shared and writable: changing it affects only instances constructed afterwards, because each
    ''' constructor copies the integer into its own fields.
    ''' </summary>
    Public Shared mTcpDefaultPort As Integer = 55598

    Public Sub New()
        ' The remote port and the protocol default port both start at the shared default.
        _fRemotePort = mTcpDefaultPort
        mProtocolDefaultPort = mTcpDefaultPort
    End Sub

    Public Sub New(pCommConfig As Config_Communication)
        ' Runs the parameterless constructor first, so the default ports are already set before
        ' init applies the config.
        Me.New()
        init(pCommConfig)
    End Sub

    ''' <summary>
    ''' Binds the local end to IPAddress.Any, meaning all local interfaces. It also rewrites the
    ''' passed config's fProtocolType to gpu_TCP (GPU over TCP), so constructing with a config changes that
    ''' config.
    ''' </summary>
    Public Sub init(pCommConfig As Config_Communication)
        mLocalIP = IPAddress.Any
        mGID = pCommConfig.mGID
        pCommConfig.fProtocolType = EnumProtocolType.gpu_TCP
    End Sub

End Class

Public Class ProtocolEvents

End Class
