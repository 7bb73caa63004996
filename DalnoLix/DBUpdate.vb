' Compares the schema version reported by the database's FunVersion function with the version this
' code supports (128) and upgrades older schemas. needUpdate reads and stores the version. init
' uses it to offer an upgrade dialog or to warn about a newer database. updateDB relies on the
' stored value to choose which embedded scripts to run, so needUpdate must run before updateDB on
' the same instance.
Imports System.ComponentModel
Imports System.Data.SqlClient

Public Class DBUpdate
    Implements IArm
    Public Const mDBVersionCompatible As Integer = 128 '适应的数据库版本
    Private _dbVersionNow As Integer
    Public Function init() As Boolean Implements IArm.init
        ' Reads the current connection string because DBConnection may have replaced it before
        ' this runs.
        If Me.needUpdate(mBase.connectionString) Then
            Dim lDlg As New DlgDBUpdate
            Try
                If lDlg.ShowDialog = Windows.Forms.DialogResult.OK Then
                    mBase.mAppLog.addSystemLog(EMLogType.update, ExtendModuleEnum.common, "升级了数据库。")
                Else
                    ' Declining the upgrade is allowed; only answering No to continuing stops
                    ' startup.
                    If MsgBox("您选择了不升级数据库，可能无法正常运行，是否继续运行本系统。", MsgBoxStyle.YesNo, mBase.getExtendName) = MsgBoxResult.No Then
                        Return False '结束程序
                    End If
                End If
                Return True
            Finally
                lDlg.Dispose()
            End Try
        Else
            ' Reached only when no update is needed, so _dbVersionNow is 128 or higher; anything
            ' above 128 warns the user.
            If _dbVersionNow > mDBVersionCompatible Then
                If MsgBox("您连接的是新版本的数据库，继续执行将碰到不可知的错误，是否继续？", MsgBoxStyle.YesNo, mBase.appTitle) = MsgBoxResult.No Then
                    Return False '结束程序
                End If
            End If
        End If
        Return True
    End Function
    ''' <summary>
    ''' 数据库从122版本开始使用该升级功能
    ''' </summary>
    Public Sub updateDB(pWorker As BackgroundWorker)
        Dim lResList As New List(Of String)
        ' The thresholds add up: a database at 125 skips the first three blocks and gets the
        ' scripts for 126, 127 and 128. Every run ends with the script that stamps the version as
        ' 128.
        If _dbVersionNow < 122 Then
            Throw New Exception("数据库版本122，无法升级到当前版本。")
        End If
        If _dbVersionNow < 123 Then
            lResList.Add(My.Resources.TM_Tank_Data_2014_12)
            lResList.Add(My.Resources.TM_Config_Rang_Create_2014_12)
            lResList.Add(My.Resources.TM_Tank_Data_History_2014_12)
            lResList.Add(My.Resources.TM_Tank_Data_ShortHistory_2014_12)
            lResList.Add(My.Resources.TM_Tank_Data_Snape_2014_12)
            lResList.Add(My.Resources.TM_Gauge_Data_2015_1_12)
            lResList.Add(My.Resources.TM_Gauge_Data_History_2015_1_12)
            lResList.Add(My.Resources.TM_Gauge_LTD_Data_2015_1_12)
            lResList.Add(My.Resources.TM_Gauge_Plus_Data_2015_1_12)
            lResList.Add(My.Resources.Base_Tank_2015_1_18)
        End If
        If _dbVersionNow < 124 Then
            lResList.Add(My.Resources.Alarm_Config_2015_2_1)
        End If
        If _dbVersionNow < 125 Then
            lResList.Add(My.Resources.Alarm_Config_2015_08_01)
            lResList.Add(My.Resources.Base_Tank_2015_08_01)
            lResList.Add(My.Resources.TM_Gauge_Config_2015_08_01)
        End If
        If _dbVersionNow < 126 Then
            lResList.Add(My.Resources.TM_Gauge_Config_2015_11_5)
            lResList.Add(My.Resources.Base_Tank_2015_11_5)
            lResList.Add(My.Resources.ArcDepartments_Drop)
            lResList.Add(My.Resources.TM_Gauge_Data_2015_11_6)
            lResList.Add(My.Resources.TM_Gauge_LTD_Data_2015_11_6)
            lResList.Add(My.Resources.TM_Gauge_Plus_Data_2015_11_6)
            lResList.Add(My.Resources.TM_Tank_Data_2015_11_6)
            lResList.Add(My.Resources.TM_Tank_Data_2015_11_13)
            lResList.Add(My.Resources.TM_Tank_Data_History_2015_11_13)
            lResList.Add(My.Resources.TM_Tank_Data_ShortHistory_2015_11_13)
        End If
        If _dbVersionNow < 127 Then
            lResList.Add(My.Resources.Config_Communication_2015_12_10)
            lResList.Add(My.Resources.TM_Gauge_Config_AddOpc_2015_12_14)
            lResList.Add(My.Resources.Config_OPCClientConnectInfo_Create_2015_12_18)
            lResList.Add(My.Resources.ArcGoodsInfos_AddExtend_2015_12_19)
        End If
        If _dbVersionNow < mDBVersionCompatible Then
            lResList.Add(My.Resources.TM_Tank_Data_Snape_AddInnerExtend_2016_2_17)
            lResList.Add(My.Resources.TM_Tank_Data_History_AddInnerExtend_2016_2_17)
            lResList.Add(My.Resources.TM_Tank_Data_ShortHistory_AddInnerExtend_2016_2_17)
            lResList.Add(My.Resources.TM_Gauge_Data_History_AddInnerExtend_2016_2_18)
        End If

        lResList.Add(String.Format(My.Resources.UpdateDBVersion, mDBVersionCompatible))
        Dim lTotalCommands As New List(Of String)
        ' ReportProgress throws unless the worker has WorkerReportsProgress enabled.
        pWorker.ReportProgress(1)
        For Each lText In lResList
            ' Each script is cut on GO plus CRLF into separate batches, because SqlCommand cannot
            ' run the GO separator.
            Dim lCommandTextList As String() = lText.Split(New String() {"GO" & vbCrLf}, StringSplitOptions.RemoveEmptyEntries)
            If lCommandTextList IsNot Nothing AndAlso lCommandTextList.Length > 0 Then
                For Each temCommand In lCommandTextList
                    lTotalCommands.Add(temCommand)
                Next
                pWorker.ReportProgress(1)
            End If
        Next
        Using lConnection = mBase.getNewConnection()
            Dim lComm As SqlCommand = lConnection.CreateCommand
            lComm.CommandType = CommandType.Text
            ' Allows ten seconds per batch; with 40 batches, each single command may take up to
            ' 400 seconds.
            lComm.CommandTimeout = lTotalCommands.Count * 10
            ' All batches share one transaction, so a failure anywhere rolls back the whole
            ' upgrade and is rethrown.
            Dim lTransaction As SqlTransaction = lConnection.BeginTransaction()
            Try
                lComm.Transaction = lTransaction
                For Each lCmdText In lTotalCommands
                    pWorker.ReportProgress(1)
                    lComm.CommandText = lCmdText
                    lComm.ExecuteNonQuery()
                Next

                lTransaction.Commit()
            Catch ex As Exception
                lTransaction.Rollback()
                Throw ex
            End Try
        End Using
        pWorker.ReportProgress(1)
    End Sub
    Public Function needUpdate(pConnString As String) As Boolean
        Try
            _dbVersionNow = getDBVersion(pConnString)
        Catch ex As Exception
            ' Any failure reading the version, such as a missing function, becomes this exception
            ' with the original as its inner exception. DBConnection.isMyDatabase relies on this
            ' throw to reject the wrong database.
            Throw New Exception("无法识别的数据库,请联系系统管理员。", ex)
        End Try
        If mDBVersionCompatible > _dbVersionNow Then
            Return True
        End If
        Return False
    End Function
    Private Function getDBVersion(pConnString As String) As Integer
        Using lConnection As New SqlConnection(pConnString)
            Dim lComm As SqlCommand = lConnection.CreateCommand
            lComm.CommandType = CommandType.Text
            lComm.CommandText = "Select dbo.[FunVersion]()"
            Try
                lConnection.Open()
                ' The scalar is converted to Integer on return. A NULL or non-numeric result fails
                ' the conversion and surfaces through needUpdate.
                Return lComm.ExecuteScalar
            Finally
                If lConnection.State = ConnectionState.Open Then
                    lConnection.Close()
                End If
            End Try
        End Using
    End Function
#Region "IDisposable Support"
    Private disposedValue As Boolean ' 检测冗余的调用

    ' IDisposable
    Protected Overridable Sub Dispose(disposing As Boolean)
        If Not Me.disposedValue Then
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
