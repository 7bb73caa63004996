' Maps part of a SQL Server database to .NET objects through LINQ to SQL. The data context is the
' entry point: it is built over a connection and exposes three entity tables for querying and for
' queuing inserts and deletes. TM_Data_TankTask2 maps each column of dbo.TM_Data_TankTask2 onto a
' property backed by a private field. Every setter announces a change before and after writing,
' and the context uses these notifications to know which entities need saving on SubmitChanges.
' The attribute mapping source reads the Table, Column and Database attributes in this file, so
' those attributes and the property types must stay in step with the real schema.
Imports System.ComponentModel
Imports System.Data.Linq
Imports System.Data.Linq.Mapping

''' <summary>
''' The Database attribute gives the attribute mapping a database name for this context; the
''' connection passed to a constructor decides which server is actually reached.
''' </summary>
<Database(Name:="yp_test")>
Public Class TM_Data_TankTask2DataContext
    Inherits DataContext

    ''' <summary>
    ''' One AttributeMappingSource is shared by every context instance, so the model built from the
    ''' attributes is cached and reused instead of being rebuilt for each new context.
    ''' </summary>
    Private Shared mappingSource As MappingSource = New AttributeMappingSource()

    ''' <summary>
    ''' Reads the connection string from application settings, so a default-constructed context uses
    ''' whatever database the configuration names.
    ''' </summary>
    Public Sub New()
        MyBase.New(My.MySettings.Default.yp_testConnectionString, mappingSource)
    End Sub

    ''' <summary>
    ''' Accepts a connection string, as the DataContext base allows, and pairs it with the shared
    ''' attribute mapping.
    ''' </summary>
    Public Sub New(ByVal connection As String)
        MyBase.New(connection, mappingSource)
    End Sub

    ''' <summary>
    ''' Wraps a connection the caller already owns; the context uses it rather than opening its own
    ''' from settings.
    ''' </summary>
    Public Sub New(ByVal connection As System.Data.IDbConnection)
        MyBase.New(connection, mappingSource)
    End Sub

    ''' <summary>
    ''' The mapping source parameter shadows the shared field, so a caller can substitute another
    ''' mapping, such as an XML one, for this instance only.
    ''' </summary>
    Public Sub New(ByVal connection As String, ByVal mappingSource As MappingSource)
        MyBase.New(connection, mappingSource)
    End Sub

    Public Sub New(ByVal connection As System.Data.IDbConnection, ByVal mappingSource As MappingSource)
        MyBase.New(connection, mappingSource)
    End Sub

    ''' <summary>
    ''' GetTable returns the context's table for the entity type; queries over it run only when
    ''' enumerated, and InsertOnSubmit or DeleteOnSubmit calls on it take effect at SubmitChanges.
    ''' </summary>
    Public ReadOnly Property TM_Data_TankTask2() As Table(Of Global.DalnoLix.TankMonitor.TM_Data_TankTask2)
        Get
            Return Me.GetTable(Of Global.DalnoLix.TankMonitor.TM_Data_TankTask2)()
        End Get
    End Property

    ''' <summary>
    ''' Same pattern as the property above, for the Data_TankTask_Snape entity type.
    ''' </summary>
    Public ReadOnly Property Data_TankTask_Snape() As Table(Of Global.DalnoLix.TankMonitor.Data_TankTask_Snape)
        Get
            Return Me.GetTable(Of Global.DalnoLix.TankMonitor.Data_TankTask_Snape)()
        End Get
    End Property

    ''' <summary>
    ''' Same pattern again, for TM_Data_TankTask_Remind2.
    ''' </summary>
    Public ReadOnly Property TM_Data_TankTask_Remind2() As Table(Of Global.DalnoLix.TankMonitor.TM_Data_TankTask_Remind2)
        Get
            Return Me.GetTable(Of Global.DalnoLix.TankMonitor.TM_Data_TankTask_Remind2)()
        End Get
    End Property
End Class

