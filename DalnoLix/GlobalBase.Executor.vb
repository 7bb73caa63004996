Imports System.Data.SqlClient

''' <summary>
''' What the export executor (TankMonitorExportExecutor) sets on the base when it starts the framework without the main
''' program: the program that owns the base and the client-side event object.
''' </summary>
Partial Public Class GlobalBase
    Public mBaseOwner As EMGlobalBaseOwner
    Public mClientSideEvent As ClientSideEvent
End Class

''' <summary>
''' The program that runs the base: the export executor names itself.
''' </summary>
Public Enum EMGlobalBaseOwner
    tankmonitorexport = 1
End Enum

''' <summary>
''' The base's client-side events, as the export executor creates them (nothing raises any yet).
''' </summary>
Public Class ClientSideEvent
End Class

''' <summary>
''' The database connection of a program that takes it from another program's .config, as the
''' export executor takes the main program's: the connection string as the main program stores it
''' (encrypted, or plain), and an open connection on request.
''' </summary>
Public Class ConnectionProvider
    Private ReadOnly _AppConfig As AppConfigProxy

    Public Property connectionString As String

    Public Sub New(pAppConfig As AppConfigProxy)
        _AppConfig = pAppConfig
    End Sub

    ''' <summary>
    ''' The string as the main program saves it (GlobalBase.connectionString encrypts it); one that
    ''' does not decrypt is taken as it stands, as GlobalBase.init reads it.
    ''' </summary>
    Public Sub setEncryptConnectionString(pConnectionString As String)
        connectionString = pConnectionString
        Try
            Dim lEncrypt As New Lorvinix.Encrypt.MESymmetric(Lorvinix.Encrypt.MESymmetric.MEEncryptionType.aes)
            lEncrypt.KeyBase64 = "YOUR_KEY_BASE64"
            lEncrypt.IVBase64 = "YOUR_IV_BASE64"
            connectionString = lEncrypt.Decrypt(pConnectionString)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' An open connection, or a failed result when the database cannot be reached.
    ''' </summary>
    Public Function getSafeAndActiveConnection() As SuccessFailResult(Of SqlConnection)
        Dim lConnection As SqlConnection = Nothing
        Try
            lConnection = New SqlConnection(connectionString)
            lConnection.Open()
            Return SuccessFailResult(Of SqlConnection).createSuccess(lConnection)
        Catch ex As Exception
            If lConnection IsNot Nothing Then lConnection.Dispose()
            Return SuccessFailResult(Of SqlConnection).createResultByException("数据库无法连接", ex)
        End Try
    End Function
End Class
