' Maps one configured shell-temperature point to a row of TM_Tank_ShellTemperature. It overrides
' the inherited fObjGID and fTag so that in this table they carry uniqueness and named conditions
' instead of key attributes, and adds descriptive columns for the point. The inherited
' fShellTemGID and fTemperature stay as they are. fSaveTime is overridden with a plain backing
' field, so the same object can also serve as a history row.
Imports Lorvinix.DBProxy.DBArmor
Imports DalnoLix.Entity

''' <summary>
''' Inherits the history row type so that config items can be passed straight to saveHistory as
''' history rows.
''' </summary>
<DBTable("TM_Tank_ShellTemperature")>
Public Class ETConfigShellTemperature

    Inherits ETShellTemperatureValue

    ''' <summary>
    ''' Besides being a field, fIndex is marked DBOrder, which no other property here carries.
    ''' </summary>
    Private _fIndex As Integer
    ''' <summary>
    ''' 主键
    ''' </summary>
    ''' <returns></returns>
    <DBFieldAttribute(), DBOrder>
    Public Property fIndex() As Integer
        Get
            Return _fIndex
        End Get
        Set(ByVal Value As Integer)
            ' The notification fires only when the value actually changes, whereas fTag, fDesc and
            ' fHeight notify on every assignment, even an unchanged one.
            If Me._fIndex <> Value Then
                Me._fIndex = Value
                Me.sendPropertyChanged("fIndex")
            End If
        End Set
    End Property

    ''' <summary>
    ''' In this table fObjGID is unique and backs the "byTank" condition rather than being a key
    ''' column. Because the property is overridden, its value lives in this class's own backing
    ''' field.
    ''' </summary>
    Private _fObjGID As Guid
    ''' <summary>
    ''' 网关器件ID
    ''' </summary>
    ''' <returns></returns>
    <DBField(), DBUnique(), DBCondition("byTank")>
    Public Overrides Property fObjGID() As Guid
        Get
            Return _fObjGID
        End Get
        Set(ByVal Value As Guid)
            If _fObjGID <> Value Then
                Me._fObjGID = Value
                Me.sendPropertyChanged("fObjGID")
            End If
        End Set
    End Property

    ''' <summary>
    ''' The override makes fTag unique and usable as the "fTag" condition. The base version is a
    ''' plain field.
    ''' </summary>
    Private _fTag As String
    ''' <summary>
    ''' 位号(罐号)
    ''' </summary>
    ''' <returns></returns>
    <DBField(), DBUnique(), DBCondition("fTag")>
    Public Overrides Property fTag As String
        Get
            Return _fTag
        End Get
        Set(ByVal Value As String)
            ' The setter stores the value and notifies with no equality check, so setting the same
            ' tag twice raises two notifications.
            Me._fTag = Value
            Me.sendPropertyChanged("fTag")
        End Set
    End Property

    Private _fDesc As String
    ''' <summary>
    '''   描述
    ''' </summary>
    ''' <returns></returns>
    <DBField()>
    Public Property fDesc() As String
        Get
            Return _fDesc
        End Get
        Set(ByVal Value As String)
            Me._fDesc = Value
            Me.sendPropertyChanged("fDesc")
        End Set
    End Property

    ''' <summary>
    ''' The setters of fMount, fTankShellLayer, fAngle, fRadius, fDisable and fUpdateTime raise no
    ''' property-change notification, so listeners see no change to these values.
    ''' </summary>
    Private _fMount As EMTankMount
    ''' <summary>
    ''' 安装位置
    ''' </summary>
    ''' <returns></returns>
    <DBField()>
    Public Property fMount() As EMTankMount
        Get
            Return _fMount
        End Get
        Set(ByVal Value As EMTankMount)
            Me._fMount = Value
        End Set
    End Property

    Private _fTankShellLayer As EMTankShellLayer
    ''' <summary>
    ''' 分层
    ''' </summary>
    ''' <returns></returns>
    <DBField>
    Public Property fTankShellLayer As EMTankShellLayer
        Get
            Return _fTankShellLayer
        End Get
        Set(ByVal Value As EMTankShellLayer)
            Me._fTankShellLayer = Value
        End Set
    End Property

    Private _fAngle As Nullable(Of Double)
    ''' <summary>
    ''' 角度
    ''' </summary>
    ''' <returns></returns>
    <DBField()>
    Public Property fAngle() As Nullable(Of Double)
        Get
            Return _fAngle
        End Get
        Set(ByVal Value As Nullable(Of Double))
            Me._fAngle = Value
        End Set
    End Property

    ''' <summary>
    ''' fHeight is the only one of the geometry values whose setter notifies.
    ''' </summary>
    Private _fHeight As Nullable(Of Double)
    ''' <summary>
    ''' 高度
    ''' </summary>
    ''' <returns></returns>
    <DBField()>
    Public Property fHeight() As Nullable(Of Double)
        Get
            Return _fHeight
        End Get
        Set(ByVal Value As Nullable(Of Double))
            Me._fHeight = Value
            Me.sendPropertyChanged("fHeight")
        End Set
    End Property

    Private _fRadius As Nullable(Of Double)
    ''' <summary>
    ''' 半径
    ''' </summary>
    ''' <returns></returns>
    <DBField()>
    Public Property fRadius() As Nullable(Of Double)
        Get
            Return _fRadius
        End Get
        Set(ByVal Value As Nullable(Of Double))
            Me._fRadius = Value
        End Set
    End Property

    Private _fDisable As Boolean
    ''' <summary>
    ''' 状态: True-禁用, Fase-启用
    ''' </summary>
    ''' <returns></returns>
    <DBField()>
    Public Property fDisable As Boolean
        Get
            Return _fDisable
        End Get
        Set(ByVal Value As Boolean)
            Me._fDisable = Value
        End Set
    End Property

    ''' <summary>
    ''' fUpdateTime sits in the "onlyValue" update subset, the same one as the inherited
    ''' fTemperature, so an update limited to that subset covers both.
    ''' </summary>
    Private _fUpdateTime As Nullable(Of Date)
    ''' <summary>
    ''' 更新时间
    ''' </summary>
    ''' <returns></returns>
    <DBUpdateSubset("onlyValue")> <DBField>
    Public Property fUpdateTime As Nullable(Of Date)
        Get
            Return _fUpdateTime
        End Get
        Set(ByVal Value As Nullable(Of Date))
            Me._fUpdateTime = Value
        End Set
    End Property

#Region "不存数据库, 所做的赋值"

    ''' <summary>
    ''' This override declares no DB attributes, unlike the base fSaveTime with its key and
    ''' "clearHistory" condition. It is grouped in the region for values that are assigned but not
    ''' stored.
    ''' </summary>
    Private _fSaveTime As DateTime
    ''' <summary>
    ''' saveHistory sets this just before the object is inserted as a history row.
    ''' </summary>
    Public Overrides Property fSaveTime As DateTime
        Get
            Return _fSaveTime
        End Get
        Set(value As DateTime)
            _fSaveTime = value
        End Set
    End Property

#End Region


End Class
