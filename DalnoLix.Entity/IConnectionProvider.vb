' Declares a source of a SQL Server connection and its connection string, plus a setup call that
' reports success as a Boolean.
Imports Lorvinix.ShareModuleV103
Imports DalnoLix.ShareModuleV104
''' <summary>
''' 数据库连接提供者
''' </summary>
''' <remarks></remarks>
Public Interface IConnectionProvider
    ReadOnly Property connection() As SqlClient.SqlConnection
    Property connectionString() As String
    Function connectionSetup() As Boolean
End Interface
