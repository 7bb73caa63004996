' Contract for supplying SQL Server connections: a connection property and its string, setup, a
' checked fetch of an active connection, and a close call.
Imports System.Data.SqlClient
Imports Lorvinix.ShareModule

Public Interface IConnectionProvider

    ReadOnly Property connection() As SqlConnection

    Property connectionString() As String

    Function connectionSetup() As Boolean

    Function getSafeAndActiveConnection() As SuccessFailResult(Of SqlConnection)

    Sub closeNewConnection(ByVal pConnection As SqlConnection)

End Interface
