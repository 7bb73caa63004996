' Base entity for port settings, inherited by the serial and Ethernet port classes. It has a Guid
' key stored in column fGID and audit fields for the last user and time. The properties wrap
' fields, and DBField attributes map most of them to columns, some under a different column name.
' fName has no DBField here and is Overridable, so each subclass decides how a port's name is
' stored or derived. Two redundancy properties are marked Obsolete in favour of the communication
' configuration.
Imports System.IO.Ports
Imports Lorvinix.DBProxy.DBArmor

''' <summary>
''' 端口表抽象基类
''' </summary>
Public Class Config_PortBase
    Inherits EntityBase

    Private _mGID As Guid
    ''' <summary>
    ''' 主键
    ''' </summary>
    <DBKey()>
    <DBField("fGID")>
    Public Overrides Property mGID() As Guid
        Get
            Return _mGID
        End Get
        Set(ByVal pValue As Guid)
            _mGID = pValue
        End Set
    End Property

    Private _fReceiveDelay As Integer = 3000
    ''' <summary>
    ''' 接收延时(单位：毫秒)
    ''' </summary>
    <DBField(mDefaultValue:="3000", mAllowNull:=False)>
    Public Property fReceiveDelay() As Integer
        Get
            Return _fReceiveDelay
        End Get
        Set(ByVal pValue As Integer)
            _fReceiveDelay = pValue
        End Set
    End Property

    Private _fCommGID As Guid
    ''' <summary>
    ''' 所属通讯配置GID
    ''' </summary>
    <DBField()>
    Public Property fCommGID() As Guid
        Get
            Return _fCommGID
        End Get
        Set(ByVal pValue As Guid)
            _fCommGID = pValue
        End Set
    End Property

    Private _mRemark As String = String.Empty
    ''' <summary>
    ''' 备注
    ''' </summary>
    <System.Obsolete()>
    <DBField("fRemark", 150)>
    Public Property mRemark() As String
        Get
            Return _mRemark
        End Get
        Set(ByVal pValue As String)
            _mRemark = pValue
        End Set
    End Property

    Private _mLastUser As String
    ''' <summary>
    ''' 最后修改人
    ''' </summary>
    <DBField("fLastUser", 50)>
    Public Property mLastUser() As String
        Get
            Return _mLastUser
        End Get
        Set(ByVal pValue As String)
            _mLastUser = pValue
        End Set
    End Property

    Private _mLastTime As DateTime
    ''' <summary>
    ''' 最后修改时间
    ''' </summary>
    <DBField("fLastTime")>
    Public Property mLastTime() As DateTime
        Get
            Return _mLastTime
        End Get
        Set(ByVal pValue As DateTime)
            _mLastTime = pValue
        End Set
    End Property

    Private _fName As String
    ''' <summary>
    ''' Not mapped to a column here. Config_EthernetPort derives it from the remote IP, and
    ''' Config_SerialPort stores the serial port name through it.
    ''' </summary>
    Public Overridable Property fName() As String
        Get
            Return _fName
        End Get
        Set(ByVal pValue As String)
            _fName = pValue
        End Set
    End Property

    Private _fModule As ExtendModuleEnum
    <DBField()>
    <DBCondition("fModule")>
    Public Property fModule As ExtendModuleEnum
        Get
            Return _fModule
        End Get
        Set(ByVal value As ExtendModuleEnum)
            _fModule = value
        End Set
    End Property

    Private _fProtocolType As EnumProtocolType
    <DBField()>
    Public Property fProtocolType() As EnumProtocolType
        Get
            Return _fProtocolType
        End Get
        Set(ByVal pValue As EnumProtocolType)
            _fProtocolType = pValue
        End Set
    End Property

    ''' <summary>
    ''' Defaults to 500, independently of the 3000 default of fReceiveDelay.
    ''' </summary>
    Private _patrolInterval As Integer = 500
    <DBField()>
    Public Property fPatrolInterval() As Integer
        Get
            Return _patrolInterval
        End Get
        Set(ByVal value As Integer)
            _patrolInterval = value
        End Set
    End Property

    Private _fIsAssistant As Boolean = False
    ''' <summary>
    ''' 是否冗余
    ''' </summary>
    <DBField()>
    <Obsolete("由Config_Communication类中的fIsAssistant来代替")>
    Public Property fIsAssistant() As Boolean
        Get
            Return _fIsAssistant
        End Get
        Set(ByVal pValue As Boolean)
            _fIsAssistant = pValue
        End Set
    End Property

    ''' <summary>
    ''' Defaults to Guid.Empty until a value is assigned.
    ''' </summary>
    Private _fAssistPort As Guid = Guid.Empty
    <DBField()>
    <Obsolete("由Config_Communication类中的fAssistGID来代替")>
    Public Property fAssistGID() As Guid
        Get
            Return _fAssistPort
        End Get
        Set(ByVal pValue As Guid)
            _fAssistPort = pValue
        End Set
    End Property

End Class
