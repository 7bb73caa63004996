' Base_Alarm is a database entity for the "Alarm_Config" table that describes one alarm
' configuration: which object and entity it watches, its threshold and wave values, its sound and
' its audit fields. It serves two contracts at once. The type and field-definition members keep a
' single V1 value, and private explicit implementations convert it for the older IETAlarmConfig
' interface, so both views always read the same state. Properties backed by private fields raise a
' changing notification before assignment and a changed notification with the property name after,
' but only when the value really differs. Auto-properties raise no notifications.
' Base_Alert_Extend supplies the extended data type, serialized to JSON on an opt-in basis.
Imports DalnoLix.Contracts.Base
Imports DalnoLix.Contracts.Base.V1
Imports Lorvinix.ShareModule

''' <summary>
''' 基本类型的报警定义
''' </summary>
<Lorvinix.DBProxy.DBArmor.DBTable("Alarm_Config")>
Public Class Base_Alarm
    Inherits Lorvinix.DBProxy.DBArmor.EntityFixedNameExtendAbleBase(Of Base_Alert_Extend)
    Implements IETAlarmConfig, IETAlarmConfigV1

    ''' <summary>
    ''' Backing fields for the notifying properties below. Each setter compares the incoming value
    ''' with its field before raising any event, so these hold the last accepted value.
    ''' </summary>
    Private _fAlertSystem As Integer
    Private _fObjGID As Guid
    Private _fAlertEntity As String
    Private _fAlertType As EnumAlertTypeV1
    Private _fAlertSubject As String
    Private _fAlertContent As String
    Private _fAlertValue As Double
    Private _fAlertValueWave As Double
    Private _fAlertRepeat As Boolean
    Private _fAlertUser As String
    Private _fSoundFile As String
    Private _fSoundPlayRepeat As Integer
    Private _fAutoEnd As Boolean
    Private _fMachineGID As Guid
    Private _fRemark As String
    Private _fCreator As String
    Private _fCreatTime As DateTime
    Private _fUpdator As String
    Private _fUpdateTime As DateTime
    Private _fEnabled As Boolean

    ''' <summary>
    ''' One args object shared by every instance, with an empty property name instead of a specific
    ''' member.
    ''' </summary>
    Private Shared emptyChangingEventArgs As New System.ComponentModel.PropertyChangingEventArgs(String.Empty)

    ''' <summary>
    ''' fAutoEnd is set through its backing field, not the property, so a new object starts with it
    ''' True and raises no change notification. The four flags are set to False explicitly, even
    ''' though a Boolean already defaults to False.
    ''' </summary>
    Public Sub New()
        _fAutoEnd = True

        enableTempChangeAlertValue = False
        enableClearTempAlertValue = False
        enableDynamicChangeAlertValue = False
        disableOperatorCloseSound = False
    End Sub


    ''' <summary>
    ''' 报警配置标识
    ''' </summary>
    <Lorvinix.DBProxy.DBArmor.DBField, Lorvinix.DBProxy.DBArmor.DBKey>
    Public Overloads Property fGID As Guid Implements IETAlarmConfig.fGID
        Get
            ' The key has no private field of its own; it reads and writes the inherited mGID, and
            ' Overloads hides the base member of the same name.
            Return mGID
        End Get
        Set(value As Guid)
            ' Guid comparison is by value. Assigning the same key again raises neither
            ' notification.
            If mGID <> value Then
                sendPropertyChanging()
                mGID = value
                sendPropertyChanged("fGID")
            End If
        End Set
    End Property

    ''' <summary>
    ''' 实体类型对象的GID
    ''' </summary>
    <Lorvinix.DBProxy.DBArmor.DBField>
    Public Property fObjGID As Guid Implements IETAlarmConfig.fObjGID
        Get
            Return _fObjGID
        End Get
        Set(value As Guid)
            If _fObjGID <> value Then
                sendPropertyChanging()
                _fObjGID = value
                sendPropertyChanged("fObjGID")
            End If
        End Set
    End Property

    ''' <summary>
    ''' 设定报警的实体类型
    ''' </summary>
    <Lorvinix.DBProxy.DBArmor.DBField(50)>
    Public Property fAlertEntity As String Implements IETAlarmConfig.fAlertEntity
        Get
            Return _fAlertEntity
        End Get
        Set(value As String)
            ' The shared String.Equals accepts Nothing on either side and compares ordinally with
            ' case. Nothing to Nothing raises no events, but Nothing to an empty string counts as
            ' a change and raises both.
            If Not String.Equals(_fAlertEntity, value) Then
                sendPropertyChanging()
                _fAlertEntity = value
                sendPropertyChanged("fAlertEntity")
            End If
        End Set
    End Property

    ''' <summary>
    ''' The older interface sees the type only through this private member. Writes go through the
    ''' public fAlertType setter, so notifications still fire. For example, a caller holding
    ''' IETAlarmConfig sets a type: it is converted with toEnumAlertTypeV1 and then compared with
    ''' _fAlertType, and only if it differs are the changing notification and the "fAlertType"
    ''' changed notification raised.
    ''' </summary>
    Private Property IETAlarmConfig_fAlertType As EnumAlertType Implements IETAlarmConfig.fAlertType
        Get
            Return AdapterAlertEnum.toEnumAlertType(fAlertType)
        End Get
        Set(value As EnumAlertType)
            fAlertType = AdapterAlertEnum.toEnumAlertTypeV1(value)
        End Set
    End Property

    ''' <summary>
    ''' The V1 enum is the one stored form of the type; every other type member is derived from it.
    ''' </summary>
    <Lorvinix.DBProxy.DBArmor.DBField>
    Public Property fAlertType As EnumAlertTypeV1 Implements IETAlarmConfigV1.fAlertType
        Get
            Return _fAlertType
        End Get
        Set(value As EnumAlertTypeV1)
            ' Enum values compare by their underlying number, so two members that share a value
            ' count as no change.
            If _fAlertType <> value Then
                sendPropertyChanging()
                _fAlertType = value
                sendPropertyChanged("fAlertType")
            End If
        End Set
    End Property

    ''' <summary>
    ''' 不常用的报警
    ''' </summary>
    <Lorvinix.DBProxy.DBArmor.DBField>
    Public Property enableTempChangeAlertValue As Boolean Implements IETAlarmConfig.enableTempChangeAlertValue

    ''' <summary>
    ''' 临时修改的报警值
    ''' </summary>
    <Lorvinix.DBProxy.DBArmor.DBField>
    Public Property tempAlertValue As Double? Implements IETAlarmConfig.tempAlertValue

    ''' <summary>
    ''' 允许清除临时报警值
    ''' </summary>
    <Lorvinix.DBProxy.DBArmor.DBField>
    Public Property enableClearTempAlertValue As Boolean Implements IETAlarmConfig.enableClearTempAlertValue

    ''' <summary>
    ''' 已经在临时报警中
    ''' </summary>
    <Lorvinix.DBProxy.DBArmor.DBField>
    Public Property inTempAlert As Boolean Implements IETAlarmConfig.inTempAlert

    ''' <summary>
    ''' 允许根据动态报警值改变报警值
    ''' </summary>
    Public Property enableDynamicChangeAlertValue As Boolean Implements IETAlarmConfig.enableDynamicChangeAlertValue

    ''' <summary>
    ''' 禁止操作员关闭报警声音
    ''' </summary>
    Public Property disableOperatorCloseSound As Boolean Implements IETAlarmConfig.disableOperatorCloseSound

    ''' <summary>
    ''' 更新报警值（在原报警值基础上进行增减）
    ''' </summary>
    <Lorvinix.DBProxy.DBArmor.DBField>
    Public Property fChangeAlertBaseValue As Double? Implements IETAlarmConfig.fChangeAlertBaseValue

    ''' <summary>
    ''' A read-only older-enum view, also computed from fAlertType on each read, so it can never
    ''' disagree with the stored value.
    ''' </summary>
    Private ReadOnly Property IETAlarmConfig_mAlertTypeEnum As EnumAlertType Implements IETAlarmConfig.mAlertTypeEnum
        Get
            Return AdapterAlertEnum.toEnumAlertType(fAlertType)
        End Get
    End Property

    Public ReadOnly Property mAlertTypeEnum As EnumAlertTypeV1 Implements IETAlarmConfigV1.mAlertTypeEnum
        Get
            Return fAlertType
        End Get
    End Property

    ''' <summary>
    ''' 根据语言进行的类型描述
    ''' </summary>
    Public ReadOnly Property mAlertTypeText As String Implements IETAlarmConfig.mAlertTypeText
        Get
            ' The text is looked up on every read from the V1 type through the shared EnumHelper,
            ' so it follows the current type without being cached.
            Return EnumHelper.getLanguageDescription(mAlertTypeEnum, "")
        End Get
    End Property

    ''' <summary>
    ''' 报警条目
    ''' </summary>
    <Lorvinix.DBProxy.DBArmor.DBField(100)>
    Public Property fAlertSubject As String Implements IETAlarmConfig.fAlertSubject
        Get
            Return _fAlertSubject
        End Get
        Set(value As String)
            If Not String.Equals(_fAlertSubject, value) Then
                sendPropertyChanging()
                _fAlertSubject = value
                sendPropertyChanged("fAlertSubject")
            End If
        End Set
    End Property

    ''' <summary>
    ''' 报警内容
    ''' </summary>
    <Lorvinix.DBProxy.DBArmor.DBField(250)>
    Public Property fAlertContent As String Implements IETAlarmConfig.fAlertContent
        Get
            Return _fAlertContent
        End Get
        Set(value As String)
            If Not String.Equals(_fAlertContent, value) Then
                sendPropertyChanging()
                _fAlertContent = value
                sendPropertyChanged("fAlertContent")
            End If
        End Set
    End Property

    ''' <summary>
    ''' 报警阀值
    ''' </summary>
    <Lorvinix.DBProxy.DBArmor.DBField>
    Public Property fAlertValue As Double Implements IETAlarmConfig.fAlertValue
        Get
            Return _fAlertValue
        End Get
        Set(value As Double)
            ' Plain Double inequality: if NaN is assigned, every later assignment of NaN counts as
            ' a change, because NaN never equals itself.
            If _fAlertValue <> value Then
                sendPropertyChanging()
                _fAlertValue = value
                sendPropertyChanged("fAlertValue")
            End If
        End Set
    End Property

    ''' <summary>
    ''' 动态报警值
    ''' </summary>
    ''' <remarks>
    ''' 系统运行过程中自动计算的报警值
    ''' 此值可以随时改变
    ''' </remarks>
    Public Property dynamicAlertValue As Double? Implements IETAlarmConfig.dynamicAlertValue

    ''' <summary>
    ''' 用于波动区间的检测值
    ''' </summary>
    <Lorvinix.DBProxy.DBArmor.DBField>
    Public Property fAlertValueWave As Double Implements IETAlarmConfig.fAlertValueWave
        Get
            ' The same compare-then-notify pattern as fAlertValue, with the same Double comparison
            ' rules.
            Return _fAlertValueWave
        End Get
        Set(value As Double)
            If _fAlertValueWave <> value Then
                sendPropertyChanging()
                _fAlertValueWave = value
                sendPropertyChanged("fAlertValueWave")
            End If
        End Set
    End Property

    ''' <summary>
    ''' 波动报警开始时间
    ''' </summary>
    Public Property mWaveBeginTime As DateTime? Implements IETAlarmConfig.mWaveBeginTime

    ''' <summary>
    ''' 自动完成波动报警检查开始的时间
    ''' </summary>
    Public Property mAutoCompelteWaveBeginTime As DateTime? Implements IETAlarmConfig.mAutoCompelteWaveBeginTime

    ''' <summary>
    ''' 重复报警
    ''' </summary>
    <Lorvinix.DBProxy.DBArmor.DBField>
    Public Property fAlertRepeat As Boolean Implements IETAlarmConfig.fAlertRepeat
        Get
            Return _fAlertRepeat
        End Get
        Set(value As Boolean)
            ' Boolean setters notify only when the value flips, e.g. setting True twice raises
            ' events once.
            If _fAlertRepeat <> value Then
                sendPropertyChanging()
                _fAlertRepeat = value
                sendPropertyChanged("fAlertRepeat")
            End If
        End Set
    End Property

    ''' <summary>
    ''' 合法的用户列表
    ''' </summary>
    <Lorvinix.DBProxy.DBArmor.DBField(50)>
    Public Property fAlertUser As String Implements IETAlarmConfig.fAlertUser
        Get
            Return _fAlertUser
        End Get
        Set(value As String)
            If Not String.Equals(_fAlertUser, value) Then
                sendPropertyChanging()
                _fAlertUser = value
                sendPropertyChanged("fAlertUser")
            End If
        End Set
    End Property

    ''' <summary>
    ''' 报警时播放的声音文件，放空则缺省文件
    ''' </summary>
    <Lorvinix.DBProxy.DBArmor.DBField(200)>
    Public Property fSoundFile As String Implements IETAlarmConfig.fSoundFile
        Get
            Return _fSoundFile
        End Get
        Set(value As String)
            If Not String.Equals(_fSoundFile, value) Then
                sendPropertyChanging()
                _fSoundFile = value
                sendPropertyChanged("fSoundFile")
            End If
        End Set
    End Property

    ''' <summary>
    ''' 播放声音的循环次数
    ''' </summary>
    <Lorvinix.DBProxy.DBArmor.DBField>
    Public Property fSoundPlayRepeat As Integer Implements IETAlarmConfig.fSoundPlayRepeat
        Get
            Return _fSoundPlayRepeat
        End Get
        Set(value As Integer)
            ' Integer compare with no range check; zero or negative counts are stored and
            ' announced like any other value.
            If _fSoundPlayRepeat <> value Then
                sendPropertyChanging()
                _fSoundPlayRepeat = value
                sendPropertyChanged("fSoundPlayRepeat")
            End If
        End Set
    End Property

    ''' <summary>
    ''' 是否自动完成
    ''' </summary>
    <Lorvinix.DBProxy.DBArmor.DBField>
    Public Property fAutoEnd As Boolean Implements IETAlarmConfig.fAutoEnd
        Get
            Return _fAutoEnd
        End Get
        Set(value As Boolean)
            ' The constructor's default True only holds until this setter or a load assigns
            ' another value.
            If _fAutoEnd <> value Then
                sendPropertyChanging()
                _fAutoEnd = value
                sendPropertyChanged("fAutoEnd")
            End If
        End Set
    End Property

    <Lorvinix.DBProxy.DBArmor.DBField(250)>
    Public Property fRemark As String Implements IETAlarmConfig.fRemark
        Get
            Return _fRemark
        End Get
        Set(value As String)
            If Not String.Equals(_fRemark, value) Then
                sendPropertyChanging()
                _fRemark = value
                sendPropertyChanged("fRemark")
            End If
        End Set
    End Property

    ''' <summary>
    ''' 创建人员
    ''' </summary>
    <Lorvinix.DBProxy.DBArmor.DBField(50)>
    Public Property fCreator As String Implements IETAlarmConfig.fCreator
        Get
            Return _fCreator
        End Get
        Set(value As String)
            If Not String.Equals(_fCreator, value) Then
                sendPropertyChanging()
                _fCreator = value
                sendPropertyChanged("fCreator")
            End If
        End Set
    End Property

    ''' <summary>
    ''' 建立时间
    ''' </summary>
    <Lorvinix.DBProxy.DBArmor.DBField>
    Public Property fCreatTime As DateTime Implements IETAlarmConfig.fCreatTime
        Get
            Return _fCreatTime
        End Get
        Set(value As DateTime)
            ' DateTime equality compares ticks only, so two times with the same ticks but a
            ' different Kind count as no change and raise no event.
            If _fCreatTime <> value Then
                sendPropertyChanging()
                _fCreatTime = value
                sendPropertyChanged("fCreatTime")
            End If
        End Set
    End Property

    ''' <summary>
    ''' 更新人员
    ''' </summary>
    <Lorvinix.DBProxy.DBArmor.DBField(50)>
    Public Property fUpdator As String Implements IETAlarmConfig.fUpdator
        Get
            Return _fUpdator
        End Get
        Set(value As String)
            If Not String.Equals(_fUpdator, value) Then
                sendPropertyChanging()
                _fUpdator = value
                sendPropertyChanged("fUpdator")
            End If
        End Set
    End Property

    ''' <summary>
    ''' 更新时间
    ''' </summary>
    <Lorvinix.DBProxy.DBArmor.DBField>
    Public Property fUpdateTime As DateTime Implements IETAlarmConfig.fUpdateTime
        Get
            Return _fUpdateTime
        End Get
        Set(value As DateTime)
            ' The update time is never set automatically here; callers must assign it, and only a
            ' differing value notifies.
            If _fUpdateTime <> value Then
                sendPropertyChanging()
                _fUpdateTime = value
                sendPropertyChanged("fUpdateTime")
            End If
        End Set
    End Property

    ''' <summary>
    ''' 启用此报警
    ''' </summary>
    <Lorvinix.DBProxy.DBArmor.DBField>
    Public Property fEnabled As Boolean Implements IETAlarmConfig.fEnabled
        Get
            Return _fEnabled
        End Get
        Set(value As Boolean)
            If _fEnabled <> value Then
                sendPropertyChanging()
                _fEnabled = value
                sendPropertyChanged("fEnabled")
            End If
        End Set
    End Property

    ''' <summary>
    ''' 根据实体对象报警到处理类型，自动生成的实体标题
    ''' </summary>
    Public Property fAlertEntityTitle As String Implements IETAlarmConfig.fAlertEntityTitle

    ''' <summary>
    ''' The older interface's field definition maps onto the V1 auto-property. The setter uses
    ''' DirectCast, so a value that does not implement IAlertFieldDefindV1 throws
    ''' InvalidCastException, while Nothing passes through and clears it.
    ''' </summary>
    Private Property IETAlarmConfig_mAlertFieldDefind As IAlertFieldDefind Implements IETAlarmConfig.mAlertFieldDefind
        Get
            Return mAlertFieldDefind
        End Get
        Set(value As IAlertFieldDefind)
            mAlertFieldDefind = DirectCast(value, IAlertFieldDefindV1)
        End Set
    End Property

    ''' <summary>
    ''' An auto-property with no DBField attribute and no change notifications; both interface views
    ''' share this one stored value.
    ''' </summary>
    Public Property mAlertFieldDefind As IAlertFieldDefindV1 Implements IETAlarmConfigV1.mAlertFieldDefind

    ''' <summary>
    ''' Builds a one-line summary from the object GID, subject, threshold and content. Nothing
    ''' strings print as empty text, and the Double uses current-culture formatting, so a threshold
    ''' of 12.5 shows as "Alarm Value:12.5" or "Alarm Value:12,5" depending on culture.
    ''' </summary>
    Public Overrides Function ToString() As String Implements IETAlarmConfig.ToString
        Return $"ObjGID:{Me.fObjGID},Subject:{fAlertSubject},Alarm Value:{Me.fAlertValue},Content:{fAlertContent}"
    End Function

    ''' <summary>
    ''' Reads a field of the extended data by reflection, by the exact field name, not a property
    ''' name. It looks on the runtime type of mInnerExtend with NonPublic and Instance flags only,
    ''' so public fields and private fields declared in base types are not found.
    ''' </summary>
    Public Function getInnerExtendFieldValue(fieldName As String) As Object
        ' If mInnerExtend is Nothing, GetType throws NullReferenceException before any lookup.
        Dim field = mInnerExtend.GetType.GetField(fieldName, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        If field IsNot Nothing Then
            Return field.GetValue(Me.mInnerExtend)
        Else
            ' An unknown name returns Nothing, which callers cannot tell apart from a field that
            ' exists and holds Nothing.
            Return Nothing
        End If
    End Function

End Class


''' <summary>
''' Opt-in serialization means only members marked JsonProperty are written or read. mAlertCode is
''' included, and any member added without that attribute is skipped by Newtonsoft.Json. This class
''' is the extend type parameter of Base_Alarm's base class.
''' </summary>
<Newtonsoft.Json.JsonObject(Newtonsoft.Json.MemberSerialization.OptIn)>
Public Class Base_Alert_Extend
    Inherits Lorvinix.DBProxy.ExtendBase

    ''' <summary>
    ''' 报警标识（报警Code）
    ''' </summary>
    <Lorvinix.ShareModule.SRDisplayName(GetType(RSAlarm), "rsAlarmCode")>
    <Newtonsoft.Json.JsonProperty>
    Public Property mAlertCode As String


End Class
