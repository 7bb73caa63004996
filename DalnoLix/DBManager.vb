' Owns the database layer. init builds and runs DBConnection, DBUpdate and DBSpace in that order,
' stopping at the first that fails, and only then subscribes ClearHistoryData to the system
' timer's day rollover and sets mInitOK. run attaches the global event source so backup timer
' ticks reach backupDB. Backups and history clearing both hold mBase.mLockConnection while they
' work. DBConnection calls back into connectionSetup and dbExists while it repairs a connection
' string, so those two must work before init has finished.
Imports System.IO
Imports System.Data.SqlClient
Imports Lorvinix.Remoting

Public Class DBManager
    Implements ISoldier
    Private _ConnectionString As String
    Public mDBConnection As DBConnection
    Public mDBUpdate As DBUpdate
    Public mDBSpace As DBSpace
    Private WithEvents _globalEvent As GlobalEvent
    Private _halt As Boolean = False
    Public Function init() As Boolean Implements ISoldier.init
        ' The connection check comes first because it may replace mBase.connectionString, which
        ' DBUpdate.init then reads.
        mDBConnection = New DBConnection(Me, _ConnectionString)
        If Not mDBConnection.init() Then
            Return False
        End If
        mDBUpdate = New DBUpdate
        If Not mDBUpdate.init() Then
            Return False
        End If
        mDBSpace = New DBSpace
        If Not mDBSpace.init() Then
            Return False
        End If
        AddHandler mBase.mSystemTimer.eOverDay, AddressOf ClearHistoryData
        ' Dispose removes the day-rollover handler only when this flag is set, matching the
        ' AddHandler just above.
        mInitOK = True
        Return True
    End Function
    ''' <summary>
    ''' Shows the connection dialog filled in from the old string. It returns the new string on OK,
    ''' otherwise an empty string, which every caller in DBConnection treats as giving up. The
    ''' Finally closes and disposes the form even if ShowDialog throws.
    ''' </summary>
    Public Function connectionSetup(pOldConnectionString As String) As String
        Dim aForm As New DlgConnectionConfig
        aForm.repaireConnection(pOldConnectionString)
        Try
            If aForm.ShowDialog = Windows.Forms.DialogResult.OK AndAlso aForm.myConnectionBuilder IsNot Nothing Then
                Return aForm.myConnectionBuilder.ConnectionString
            End If
        Finally
            aForm.Close()
            aForm.Dispose()
        End Try
        Return String.Empty
    End Function
    Public Function run() As Boolean Implements ISoldier.run
        ' Until run is called no eGlobalTimer events arrive, so scheduled backups do not start.
        _globalEvent = mBase.mGlobalEvent
        Return True
    End Function

    Public Sub backupDB(pIsTimer As Boolean)
        Dim lBackupPath As String = mBase.mGlobalProperty.mDatabaseBackupFolder
        If Not Directory.Exists(lBackupPath) Then
            Directory.CreateDirectory(lBackupPath)
        End If
        ' The timestamp in the name (pattern yyyy-MM-dd HHmmss) keeps successive backups apart
        ' unless two start within the same second.
        Dim lDatabasePath As String = lBackupPath & "\" & String.Format("ElbeniaMAX{0}.bak", Date.Now.ToString("yyyy-MM-dd HHmmss"))
        SyncLock mBase.mLockConnection
            Dim lCommand As New SqlClient.SqlCommand
            lCommand.Connection = mBase.getNewConnection
            Try
                lCommand.CommandType = CommandType.Text
                ' Both values are spliced into the statement text: the database name is
                ' bracket-quoted with ] doubled, and the path is single-quoted with ' doubled.
                lCommand.CommandText = "BACKUP DATABASE [" & lCommand.Connection.Database.Replace("]", "]]") & "]"
                lCommand.CommandText &= " TO DISK= '" & lDatabasePath.Replace("'", "''") & "'"
                lCommand.CommandText &= " WITH FORMAT;"
                lCommand.ExecuteNonQuery()
            Catch ex As Exception
                mBase.mDebugLog.writerError(Me, ex, "backupDB", Nothing)
                ' Timer-driven failures go to the application log and are swallowed; manual calls
                ' rethrow to the caller. Either way the success log line below is skipped.
                If pIsTimer Then
                    mBase.mAppLog.addSystemLog(EMLogType.fault, ExtendModuleEnum.common, "备份数据库出现错误:" & ex.Message)
                    Return
                Else
                    Throw ex
                End If
            Finally
                lCommand.Connection.Close()
            End Try
        End SyncLock
        mBase.mAppLog.addSystemLog(EMLogType.backup, ExtendModuleEnum.common, "备份数据库到" & lDatabasePath)
    End Sub


#Region "数据库文件操作"

    ' 检测数据库是否存在
    Public Function dbExists(pDBName As String, pConnectionString As String)
        Using lConnection As New SqlConnection(pConnectionString)
            ' The query is parameterized, and a Nothing name is sent as an empty string.
            ' ExecuteScalar gives Nothing when no row matches, which Convert.ToString turns into
            ' an empty string and so False.
            Dim lCMD As New SqlClient.SqlCommand("SELECT name FROM SYS.DATABASES WHERE name = @name", lConnection)
            lCMD.Parameters.AddWithValue("@name", If(pDBName, String.Empty))
            Try
                lConnection.Open()
                Dim lReturn As String = Convert.ToString(lCMD.ExecuteScalar())
                If String.IsNullOrEmpty(lReturn) Then
                    Return False
                Else
                    ' The compare ignores case, so a stored name that differs only in case still
                    ' counts as existing.
                    If String.Compare(pDBName, lReturn, True) = 0 Then
                        Return True
                    Else
                        Return False
                    End If
                End If
            Catch ex As Exception
                mBase.mDebugLog.writerError(Me, ex)
                Return False
            Finally
                If lConnection.State = ConnectionState.Open Then
                    lConnection.Close()
                End If
            End Try
        End Using
    End Function

#End Region
#Region "IDisposable Support"
    Private disposedValue As Boolean = False        ' 检测冗余的调用

    ' IDisposable
    Protected Overridable Sub Dispose(disposing As Boolean)
        If Not Me.disposedValue Then
            _globalEvent = Nothing
            ' Child objects are disposed only on explicit disposal, but the references are always
            ' dropped.
            If mInitOK Then
                RemoveHandler mBase.mSystemTimer.eOverDay, AddressOf ClearHistoryData
            End If
            If disposing Then
                If mDBUpdate IsNot Nothing Then
                    mDBUpdate.Dispose()
                End If
                If mDBConnection IsNot Nothing Then
                    mDBConnection.Dispose()
                End If
                If mDBSpace IsNot Nothing Then
                    mDBSpace.Dispose()
                End If
            End If
            mDBSpace = Nothing
            mDBConnection = Nothing
            mDBUpdate = Nothing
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

    ''' <summary>
    ''' Only the common module's backupDatabase timer type starts a backup. It passes True so errors
    ''' are logged rather than thrown.
    ''' </summary>
    Private Sub _globalEvent_eGlobalTimer(sender As Object, e As TimerEventArgs) Handles _globalEvent.eGlobalTimer
        If e.mModule = ExtendModuleEnum.common Then
            Select Case CType(e.mTimerType, CommTimer.EnumCommTimerType)
                Case CommTimer.EnumCommTimerType.backupDatabase
                    backupDB(True)
            End Select
        End If
    End Sub

    Public Property mHalt As Boolean Implements ISoldier.mHalt
        Get
            Return _mHalt
        End Get
        Set(value As Boolean)
            _mHalt = value
        End Set
    End Property
    Public Sub New(pConnectionString As String)
        _ConnectionString = pConnectionString
    End Sub

    Private _mHalt As Boolean
    Private _mInitOK As Boolean

    Public Property mInitOK As Boolean Implements ISoldier.mInitOK
        Get
            Return _mInitOK
        End Get
        Set(value As Boolean)
            _mInitOK = value
        End Set
    End Property

    Private Sub ClearHistoryData(sender As Object, e As EventArgs)
        If mBase.mHalt Then
            Return
        End If
        ' The cutoff is now minus the configured month count; with a setting of 3, data older than
        ' three months before this moment is removed.
        Dim lOverDate As Date = Date.Now.AddMonths(-mBase.mGlobalProperty.mClearHistoryBeforeMonth)
        ' The lock keeps history clearing from overlapping a backup. System extensions are cleared
        ' first, then outer extensions, then the base's own data.
        SyncLock mBase.mLockConnection
            For Each ic As ICommander In mBase.mySystemExtend.Values
                ic.clearHistory(lOverDate)
            Next
            For Each ic As ICommander In mBase.myOuterExtend.Values
                ic.clearHistory(lOverDate)
            Next
            mBase.clearHistory(lOverDate)
        End SyncLock
        mBase.mAppLog.addSystemLog(EMLogType.timer, ExtendModuleEnum.common, String.Format("清除了{0}之前的历史数据", lOverDate))
    End Sub


End Class
