' A LINQ to SQL data context that exposes two attribute-mapped tables, alarms and alert filters,
' over a connection taken either from application settings or from the caller. Queries and changes
' made through either table property run against this context's connection and change tracking.
Imports System.Data.Linq.Mapping

<Database(Name:="MMS_Test")>
Public Class AlarmDataContext
    Inherits System.Data.Linq.DataContext
    ''' <summary>
    ''' Shared so that contexts built by the first three constructors reuse one mapping source,
    ''' which reads the mapping attributes on the entity classes.
    ''' </summary>
    Private Shared mappingSource As MappingSource = New AttributeMappingSource()
    Public Sub New()
        ' Without arguments, the connection string comes from application settings.
        MyBase.New(My.MySettings.Default.EntisPCConnectionString, mappingSource)
    End Sub

    Public Sub New(ByVal connection As String)
        MyBase.New(connection, mappingSource)
    End Sub

    Public Sub New(ByVal connection As System.Data.IDbConnection)
        MyBase.New(connection, mappingSource)
    End Sub

    ''' <summary>
    ''' Callers can pass their own mapping source here in place of the shared attribute mapping.
    ''' </summary>
    Public Sub New(ByVal connection As String, ByVal mappingSource As MappingSource)
        MyBase.New(connection, mappingSource)
    End Sub

    Public Sub New(ByVal connection As System.Data.IDbConnection, ByVal mappingSource As MappingSource)
        MyBase.New(connection, mappingSource)
    End Sub

    Public ReadOnly Property Base_Alarm As System.Data.Linq.Table(Of Base_Alarm)
        Get
            Return Me.GetTable(Of Base_Alarm)()
        End Get
    End Property

    Public ReadOnly Property Config_AlertFilter As System.Data.Linq.Table(Of Config_AlertFilter)
        Get
            Return Me.GetTable(Of Config_AlertFilter)()
        End Get
    End Property
End Class
