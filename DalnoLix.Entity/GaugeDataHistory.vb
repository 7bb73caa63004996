' Stores snapshots of gauge data in the TM_Gauge_Data_History table, keyed by save time and save
' type. cloneFromGaugeData makes a new row from live GaugeData stamped with the current time,
' while Clone copies an existing row and keeps its key. The three status strings are overridden so
' that they can be declared as 500-length fields. Both extend strings always read as empty and
' ignore writes.
Imports Lorvinix.DBProxy.DBArmor
Imports DalnoLix.Contracts.Models

<DBTable("TM_Gauge_Data_History", False, "The history of the gauge")>
Public Class GaugeDataHistory
    Inherits GaugeData

#Region "Data members"

    Private _fSaveTime As DateTime
    ''' <summary>
    ''' Part of the key together with fSaveType. The clearHistory condition compares this field with
    ''' SmallAndEqual.
    ''' </summary>
    <DBKey()> <DBField()>
    <DBCondition("clearHistory", CompareType.SmallAndEqual)>
    Public Property fSaveTime() As DateTime
        Get
            Return _fSaveTime
        End Get
        Set(ByVal value As DateTime)
            _fSaveTime = (value)
        End Set
    End Property

    Private _fSaveType As Int32
    <DBKey()> <DBField()>
    Public Property fSaveType() As Int32
        Get
            Return _fSaveType
        End Get
        Set(ByVal value As Int32)
            _fSaveType = (value)
        End Set
    End Property

#End Region
#Region "Create instance"

    ''' <summary>
    ''' Sets the key to the current local time with save type 1, then copies the source fields
    ''' through cloneTo.
    ''' </summary>
    Public Shared Function cloneFromGaugeData(ByVal pData As GaugeData) As GaugeDataHistory
        Dim result As New GaugeDataHistory
        ' Two snapshots taken at the same Now value get the same key pair, since save type is
        ' fixed at 1.
        result.fSaveTime = DateTime.Now
        result.fSaveType = 1
        pData.cloneTo(result)
        Return result
    End Function

#End Region

    Private _fCEStatus As String
    <Lorvinix.DBProxy.DBArmor.DBField(500)>
    Public Overrides Property fCEStatus As String
        Get
            Return _fCEStatus
        End Get
        Set(value As String)
            _fCEStatus = value
        End Set
    End Property

    Private _fMYStatus As String
    <Lorvinix.DBProxy.DBArmor.DBField(500)>
    Public Overrides Property fMYStatus As String
        Get
            Return _fMYStatus
        End Get
        Set(value As String)
            _fMYStatus = value
        End Set
    End Property


    Private _fP7Status As String
    <Lorvinix.DBProxy.DBArmor.DBField(500)>
    Public Overrides Property fP7Status As String
        Get
            Return _fP7Status
        End Get
        Set(value As String)
            _fP7Status = value
        End Set
    End Property
    ''' <summary>
    ''' Carries over this row's save time and save type, then lets cloneTo copy the inherited gauge
    ''' fields.
    ''' </summary>
    Public Overrides Function Clone() As Object
        Dim result As New GaugeDataHistory
        result.fSaveTime = fSaveTime
        result.fSaveType = fSaveType
        Me.cloneTo(result)
        Return result
    End Function
    ''' <summary>
    ''' Any value assigned here is dropped, and a read always yields String.Empty.
    ''' </summary>
    Public Property fInnerExtendString As String
        Get
            Return String.Empty
        End Get
        Set(value As String)
        End Set
    End Property

    ''' <summary>
    ''' Behaves like fInnerExtendString: writes are ignored and reads give String.Empty.
    ''' </summary>
    Public Property fOuterExtendString As String
        Get
            Return String.Empty
        End Get
        Set(value As String)
        End Set
    End Property
End Class
