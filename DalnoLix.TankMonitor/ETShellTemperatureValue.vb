' Maps one shell-temperature history reading to the history table. The save time, the GID and the
' object GID together form the key. Some setters raise change notifications and others do not.
Imports Lorvinix.DBProxy.DBArmor
Imports DalnoLix.Entity

<DBTable("TM_Tank_ShellTemperature_History")>
Public Class ETShellTemperatureValue
    Inherits EntityNotifyableBase

    ''' <summary>
    ''' 采集时间, 组成主键
    ''' </summary>
    ''' <returns></returns>
    <DBFieldAttribute, DBKeyAttribute(), DBCondition("clearHistory", Lorvinix.DBProxy.CompareType.SmallAndEqual)>
    Public Overridable Property fSaveTime() As DateTime

    ''' <summary>
    ''' 网关ID
    ''' </summary>
    ''' <returns></returns>
    <DBField(), DBKeyAttribute()>
    Public Overloads Property fShellTemGID() As Guid
        Get
            ' The GID is stored in the base class's mGID field, not in a field of its own.
            Return MyBase.mGID
        End Get
        Set(ByVal Value As Guid)
            MyBase.mGID = Value
        End Set
    End Property


    Private _fObjGID As Guid
    ''' <summary>
    ''' 网关器件ID
    ''' </summary>
    ''' <returns></returns>
    <DBField(), DBKeyAttribute()>
    Public Overridable Property fObjGID() As Guid
        Get
            Return _fObjGID
        End Get
        Set(ByVal Value As Guid)
            ' Notification fires only when the value actually changes.
            If _fObjGID <> Value Then
                Me._fObjGID = Value
                Me.sendPropertyChanged("fObjGID")
            End If
        End Set
    End Property

    Private _fTag As String
    ''' <summary>
    ''' 位号(罐号)
    ''' </summary>
    ''' <returns></returns>
    <DBField()>
    Public Overridable Property fTag As String
        Get
            Return _fTag
        End Get
        Set(ByVal Value As String)
            Me._fTag = Value
            ' Unlike fObjGID, this setter raises a notification even when the value is unchanged.
            Me.sendPropertyChanged("fTag")
        End Set
    End Property

    ''' <summary>
    ''' A null value means the reading has no temperature.
    ''' </summary>
    Private _fTemperature As Nullable(Of Double)
    ''' <summary>
    ''' 温度
    ''' </summary>
    ''' <returns></returns>
    <DBField(), DBUpdateSubset("onlyValue")>
    Public Property fTemperature As Nullable(Of Double)
        Get
            Return _fTemperature
        End Get
        Set(ByVal Value As Nullable(Of Double))
            ' No change notification is raised. The "onlyValue" subset can update this field
            ' alone.
            Me._fTemperature = Value
        End Set
    End Property

End Class
