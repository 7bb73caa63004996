' Entity for one gauge record: meter address, owning tank, communication channel, assistant flag,
' type codes, polling command and state, with GID, remark and audit fields inherited from
' DBFacade.EntityBase. TM_Gauge2DA fills these fields from the TM_Gauge2 table and writes them
' back. linkCommunication then resolves fCommGID against an already loaded list of
' Config_Communication objects, so mCommunication can be read afterwards without another lookup.
Imports Lorvinix.DBProxy

Public Class TM_Gauge2
    Inherits DBFacade.EntityBase

    Private _fMeterAddress As Integer
    ''' <summary>
    ''' 编号
    ''' </summary>
    ''' <value></value>
    Public Property fMeterAddress() As Integer
        Get
            Return _fMeterAddress
        End Get
        Set(ByVal Value As Integer)
            _fMeterAddress = Value
        End Set
    End Property

    Private _fTankGID As Guid
    ''' <summary>
    ''' 所属油罐的GID
    ''' </summary>
    ''' <value></value>
    Public Property fTankGID() As Guid
        Get
            Return _fTankGID
        End Get
        Set(ByVal Value As Guid)
            _fTankGID = Value
        End Set
    End Property

    ''' <summary>
    ''' Defaults to Guid.Empty, so until a channel is assigned, linkCommunication can only match a
    ''' communication whose mGID is also Guid.Empty.
    ''' </summary>
    Private _fCommGID As Guid = Guid.Empty
    ''' <summary>
    ''' 使用的通讯编号
    ''' </summary>
    ''' <value></value>
    Public Property fCommGID() As Guid
        Get
            Return _fCommGID
        End Get
        Set(ByVal Value As Guid)
            _fCommGID = Value
        End Set
    End Property

    ''' <summary>
    ''' Stays Nothing until linkCommunication finds a match; a later call that finds no match does
    ''' not clear it, so an earlier link remains.
    ''' </summary>
    Private _Communication As DalnoLix.Entity.Config_Communication
    ''' <summary>
    ''' 通讯对象
    ''' </summary>
    ''' <value></value>
    Public ReadOnly Property mCommunication() As DalnoLix.Entity.Config_Communication
        Get
            Return _Communication
        End Get
    End Property
    ''' <summary>
    ''' 建立关联
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function linkCommunication(ByVal pList As List(Of DalnoLix.Entity.Config_Communication)) As Boolean
        For Each obj As DalnoLix.Entity.Config_Communication In pList
            If _fCommGID = obj.mGID Then
                _Communication = obj
                Return True
            End If
        Next
        Return False
    End Function

    Private _fIsAssistant As Boolean
    ''' <summary>
    ''' 是否计量设备
    ''' 油罐的主要计量设备必须是非辅助设备,实时数据显示和自动单据产生将使用主要设备,手动和非单据参数的校准将使用辅助设备
    ''' </summary>
    ''' <value></value>
    Public Property fIsAssistant() As Boolean
        Get
            Return _fIsAssistant
        End Get
        Set(ByVal Value As Boolean)
            _fIsAssistant = Value
        End Set
    End Property

    ''' <summary>
    ''' Stored as a plain Integer. The data access queries compare it with EnumGaugeClass (DalnoLix.ShareModule)
    ''' values, so new values must follow that enum.
    ''' </summary>
    Private _fGaugeType As Integer
    ''' <summary>
    ''' 设备类型
    ''' </summary>
    ''' <value></value>
    Public Property fGaugeType() As Integer
        Get
            Return _fGaugeType
        End Get
        Set(ByVal Value As Integer)
            _fGaugeType = Value
        End Set
    End Property
    ''' <summary>
    ''' Like the temperature and pressure measure types below, this is stored and persisted as a
    ''' plain Integer, and no range check is applied here.
    ''' </summary>
    Private _fDensityMeasureType As Integer
    ''' <summary>
    ''' 密度测量类型
    ''' </summary>
    ''' <value></value>
    Public Property fDensityMeasureType() As Integer
        Get
            Return _fDensityMeasureType
        End Get
        Set(ByVal Value As Integer)
            _fDensityMeasureType = Value
        End Set
    End Property

    Private _fTemMeasureType As Integer
    ''' <summary>
    ''' 温度测量类型
    ''' </summary>
    ''' <value></value>
    Public Property fTemMeasureType() As Integer
        Get
            Return _fTemMeasureType
        End Get
        Set(ByVal Value As Integer)
            _fTemMeasureType = Value
        End Set
    End Property

    Private _fPressMeasureType As Integer
    ''' <summary>
    ''' 压力测量类型
    ''' </summary>
    ''' <value></value>
    Public Property fPressMeasureType() As Integer
        Get
            Return _fPressMeasureType
        End Get
        Set(ByVal Value As Integer)
            _fPressMeasureType = Value
        End Set
    End Property

    ''' <summary>
    ''' Has no default, so it is Nothing until it is set or loaded; TM_Gauge2DA writes it as a
    ''' string parameter of length 200.
    ''' </summary>
    Private _fCycleCommand As String
    ''' <summary>
    ''' 轮询命令
    ''' </summary>
    ''' <value></value>
    Public Property fCycleCommand() As String
        Get
            Return _fCycleCommand
        End Get
        Set(ByVal Value As String)
            _fCycleCommand = Value
        End Set
    End Property

    ''' <summary>
    ''' TM_Gauge2DA compares this with DalnoLix.Contracts.Base.StatusEnum values. Both Enraf queries
    ''' keep only rows whose state is StatusEnum.使用.
    ''' </summary>
    Private _fState As Integer
    ''' <summary>
    ''' 状态
    ''' </summary>
    ''' <value></value>
    Public Property fState() As Integer
        Get
            Return _fState
        End Get
        Set(ByVal Value As Integer)
            _fState = Value
        End Set
    End Property
End Class
