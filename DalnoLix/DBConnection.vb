''' <summary>
''' Checks a SQL Server connection string with the user before the rest of startup uses it. init
''' runs a retry loop that opens the connection and asks DBUpdate for a schema version. When a test
''' fails, it connects to master to find the cause, then either fixes the catalog name or sends the
''' user to the owning DBManager's connectionSetup dialog. An empty string back from that dialog
''' always ends the loop with False. A working string that differs from the one given to the
''' constructor is written to mBase.connectionString.
''' </summary>
Public Class DBConnection
    Implements IArm
    Private _connectionString As String
    Private _manager As DBManager
    Public Sub New(pManager As DBManager, pConnectionString As String)
        _connectionString = pConnectionString
        _manager = pManager
    End Sub
    Public Function init() As Boolean Implements IArm.init
        Return testAndCreateConnection()
    End Function
    Private Function testAndCreateConnection() As Boolean
        Dim builder As New SqlClient.SqlConnectionStringBuilder
        Dim connectionString As String = _connectionString
        ' Counts loop passes since the last user reset. After five failed direct tests the user is
        ' asked whether to reconfigure, instead of the code diagnosing again.
        Dim timeTest = 0
        While (True)
            timeTest += 1
            If String.IsNullOrEmpty(connectionString) Then
                If MsgBox("数据库连接信息为空，数据库无法连接,是否重新设置连接。",
                      MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.MsgBoxSetForeground, My.Application.Info.Title) = MsgBoxResult.Yes Then
                    connectionString = _manager.connectionSetup(String.Empty)
                    If String.IsNullOrEmpty(connectionString) Then
                        Return False
                    End If
                Else
                    Return False
                End If
            End If
            ' Opening is not enough: isMyDatabase must also read a version, so a database that
            ' answers but is not the expected one goes back to the setup dialog.
            If testConnection(connectionString) Then
                If isMyDatabase(connectionString) Then
                    ' Only a repaired or user-entered string is published; when the constructor's
                    ' string worked unchanged it is left as is.
                    If Not String.IsNullOrEmpty(connectionString) AndAlso connectionString <> _connectionString Then
                        mBase.connectionString = connectionString
                    End If
                    Return True
                Else
                    MsgBox("您连接的数据库不是正确的数据库", MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxSetForeground, mBase.appTitle)
                    connectionString = _manager.connectionSetup(connectionString)
                    If String.IsNullOrEmpty(connectionString) Then
                        Return False
                    End If
                    Continue While
                End If
            Else
                If timeTest >= 5 Then
                    If MsgBox("数据库连接有错误，数据库无法连接,是否重新设置连接。",
                          MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.MsgBoxSetForeground, My.Application.Info.Title) = MsgBoxResult.Yes Then
                        connectionString = _manager.connectionSetup(connectionString)
                        If String.IsNullOrEmpty(connectionString) Then
                            Return False
                        End If
                        ' Reset so that a freshly entered string gets its own five attempts.
                        timeTest = 0
                        Continue While
                    Else
                        Return False
                    End If
                End If
                ' Diagnosis path: drop the attach file and point at master to tell a server
                ' problem from a missing database.
                builder.ConnectionString = connectionString
                Dim needAttach As Boolean
                Dim dbName As String
                ' When AttachDBFilename is set, the file path is kept as dbName and needAttach
                ' forces the missing-database branch below, since dbExists only checks by name.
                If String.IsNullOrEmpty(builder.AttachDBFilename) Then
                    needAttach = False
                    dbName = builder.InitialCatalog
                Else
                    needAttach = True
                    dbName = builder.AttachDBFilename
                End If
                builder.Remove("AttachDBFilename")
                builder.InitialCatalog = "master"
                If testConnection(builder.ConnectionString) Then
                    ' The database exists by name, so the string is rebuilt with that catalog set
                    ' explicitly and retested on the next pass.
                    If (Not needAttach) AndAlso _manager.dbExists(dbName, builder.ConnectionString) Then
                        builder.InitialCatalog = dbName
                        connectionString = builder.ConnectionString
                        Continue While
                    Else
                        MsgBox("数据库服务器连接正常，但连接的数据库不存在，请重新设置连接数据库名称。" & vbCrLf & "如已成功连接过数据库文件，或附加过数据库逻辑名称，则把原有数据库重新分离后再附加，并再次尝试连接。", MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxSetForeground, My.Application.Info.Title)
                        connectionString = _manager.connectionSetup(connectionString)
                        If String.IsNullOrEmpty(connectionString) Then
                            Return False
                        End If
                        Continue While
                    End If
                Else
                    If MsgBox("数据库连接有错误，数据库无法连接,是否重新设置连接。",
                              MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.MsgBoxSetForeground, My.Application.Info.Title) = MsgBoxResult.Yes Then
                        connectionString = _manager.connectionSetup(connectionString)
                        If String.IsNullOrEmpty(connectionString) Then
                            Return False
                        End If
                        Continue While
                    Else
                        Return False
                    End If
                End If
            End If
        End While
        Return False
    End Function
    ''' <summary>
    ''' Opens and closes a throwaway connection. Any exception is tagged in ex.Data with a message
    ''' and the string, logged, and turned into False. The Contains checks avoid adding a key twice,
    ''' which Data.Add rejects.
    ''' </summary>
    Private Function testConnection(pConnectionString As String) As Boolean
        Dim conn As New SqlClient.SqlConnection(pConnectionString)
        Try
            conn.Open()
            Return True
        Catch ex As Exception
            Dim lMessage As String = "数据库连接有错误，数据库无法连接。"
            If Not ex.Data.Contains("Connect Database Error") Then
                ex.Data.Add("Connect Database Error", lMessage)
            End If
            If Not ex.Data.Contains("Connection string") Then
                ex.Data.Add("Connection string", pConnectionString)
            End If
            mBase.mDebugLog.writerError("systemBegin", ex)
            Return False
        Finally
            If conn.State = ConnectionState.Open Then
                conn.Close()
            End If
        End Try
    End Function
    ''' <summary>
    ''' Counts the database as the right one when DBUpdate can read its version. Whether it needs an
    ''' update does not matter here, only that needUpdate did not throw.
    ''' </summary>
    Private Function isMyDatabase(pConnString As String) As Boolean
        Dim lUpdate As New DBUpdate
        Try
            lUpdate.needUpdate(pConnString)
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

#Region "IDisposable Support"
    Private disposedValue As Boolean = False        ' 检测冗余的调用

    ' IDisposable
    Protected Overridable Sub Dispose(disposing As Boolean)
        ' Only releases the manager reference; the flag makes repeat calls do nothing.
        If Not Me.disposedValue Then
            _manager = Nothing
        End If
        Me.disposedValue = True
    End Sub

    ' Visual Basic 添加此代码是为了正确实现可处置模式。
    Public Sub Dispose() Implements IDisposable.Dispose
        ' 请勿更改此代码。请在以上 Dispose(disposing As Boolean)中输入清理代码。
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region
End Class
