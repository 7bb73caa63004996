' Opens a LINQ to SQL context whose attribute mapping is built once and shared, and exposes the
' history rows as a queryable Table.
Imports System.Data.Common
Imports System.Data.Linq
Imports System.Data.Linq.Mapping

<Database(Name:="pc_test")> _
Public Class LData_Tank_HistoryDataContext
    Inherits System.Data.Linq.DataContext

    ''' <summary>
    ''' Shared by the constructors that take no MappingSource, so attribute reflection happens once,
    ''' not per context.
    ''' </summary>
    Private Shared mappingSource As MappingSource = New AttributeMappingSource

    Public Sub New()
        MyBase.New(My.MySettings.Default.MMS_Unite_SourceConnectionString, mappingSource)
    End Sub

    Public Sub New(connection As String)
        MyBase.New(connection, mappingSource)
    End Sub

    Public Sub New(connection As System.Data.IDbConnection)
        MyBase.New(connection, mappingSource)
    End Sub

    Public Sub New(connection As String, mappingSource As MappingSource)
        MyBase.New(connection, mappingSource)
    End Sub

    Public Sub New(connection As System.Data.IDbConnection, mappingSource As MappingSource)
        MyBase.New(connection, mappingSource)
    End Sub

    Public ReadOnly Property Data_Tank_History() As System.Data.Linq.Table(Of Data_Tank_History)
        Get
            Return Me.GetTable(Of Data_Tank_History)()
        End Get
    End Property
End Class