''' <summary>
''' Each instance is one row of dbo.TM_Data_TankTask2; the change events it raises let an attached
''' context track edits without keeping its own copy of every field.
''' </summary>
<Table(Name:="dbo.TM_Data_TankTask2")>
Public Class TM_Data_TankTask2
    Implements INotifyPropertyChanging, INotifyPropertyChanged

    ''' <summary>
    ''' A single args object with an empty property name is reused for every PropertyChanging event,
    ''' so no allocation happens per set and listeners are told only that something is about to
    ''' change, not what.
    ''' </summary>
    Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)

    ''' <summary>
    ''' Each Column attribute names one of these fields as Storage, so when rows are read LINQ to
    ''' SQL writes straight into the fields and bypasses the setters, which means no change events
    ''' fire during loading.
    ''' </summary>
    Private _fGID As Guid
    Private _fTankGID As Guid
    Private _fTankName As String
    Private _fTaskType As Integer
    Private _fBeginTime As Date
    Private _fAutoBegin As Boolean
    ''' <summary>
    ''' Nullable because the column allows NULL; a missing end time is read back as an empty
    ''' Nullable rather than a default date.
    ''' </summary>
    Private _fEndTime As Nullable(Of Date)
    Private _fAutoEnd As Boolean
    Private _fTaskPassword As String
    Private _fEndFlag As Boolean
    Private _fBeginOperator As String
    Private _fEndOperator As String
    Private _fBeginSubGID As Guid
    Private _fEndSubGID As Guid
    ''' <summary>
    ''' Nullable for the same reason as _fEndTime: the UniqueIdentifier column allows NULL.
    ''' </summary>
    Private _fRemindGID As Nullable(Of Guid)
    Private _fProductName As String
    Private _fWaste As Double
    Private _fLevelChange As Double
    Private _fProductTemChange As Double
    Private _fproductDensityChange As Double
    Private _fGOVChange As Double
    Private _fGSVChange As Double
    Private _fNSVChange As Double
    Private _fTGSVChange As Double
    Private _fMassInAirChange As Double
    Private _fTotalMassChange As Double
    Private _fAutoTask As Boolean
    Private _fContextTank As String
    Private _fContextGID As Guid
    Private _fRemark As String

    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' The primary key identifies the row in the context's identity cache and is the only column
    ''' put in the WHERE clause of updates and deletes, because every other column is marked
    ''' UpdateCheck.Never; concurrent edits therefore overwrite each other without a conflict being
    ''' raised.
    ''' </summary>
    <Column(Storage:="_fGID", DbType:="UniqueIdentifier NOT NULL", IsPrimaryKey:=True, UpdateCheck:=UpdateCheck.Never)>
    Public Property fGID() As Guid
        Get
            Return Me._fGID
        End Get
        Set(ByVal value As Guid)
            ' The value is compared before anything is raised, so assigning the current value
            ' again raises no events and does not mark the entity as modified. Changing is raised
            ' before the write so the context can capture the original state, and Changed after
            ' it.
            If ((Me._fGID = value) = False) Then
                Me.SendPropertyChanging()
                Me._fGID = value
                Me.SendPropertyChanged("fGID")
            End If
        End Set
    End Property

    <Column(Storage:="_fTankGID", DbType:="UniqueIdentifier NOT NULL", UpdateCheck:=UpdateCheck.Never)>
    Public Property fTankGID() As Guid
        Get
            Return Me._fTankGID
        End Get
        Set(ByVal value As Guid)
            If ((Me._fTankGID = value) = False) Then
                Me.SendPropertyChanging()
                Me._fTankGID = value
                Me.SendPropertyChanged("fTankGID")
            End If
        End Set
    End Property

    ''' <summary>
    ''' CanBeNull False matches the NOT NULL column, but the setter itself accepts Nothing; a null
    ''' here is rejected by the database only when changes are submitted.
    ''' </summary>
    <Column(Storage:="_fTankName", DbType:="NVarChar(50) NOT NULL", CanBeNull:=False, UpdateCheck:=UpdateCheck.Never)>
    Public Property fTankName() As String
        Get
            Return Me._fTankName
        End Get
        Set(ByVal value As String)
            ' The shared String.Equals handles Nothing on either side and compares ordinally, so
            ' "Tank1" and "tank1" count as a change, and replacing Nothing with an empty string
            ' does too.
            If (String.Equals(Me._fTankName, value) = False) Then
                Me.SendPropertyChanging()
                Me._fTankName = value
                Me.SendPropertyChanged("fTankName")
            End If
        End Set
    End Property

    <Column(Storage:="_fTaskType", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)>
    Public Property fTaskType() As Integer
        Get
            Return Me._fTaskType
        End Get
        Set(ByVal value As Integer)
            If ((Me._fTaskType = value) = False) Then
                Me.SendPropertyChanging()
                Me._fTaskType = value
                Me.SendPropertyChanged("fTaskType")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Date maps to SQL DateTime, whose range is narrower than .NET Date; an unset Date, which
    ''' defaults to year 1, falls outside that range and is rejected when the row is saved.
    ''' </summary>
    <Column(Storage:="_fBeginTime", DbType:="DateTime NOT NULL", UpdateCheck:=UpdateCheck.Never)>
    Public Property fBeginTime() As Date
        Get
            Return Me._fBeginTime
        End Get
        Set(ByVal value As Date)
            If ((Me._fBeginTime = value) = False) Then
                Me.SendPropertyChanging()
                Me._fBeginTime = value
                Me.SendPropertyChanged("fBeginTime")
            End If
        End Set
    End Property

    <Column(Storage:="_fAutoBegin", DbType:="Bit NOT NULL", UpdateCheck:=UpdateCheck.Never)>
    Public Property fAutoBegin() As Boolean
        Get
            Return Me._fAutoBegin
        End Get
        Set(ByVal value As Boolean)
            If ((Me._fAutoBegin = value) = False) Then
                Me.SendPropertyChanging()
                Me._fAutoBegin = value
                Me.SendPropertyChanged("fAutoBegin")
            End If
        End Set
    End Property

    <Column(Storage:="_fEndTime", DbType:="DateTime", UpdateCheck:=UpdateCheck.Never)>
    Public Property fEndTime() As Nullable(Of Date)
        Get
            Return Me._fEndTime
        End Get
        Set(ByVal value As Nullable(Of Date))
            ' Nullable.Equals treats two empty values as equal and an empty value as different
            ' from any date, so clearing an already empty end time raises no events.
            If (Me._fEndTime.Equals(value) = False) Then
                Me.SendPropertyChanging()
                Me._fEndTime = value
                Me.SendPropertyChanged("fEndTime")
            End If
        End Set
    End Property

    <Column(Storage:="_fAutoEnd", DbType:="Bit NOT NULL", UpdateCheck:=UpdateCheck.Never)>
    Public Property fAutoEnd() As Boolean
        Get
            Return Me._fAutoEnd
        End Get
        Set(ByVal value As Boolean)
            If ((Me._fAutoEnd = value) = False) Then
                Me.SendPropertyChanging()
                Me._fAutoEnd = value
                Me.SendPropertyChanged("fAutoEnd")
            End If
        End Set
    End Property

    ''' <summary>
    ''' With no CanBeNull setting and a nullable DbType, this column may legitimately hold Nothing,
    ''' unlike the NOT NULL string columns.
    ''' </summary>
    <Column(Storage:="_fTaskPassword", DbType:="NVarChar(50)", UpdateCheck:=UpdateCheck.Never)>
    Public Property fTaskPassword() As String
        Get
            Return Me._fTaskPassword
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._fTaskPassword, value) = False) Then
                Me.SendPropertyChanging()
                Me._fTaskPassword = value
                Me.SendPropertyChanged("fTaskPassword")
            End If
        End Set
    End Property

    <Column(Storage:="_fEndFlag", DbType:="Bit NOT NULL", UpdateCheck:=UpdateCheck.Never)>
    Public Property fEndFlag() As Boolean
        Get
            Return Me._fEndFlag
        End Get
        Set(ByVal value As Boolean)
            If ((Me._fEndFlag = value) = False) Then
                Me.SendPropertyChanging()
                Me._fEndFlag = value
                Me.SendPropertyChanged("fEndFlag")
            End If
        End Set
    End Property

    <Column(Storage:="_fBeginOperator", DbType:="NVarChar(50) NOT NULL", CanBeNull:=False, UpdateCheck:=UpdateCheck.Never)>
    Public Property fBeginOperator() As String
        Get
            Return Me._fBeginOperator
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._fBeginOperator, value) = False) Then
                Me.SendPropertyChanging()
                Me._fBeginOperator = value
                Me.SendPropertyChanged("fBeginOperator")
            End If
        End Set
    End Property

    <Column(Storage:="_fEndOperator", DbType:="NVarChar(50) NOT NULL", CanBeNull:=False, UpdateCheck:=UpdateCheck.Never)>
    Public Property fEndOperator() As String
        Get
            Return Me._fEndOperator
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._fEndOperator, value) = False) Then
                Me.SendPropertyChanging()
                Me._fEndOperator = value
                Me.SendPropertyChanged("fEndOperator")
            End If
        End Set
    End Property

    <Column(Storage:="_fBeginSubGID", DbType:="UniqueIdentifier NOT NULL", UpdateCheck:=UpdateCheck.Never)>
    Public Property fBeginSubGID() As Guid
        Get
            Return Me._fBeginSubGID
        End Get
        Set(ByVal value As Guid)
            If ((Me._fBeginSubGID = value) = False) Then
                Me.SendPropertyChanging()
                Me._fBeginSubGID = value
                Me.SendPropertyChanged("fBeginSubGID")
            End If
        End Set
    End Property

    <Column(Storage:="_fEndSubGID", DbType:="UniqueIdentifier NOT NULL", UpdateCheck:=UpdateCheck.Never)>
    Public Property fEndSubGID() As Guid
        Get
            Return Me._fEndSubGID
        End Get
        Set(ByVal value As Guid)
            If ((Me._fEndSubGID = value) = False) Then
                Me.SendPropertyChanging()
                Me._fEndSubGID = value
                Me.SendPropertyChanged("fEndSubGID")
            End If
        End Set
    End Property

    <Column(Storage:="_fRemindGID", DbType:="UniqueIdentifier", UpdateCheck:=UpdateCheck.Never)>
    Public Property fRemindGID() As Nullable(Of Guid)
        Get
            Return Me._fRemindGID
        End Get
        Set(ByVal value As Nullable(Of Guid))
            ' Compared with Nullable.Equals, like fEndTime, so Nothing-to-Nothing is not a change.
            If (Me._fRemindGID.Equals(value) = False) Then
                Me.SendPropertyChanging()
                Me._fRemindGID = value
                Me.SendPropertyChanged("fRemindGID")
            End If
        End Set
    End Property

    <Column(Storage:="_fProductName", DbType:="NVarChar(50) NOT NULL", CanBeNull:=False, UpdateCheck:=UpdateCheck.Never)>
    Public Property fProductName() As String
        Get
            Return Me._fProductName
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._fProductName, value) = False) Then
                Me.SendPropertyChanging()
                Me._fProductName = value
                Me.SendPropertyChanged("fProductName")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Float columns map to Double and the comparison is exact: a computed 0.1 + 0.2 differs from a
    ''' stored 0.3 and raises events. NaN never equals itself, so assigning NaN to a field already
    ''' holding NaN raises both events each time.
    ''' </summary>
    <Column(Storage:="_fWaste", DbType:="Float NOT NULL", UpdateCheck:=UpdateCheck.Never)>
    Public Property fWaste() As Double
        Get
            Return Me._fWaste
        End Get
        Set(ByVal value As Double)
            If ((Me._fWaste = value) = False) Then
                Me.SendPropertyChanging()
                Me._fWaste = value
                Me.SendPropertyChanged("fWaste")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Follows the same exact Double comparison as fWaste; the remaining Float change columns below
    ''' repeat this pattern.
    ''' </summary>
    <Column(Storage:="_fLevelChange", DbType:="Float NOT NULL", UpdateCheck:=UpdateCheck.Never)>
    Public Property fLevelChange() As Double
        Get
            Return Me._fLevelChange
        End Get
        Set(ByVal value As Double)
            If ((Me._fLevelChange = value) = False) Then
                Me.SendPropertyChanging()
                Me._fLevelChange = value
                Me.SendPropertyChanged("fLevelChange")
            End If
        End Set
    End Property

    <Column(Storage:="_fProductTemChange", DbType:="Float NOT NULL", UpdateCheck:=UpdateCheck.Never)>
    Public Property fProductTemChange() As Double
        Get
            Return Me._fProductTemChange
        End Get
        Set(ByVal value As Double)
            If ((Me._fProductTemChange = value) = False) Then
                Me.SendPropertyChanging()
                Me._fProductTemChange = value
                Me.SendPropertyChanged("fProductTemChange")
            End If
        End Set
    End Property

    <Column(Storage:="_fproductDensityChange", DbType:="Float NOT NULL", UpdateCheck:=UpdateCheck.Never)>
    Public Property fproductDensityChange() As Double
        Get
            Return Me._fproductDensityChange
        End Get
        Set(ByVal value As Double)
            If ((Me._fproductDensityChange = value) = False) Then
                Me.SendPropertyChanging()
                Me._fproductDensityChange = value
                Me.SendPropertyChanged("fproductDensityChange")
            End If
        End Set
    End Property

    <Column(Storage:="_fGOVChange", DbType:="Float NOT NULL", UpdateCheck:=UpdateCheck.Never)>
    Public Property fGOVChange() As Double
        Get
            Return Me._fGOVChange
        End Get
        Set(ByVal value As Double)
            If ((Me._fGOVChange = value) = False) Then
                Me.SendPropertyChanging()
                Me._fGOVChange = value
                Me.SendPropertyChanged("fGOVChange")
            End If
        End Set
    End Property

    <Column(Storage:="_fGSVChange", DbType:="Float NOT NULL", UpdateCheck:=UpdateCheck.Never)>
    Public Property fGSVChange() As Double
        Get
            Return Me._fGSVChange
        End Get
        Set(ByVal value As Double)
            If ((Me._fGSVChange = value) = False) Then
                Me.SendPropertyChanging()
                Me._fGSVChange = value
                Me.SendPropertyChanged("fGSVChange")
            End If
        End Set
    End Property

    <Column(Storage:="_fNSVChange", DbType:="Float NOT NULL", UpdateCheck:=UpdateCheck.Never)>
    Public Property fNSVChange() As Double
        Get
            Return Me._fNSVChange
        End Get
        Set(ByVal value As Double)
            If ((Me._fNSVChange = value) = False) Then
                Me.SendPropertyChanging()
                Me._fNSVChange = value
                Me.SendPropertyChanged("fNSVChange")
            End If
        End Set
    End Property

    <Column(Storage:="_fTGSVChange", DbType:="Float NOT NULL", UpdateCheck:=UpdateCheck.Never)>
    Public Property fTGSVChange() As Double
        Get
            Return Me._fTGSVChange
        End Get
        Set(ByVal value As Double)
            If ((Me._fTGSVChange = value) = False) Then
                Me.SendPropertyChanging()
                Me._fTGSVChange = value
                Me.SendPropertyChanged("fTGSVChange")
            End If
        End Set
    End Property

    <Column(Storage:="_fMassInAirChange", DbType:="Float NOT NULL", UpdateCheck:=UpdateCheck.Never)>
    Public Property fMassInAirChange() As Double
        Get
            Return Me._fMassInAirChange
        End Get
        Set(ByVal value As Double)
            If ((Me._fMassInAirChange = value) = False) Then
                Me.SendPropertyChanging()
                Me._fMassInAirChange = value
                Me.SendPropertyChanged("fMassInAirChange")
            End If
        End Set
    End Property

    <Column(Storage:="_fTotalMassChange", DbType:="Float NOT NULL", UpdateCheck:=UpdateCheck.Never)>
    Public Property fTotalMassChange() As Double
        Get
            Return Me._fTotalMassChange
        End Get
        Set(ByVal value As Double)
            If ((Me._fTotalMassChange = value) = False) Then
                Me.SendPropertyChanging()
                Me._fTotalMassChange = value
                Me.SendPropertyChanged("fTotalMassChange")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Bit columns map to Boolean; only an actual flip between True and False raises events.
    ''' </summary>
    <Column(Storage:="_fAutoTask", DbType:="Bit NOT NULL", UpdateCheck:=UpdateCheck.Never)>
    Public Property fAutoTask() As Boolean
        Get
            Return Me._fAutoTask
        End Get
        Set(ByVal value As Boolean)
            If ((Me._fAutoTask = value) = False) Then
                Me.SendPropertyChanging()
                Me._fAutoTask = value
                Me.SendPropertyChanged("fAutoTask")
            End If
        End Set
    End Property

    <Column(Storage:="_fContextTank", DbType:="NVarChar(50) NOT NULL", CanBeNull:=False, UpdateCheck:=UpdateCheck.Never)>
    Public Property fContextTank() As String
        Get
            Return Me._fContextTank
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._fContextTank, value) = False) Then
                Me.SendPropertyChanging()
                Me._fContextTank = value
                Me.SendPropertyChanged("fContextTank")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Follows the same Guid comparison as fGID, but this column is not part of the key and is
    ''' never checked on update.
    ''' </summary>
    <Column(Storage:="_fContextGID", DbType:="UniqueIdentifier NOT NULL", UpdateCheck:=UpdateCheck.Never)>
    Public Property fContextGID() As Guid
        Get
            Return Me._fContextGID
        End Get
        Set(ByVal value As Guid)
            If ((Me._fContextGID = value) = False) Then
                Me.SendPropertyChanging()
                Me._fContextGID = value
                Me.SendPropertyChanged("fContextGID")
            End If
        End Set
    End Property

    ''' <summary>
    ''' The NVarChar(250) limit, like the 50-character limits on the other string columns, is not
    ''' checked here; an over-long value fails only when the database receives it at submit time.
    ''' </summary>
    <Column(Storage:="_fRemark", DbType:="NVarChar(250) NOT NULL", CanBeNull:=False, UpdateCheck:=UpdateCheck.Never)>
    Public Property fRemark() As String
        Get
            Return Me._fRemark
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._fRemark, value) = False) Then
                Me.SendPropertyChanging()
                Me._fRemark = value
                Me.SendPropertyChanged("fRemark")
            End If
        End Set
    End Property

    ''' <summary>
    ''' LINQ to SQL subscribes to this event on entities it tracks; it is raised before each field
    ''' write.
    ''' </summary>
    Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging

    ''' <summary>
    ''' Raised after each field write with the property's name, which data-bound controls use to
    ''' refresh the matching value.
    ''' </summary>
    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged

    ''' <summary>
    ''' PropertyChangingEvent is the backing delegate Visual Basic generates for the event; the
    ''' check skips raising when nobody, including a context, is listening, such as for a detached
    ''' new instance.
    ''' </summary>
    Protected Overridable Sub SendPropertyChanging()
        If ((Me.PropertyChangingEvent) Is Nothing) = False Then
            RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
        End If
    End Sub

    ''' <summary>
    ''' Unlike the Changing event, a new args object is built per call because it carries the
    ''' specific property name.
    ''' </summary>
    Protected Overridable Sub SendPropertyChanged(ByVal propertyName As String)
        If ((Me.PropertyChangedEvent) Is Nothing) = False Then
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
        End If
    End Sub
End Class

Partial Public Class TM_Data_TankTask_Remind2

End Class
