Imports System.Data.SqlClient
Imports Lorvinix.Contracts.Share

''' <summary>
''' The program's database connection as the contracts' IConnectionProvider
''' (mBase.mConnectionProvider): the connection string of mBase, and new connections on it.
''' </summary>
Public Class ConnectionProvider
    Implements DalnoLix.Contracts.Base.IConnectionProvider

    Public Property ConnectionString As String Implements DalnoLix.Contracts.Base.IConnectionProvider.ConnectionString
        Get
            Return mBase.connectionString
        End Get
        Set(value As String)
            mBase.connectionString = value
        End Set
    End Property

    ''' <summary>
    ''' A new connection on the connection string, not opened yet.
    ''' </summary>
    Public ReadOnly Property Connection As SqlConnection Implements DalnoLix.Contracts.Base.IConnectionProvider.Connection
        Get
            Return New SqlConnection(ConnectionString)
        End Get
    End Property

    ''' <summary>
    ''' True when a connection on the connection string opens.
    ''' </summary>
    Public Function ConnectionSetup() As Boolean Implements DalnoLix.Contracts.Base.IConnectionProvider.ConnectionSetup
        Dim lResult = GetSafeAndActiveConnection()
        If lResult.isFalse Then Return False
        CloseNewConnection(lResult.mValue)
        Return True
    End Function

    Public Sub CloseNewConnection(pConnection As SqlConnection) Implements DalnoLix.Contracts.Base.IConnectionProvider.CloseNewConnection
        If pConnection IsNot Nothing Then pConnection.Dispose()
    End Sub

    ''' <summary>
    ''' A new, opened connection; a connection that doesn't open is a failed result.
    ''' </summary>
    Public Function GetSafeAndActiveConnection() As ISuccessFailResult(Of SqlConnection) Implements DalnoLix.Contracts.Base.IConnectionProvider.GetSafeAndActiveConnection
        Dim lConnection As SqlConnection = Connection
        Try
            lConnection.Open()
            Return SuccessFailResult(Of SqlConnection).createSuccess(lConnection)
        Catch ex As Exception
            lConnection.Dispose()
            Return SuccessFailResult(Of SqlConnection).createFail(ex)
        End Try
    End Function
End Class
