' Declares setup and supply of SQL Server connections: an active connection wrapped in a result,
' and closing a connection that was handed out.
Imports System.Data.SqlClient
Imports Lorvinix.ShareModuleV200

Public Interface IConnectionProvider

    Function connectionSetup() As Boolean

    Function getSafeAndActiveConnection() As SuccessFailResult(Of SqlConnection)

    Sub closeNewConnection(ByVal pConnection As SqlConnection)

    Property connectionString As String
    ReadOnly Property connection As SqlConnection
End Interface
