' Declares two database-mapped entities that notify listeners through the base class's
' sendPropertyChanging and sendPropertyChanged calls. TankStillMonitorConfig holds one row per
' tank and data field pair for still-level checks, together with a display text and a wave value.
' TM_GaugeAccessRecordset records one gauge access, linking a tank, a gauge, a command, begin and
' end times, a user and a result. Every setter calls sendPropertyChanging before it stores the
' value and sendPropertyChanged with the property name afterwards. Only the recordset's setters
' return early when the value is unchanged.
Imports Lorvinix.DBProxy.DBArmor

''' <summary>
''' 静液位监控的检查数据列
''' </summary>
<DBTable("TM_Config_TankStillMonitor", True, "")> _
Public Class TankStillMonitorConfig
    Inherits EntityNotifyableBase


    Private _fTankGID As Guid
    ''' <summary>
    ''' fTankGID and fDataField together form the key, so one tank can have several rows as long as
    ''' each row names a different data field.
    ''' </summary>
    <DBField(), DBKey(), DBCondition("fTankGID")> _
    Public Overridable Property fTankGID() As Guid
        Get
            Return _fTankGID
        End Get
        Set(ByVal value As Guid)
            ' No equality check comes before the notifications in this class, so assigning the
            ' same value still raises both the changing and the changed notification.
            sendPropertyChanging()
            _fTankGID = value
            sendPropertyChanged("fTankGID")
        End Set
    End Property

    Private _DataField As String
    <DBField(), DBKey()> _
    Public Overridable Property fDataField() As String
        Get
            Return _DataField
        End Get
        Set(ByVal value As String)
            sendPropertyChanging()
            _DataField = value
            ' The notified name is the property name fDataField, not the backing field name
            ' _DataField, and listeners keyed by property name depend on this exact string.
            sendPropertyChanged("fDataField")
        End Set
    End Property

    Private _DataFieldTExt As String
    <DBField()> _
    Public Overridable Property fDataFieldText() As String
        Get
            Return _DataFieldTExt
        End Get
        Set(ByVal value As String)
            sendPropertyChanging()
            _DataFieldTExt = value
            sendPropertyChanged("fDataFieldText")
        End Set
    End Property

    ''' <summary>
    ''' No range check is applied, so negative, zero or NaN values are stored and notified like any
    ''' other value.
    ''' </summary>
    Private _WaveValue As Double
    <DBField()> _
    Public Overridable Property fWaveValue() As Double
        Get
            Return _WaveValue
        End Get
        Set(ByVal value As Double)
            sendPropertyChanging()
            _WaveValue = value
            sendPropertyChanged("fWaveValue")
        End Set
    End Property

End Class

<DBTable("TM_GaugeAccessRecordset", False, "")> _
Public Class TM_GaugeAccessRecordset
    Inherits EntityNotifyableBase


    Private _fGID As Guid
    ''' <summary>
    ''' fGID is the only key of this table, while fTankGID, fGaugeGID and fBeginTime carry DBIndex
    ''' instead of being part of the key.
    ''' </summary>
    <DBField(), DBKey()> _
    Public Property fGID() As Guid
        Get
            Return _fGID
        End Get
        Set(ByVal value As Guid)
            ' Returning early for an equal value suppresses both notifications, so setting fGID to
            ' the value it already holds raises nothing.
            If _fGID = value Then
                Exit Property
            End If
            sendPropertyChanging()
            _fGID = value
            sendPropertyChanged("fGID")
        End Set
    End Property

    Private _fType As EnumGaugeAccessType
    <DBField()> _
    Public Property fType() As EnumGaugeAccessType
        Get
            Return _fType
        End Get
        Set(ByVal value As EnumGaugeAccessType)
            If _fType = value Then
                Exit Property
            End If
            sendPropertyChanging()
            _fType = value
            sendPropertyChanged("fType")
        End Set
    End Property
    Private _fCommand As String
    <DBField()> _
    Public Property fCommand() As String
        Get
            Return _fCommand
        End Get
        Set(ByVal value As String)
            ' The shared String.Equals compares ordinally and accepts Nothing on either side:
            ' Nothing equals Nothing, but Nothing and an empty string differ, so switching between
            ' them still notifies.
            If String.Equals(_fCommand, value) Then
                Exit Property
            End If
            sendPropertyChanging()
            _fCommand = value
            sendPropertyChanged("fCommand")
        End Set
    End Property

    Private _fTankGID As Guid
    <DBField(), DBIndex()> _
    Public Property fTankGID() As Guid
        Get
            Return _fTankGID
        End Get
        Set(ByVal value As Guid)
            If _fTankGID = value Then
                Exit Property
            End If
            sendPropertyChanging()
            _fTankGID = value
            sendPropertyChanged("fTankGID")
        End Set
    End Property
    Private _fGaugeGID As Guid
    <DBField(), DBIndex()> _
    Public Property fGaugeGID() As Guid
        Get
            Return _fGaugeGID
        End Get
        Set(ByVal value As Guid)
            If _fGaugeGID = value Then
                Exit Property
            End If
            sendPropertyChanging()
            _fGaugeGID = value
            sendPropertyChanged("fGaugeGID")
        End Set
    End Property
    Private _fBeginTime As Date
    <DBField(), DBIndex()> _
    Public Property fBeginTime() As Date
        Get
            Return _fBeginTime
        End Get
        Set(ByVal value As Date)
            ' Date equality compares ticks and ignores DateTimeKind, so a new value that differs
            ' only in its Kind raises no notification.
            If _fBeginTime = value Then
                Exit Property
            End If
            sendPropertyChanging()
            _fBeginTime = value
            sendPropertyChanged("fBeginTime")
        End Set
    End Property
    Private _fEndTime As Date
    <DBField()> _
    Public Property fEndTime() As Date
        Get
            Return _fEndTime
        End Get
        Set(ByVal value As Date)
            ' No ordering against fBeginTime is enforced, and an end time earlier than the begin
            ' time is stored as given.
            If _fEndTime = value Then
                Exit Property
            End If
            sendPropertyChanging()
            _fEndTime = value
            sendPropertyChanged("fEndTime")
        End Set
    End Property
    Private _fUser As String
    <DBField()> _
    Public Property fUser() As String
        Get
            Return _fUser
        End Get
        Set(ByVal value As String)
            If String.Equals(_fUser, value) Then
                Exit Property
            End If
            sendPropertyChanging()
            _fUser = value
            sendPropertyChanged("fUser")
        End Set
    End Property
    Private _fHandAccess As Boolean
    <DBField()> _
    Public Property fHandAccess() As Boolean
        Get
            Return _fHandAccess
        End Get
        Set(ByVal value As Boolean)
            If _fHandAccess = value Then
                Exit Property
            End If
            sendPropertyChanging()
            _fHandAccess = value
            sendPropertyChanged("fHandAccess")
        End Set
    End Property
    Private _fRemark As String
    <DBField()> _
    Public Property fRemark() As String
        Get
            Return _fRemark
        End Get
        Set(ByVal value As String)
            If String.Equals(_fRemark, value) Then
                Exit Property
            End If
            sendPropertyChanging()
            _fRemark = value
            sendPropertyChanged("fRemark")
        End Set
    End Property
    Private _fResult As String
    <DBField()> _
    Public Property fResult() As String
        Get
            Return _fResult
        End Get
        Set(ByVal value As String)
            If String.Equals(_fResult, value) Then
                Exit Property
            End If
            sendPropertyChanging()
            _fResult = value
            sendPropertyChanged("fResult")
        End Set
    End Property
    Private _fHistoryGID As Guid?
    <DBField()> _
    Public Property fHistoryGID() As Guid?
        Get
            Return _fHistoryGID
        End Get
        Set(ByVal value As Guid?)
            ' Nullable Equals works even when the field has no value: Nothing against Nothing
            ' exits early, while Nothing against any Guid counts as a change.
            If _fHistoryGID.Equals(value) Then
                Exit Property
            End If
            sendPropertyChanging()
            _fHistoryGID = value
            sendPropertyChanged("fHistoryGID")
        End Set
    End Property

End Class
