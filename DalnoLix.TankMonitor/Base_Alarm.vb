' Base_Alarm is one alarm configuration row, mapped to the Alarm_Config table by the DBTable and
' DBField attributes and keyed on fGID. Each hand-written property compares the incoming value
' with its backing field. Only when they differ does it call sendPropertyChanging, store the value
' and then call sendPropertyChanged with the property name, both inherited from
' EntityFixedNameExtendAbleBase(Of Base_Alert_Extend). The attribute-only auto-properties are also
' persisted, but setting them raises no notification. The properties without DBField derive from
' or sit beside the stored columns and are not saved with the row.
Imports Lorvinix.DBProxy.DBArmor
Imports DalnoLix.ShareModuleV201
Imports Lorvinix.DBProxy
Imports System.ComponentModel
Imports DalnoLix.Entity
Imports DalnoLix.HostSide
Imports DalnoLix.BaseSide
Imports Lorvinix.Driver.OPC
Imports Newtonsoft.Json
Imports DalnoLix.ShareModule

''' <summary>
''' Every DBField property becomes a column of Alarm_Config; the numeric DBField arguments appear
''' only on String properties.
''' </summary>
<DBTable("Alarm_Config")>
Public Class Base_Alarm
    Inherits EntityFixedNameExtendAbleBase(Of Base_Alert_Extend)

    Private _fAlertSystem As Integer

    Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)

    <DBField>
    <DBKey>
    Public Property fGID() As Guid
        Get
            ' mGID is not declared here; the key lives in inherited state, so anything else in the
            ' base that writes mGID bypasses this setter's notifications.
            Return mGID
        End Get

        Set
            ' The inequality guard means reassigning the current value raises neither
            ' notification. sendPropertyChanging runs before the store, so a changing-handler
            ' still reads the old key.
            If mGID <> Value Then
                sendPropertyChanging()
                mGID = Value
                sendPropertyChanged("fGID")
            End If
        End Set
    End Property


    Private _fObjGID As Guid
    <DBField>
    Public Property fObjGID() As Guid
        Get
            Return _fObjGID
        End Get

        Set
            If _fObjGID <> Value Then
                sendPropertyChanging()
                _fObjGID = Value
                sendPropertyChanged("fObjGID")
            End If
        End Set
    End Property

    Private _fAlertEntity As String
    <DBField(50)>
    Public Property fAlertEntity() As String
        Get
            Return _fAlertEntity
        End Get

        Set
            ' The shared String.Equals tolerates Nothing on either side: Nothing to Nothing counts
            ' as equal and stays silent, while Nothing to "" counts as a change and notifies.
            If String.Equals(_fAlertEntity, Value) = False Then
                sendPropertyChanging()
                _fAlertEntity = Value
                sendPropertyChanged("fAlertEntity")
            End If
        End Set
    End Property


    Private _fAlertType As DalnoLix.Contracts.Base.EnumAlertType
    <DBField()>
    Public Property fAlertType() As DalnoLix.Contracts.Base.EnumAlertType
        Get
            Return _fAlertType
        End Get

        Set
            If _fAlertType <> Value Then
                sendPropertyChanging()
                _fAlertType = Value
                sendPropertyChanged("fAlertType")
            End If
        End Set
    End Property


    ''' <summary>
    ''' This and the other auto-properties with DBField are stored like the rest, but they bypass
    ''' sendPropertyChanging and sendPropertyChanged, so setting only these fields produces no
    ''' property-change events.
    ''' </summary>
    <DBField()>
    <DisplayName("允许临时调整报警值")>
    Public Property enableTempChangeAlertValue As Boolean = False


    ''' <summary>
    ''' This is nullable, so the column can hold no value at all rather than a forced 0.
    ''' </summary>
    <DBField()>
    <DisplayName("临时调整的报警值")>
    Public Property tempAlertValue As Double?

    <DBField()>
    <DisplayName("允许手工清除临时报警值")>
    Public Property enableClearTempAlertValue As Boolean = False


    ''' <summary>
    ''' Browsable(False) hides this flag from property grids only; it still has DBField and is
    ''' persisted.
    ''' </summary>
    <DBField()>
    <DisplayName("是否在临时模式")>
    <Browsable(False)>
    Public Property inTempAlert As Boolean


    <DBField()>
    <DisplayName("允许动态浮动报警值")>
    Public Property enableDynamicChangeAlertValue As Boolean = False

    <DBField()>
    <DisplayName("禁止操作员关闭声音")>
    Public Property disableOperatorCloseSound As Boolean = False


    <DBField>
    Public Property fChangeAlertBaseValue As Double?

    ''' <summary>
    ''' This has no DBField, so it is not a column; it is just fAlertType read through a second
    ''' name.
    ''' </summary>
    Public ReadOnly Property mAlertTypeEnum As DalnoLix.Contracts.Base.EnumAlertType
        Get
            Return fAlertType
        End Get
    End Property

    ''' <summary>
    ''' The text is recomputed from fAlertType by EnumProvider.getTankAlertTypeText on every read
    ''' and is never stored, so it follows fAlertType immediately.
    ''' </summary>
    Public ReadOnly Property mAlertTypeText As String
        Get
            Return DalnoLix.Entity.EnumProvider.getTankAlertTypeText(mAlertTypeEnum)
        End Get
    End Property

    Private _fAlertSubject As String
    <DBField(100)>
    Public Property fAlertSubject() As String
        Get
            Return _fAlertSubject
        End Get

        Set
            If String.Equals(_fAlertSubject, Value) = False Then
                sendPropertyChanging()
                _fAlertSubject = Value
                sendPropertyChanged("fAlertSubject")
            End If
        End Set
    End Property

    Private _fAlertContent As String
    <DBField(250)>
    Public Property fAlertContent() As String
        Get
            Return _fAlertContent
        End Get

        Set
            If String.Equals(_fAlertContent, Value) = False Then
                sendPropertyChanging()
                _fAlertContent = Value
                sendPropertyChanged("fAlertContent")
            End If
        End Set
    End Property

    ''' <summary>
    ''' The comparison uses Double &lt;&gt;, and NaN &lt;&gt; NaN is True, so assigning NaN over NaN
    ''' raises both notifications every time.
    ''' </summary>
    Private _fAlertValue As Double
    <DBField()>
    Public Property fAlertValue() As Double
        Get
            Return _fAlertValue
        End Get

        Set
            If _fAlertValue <> Value Then
                sendPropertyChanging()
                _fAlertValue = Value
                sendPropertyChanged("fAlertValue")
            End If
        End Set
    End Property

    ''' <summary>
    ''' This sits beside the fixed fAlertValue as a separate nullable column, explicitly marked with
    ''' mAllowNull:=True.
    ''' </summary>
    <DBField(mAllowNull:=True)>
    <DisplayName("动态报警值")>
    Public Property dynamicAlertValue As Double?


    Private _fAlertValueWave As Double
    <DBField()>
    Public Property fAlertValueWave() As Double
        Get
            Return _fAlertValueWave
        End Get
        Set
            If _fAlertValueWave <> Value Then
                sendPropertyChanging()
                _fAlertValueWave = Value
                sendPropertyChanged("fAlertValueWave")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Neither wave time has DBField, so both live only in memory and are lost when the row is
    ''' reloaded. The second is a public field rather than a property, so descriptor-based data
    ''' binding and property grids do not see it.
    ''' </summary>
    Public Property mWaveBeginTime As Date?
    Public mAutoCompelteWaveBeginTime As Date?


    Private _fAlertRepeat As Boolean
    <DBField()>
    Public Property fAlertRepeat() As Boolean
        Get
            Return _fAlertRepeat
        End Get
        Set
            If _fAlertRepeat <> Value Then
                sendPropertyChanging()
                _fAlertRepeat = Value
                sendPropertyChanged("fAlertRepeat")
            End If
        End Set
    End Property

    Private _fAlertUser As String
    <DBField(50)>
    Public Property fAlertUser() As String
        Get
            Return _fAlertUser
        End Get

        Set
            If String.Equals(_fAlertUser, Value) = False Then
                sendPropertyChanging()
                _fAlertUser = Value
                sendPropertyChanged("fAlertUser")
            End If
        End Set
    End Property

    Private _fSoundFile As String
    <DBField(200)>
    Public Property fSoundFile() As String
        Get
            Return _fSoundFile
        End Get

        Set
            If String.Equals(_fSoundFile, Value) = False Then
                sendPropertyChanging()
                _fSoundFile = Value
                sendPropertyChanged("fSoundFile")
            End If
        End Set
    End Property

    Private _fSoundPlayRepeat As Integer
    <DBField()>
    Public Property fSoundPlayRepeat() As Integer
        Get
            Return _fSoundPlayRepeat
        End Get
        Set
            If _fSoundPlayRepeat <> Value Then
                sendPropertyChanging()
                _fSoundPlayRepeat = Value
                sendPropertyChanged("fSoundPlayRepeat")
            End If
        End Set
    End Property


    ''' <summary>
    ''' _fAutoEnd is initialised to True, so a new instance starts with fAutoEnd True, while the
    ''' other Boolean backing fields start False.
    ''' </summary>
    Private _fAutoEnd As Boolean = True
    <DBField()>
    Public Property fAutoEnd() As Boolean
        Get
            Return _fAutoEnd
        End Get

        Set
            If _fAutoEnd <> Value Then
                sendPropertyChanging()
                _fAutoEnd = Value
                sendPropertyChanged("fAutoEnd")
            End If
        End Set
    End Property


    Private _fMachineGID As Guid
    Private _fRemark As String
    <DBField(250)>
    Public Property fRemark() As String
        Get
            Return _fRemark
        End Get

        Set
            If String.Equals(_fRemark, Value) = False Then
                sendPropertyChanging()
                _fRemark = Value
                sendPropertyChanged("fRemark")
            End If
        End Set
    End Property

    Private _fCreator As String
    <DBField(50)>
    Public Property fCreator() As String
        Get
            Return _fCreator
        End Get

        Set
            If String.Equals(_fCreator, Value) = False Then
                sendPropertyChanging()
                _fCreator = Value
                sendPropertyChanged("fCreator")
            End If
        End Set
    End Property

    Private _fCreatTime As Date
    <DBField()>
    Public Property fCreatTime() As Date
        Get
            Return _fCreatTime
        End Get

        Set
            ' DateTime inequality compares ticks only, so assigning the same instant with a
            ' different Kind is treated as no change.
            If _fCreatTime <> Value Then
                sendPropertyChanging()
                _fCreatTime = Value
                sendPropertyChanged("fCreatTime")
            End If
        End Set
    End Property

    Private _fUpdator As String
    <DBField(50)>
    Public Property fUpdator() As String
        Get
            Return _fUpdator
        End Get
        Set
            If String.Equals(_fUpdator, Value) = False Then
                sendPropertyChanging()
                _fUpdator = Value
                sendPropertyChanged("fUpdator")
            End If
        End Set
    End Property

    Private _fUpdateTime As Date
    <DBField()>
    Public Property fUpdateTime() As Date
        Get
            Return _fUpdateTime
        End Get

        Set
            If _fUpdateTime <> Value Then
                sendPropertyChanging()
                _fUpdateTime = Value
                sendPropertyChanged("fUpdateTime")
            End If
        End Set
    End Property

    ''' <summary>
    ''' _fEnabled starts False, so a freshly constructed configuration has fEnabled False until it
    ''' is set or loaded.
    ''' </summary>
    Private _fEnabled As Boolean
    <DBField()>
    Public Property fEnabled() As Boolean
        Get
            Return _fEnabled
        End Get
        Set
            If _fEnabled <> Value Then
                sendPropertyChanging()
                _fEnabled = Value
                sendPropertyChanged("fEnabled")
            End If
        End Set
    End Property

End Class
