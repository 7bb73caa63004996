' Runs a one-second polling loop over the timer configuration rows in mDSTankTimer and manages one
' database-backup schedule row among them. Each tick pauses the timer, lets the base class process
' repeating and one-shot entries through runRepeatTime and runOneTimer, then restarts the timer.
' sendTimer logs a row and hands it to a thread-pool thread, which raises the global timer event
' for the common module.
Imports System.Timers
Imports System.Threading
Imports Lorvinix.ShareModel
''' <summary>
''' 触发的计时机制，到时激活事件
''' </summary>
''' <remarks></remarks>
Public Class CommTimer
    Inherits UserTimerBase
    Protected WithEvents _Timer As System.Timers.Timer
    Public Overrides Function run() As Boolean
        ' A 1000 ms interval checks schedules about once a second; calling run again replaces the
        ' instance, and WithEvents moves the Elapsed handler to the new one.
        _Timer = New System.Timers.Timer(1000)
        _Timer.Start()
        Return True
    End Function
    Enum EnumCommTimerType
        backupDatabase = 1
    End Enum
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Set before the disposed check, so a tick already queued returns at its first line.
        _Halt = True
        If Not Me.disposedValue Then
            If disposing Then
                If _Timer IsNot Nothing Then
                    _Timer.Stop()
                End If
            End If
            _Timer = Nothing
        End If
        Me.disposedValue = True
        MyBase.Dispose(disposing)
    End Sub

    Private Sub _Timer_Elapsed(ByVal sender As Object, ByVal e As System.Timers.ElapsedEventArgs) Handles _Timer.Elapsed
        If _Halt Then Return
        If _suspend Then Return
        If _Timer Is Nothing Then Return
        ' Stopping during the work keeps a slow pass from overlapping the next tick; restarting in
        ' Finally keeps the loop alive after an exception.
        _Timer.Stop()
        Try
            runRepeatTime()
            runOneTimer()
        Catch ex As Exception
            MyHub.mBase.mDebugLog.writerError("TankTimer._Timer_Elapsed", ex)
        Finally
            ' Copied to a local so that a Dispose setting _Timer to Nothing after the check cannot
            ' make Start dereference Nothing.
            Dim theTimer As System.Timers.Timer = _Timer
            If Not disposedValue AndAlso theTimer IsNot Nothing Then
                theTimer.Start()
            End If
        End Try
    End Sub
    Private _databaseBackupGID As Guid
    Public Sub setDatabaseBackupTimer(ByVal pCaption As String, ByVal pTimer As String)
        ' An existing row keyed by _databaseBackupGID is reused and keeps its creation fields;
        ' only a missing row gets new creator and timestamps before the shared fields are
        ' overwritten.
        Dim theRow As DSTimer.Config_TimerRow = mDSTankTimer.Config_Timer.FindByfGID(_databaseBackupGID)
        If theRow Is Nothing Then
            theRow = mDSTankTimer.Config_Timer.NewConfig_TimerRow
            theRow.fGID = _databaseBackupGID
            theRow.fCreateTime = Date.Now
            theRow.fCreator = MyHub.mBase.user.userName
            theRow.fLastTime = Date.Now
        End If
        theRow.fCaption = pCaption
        theRow.fModule = mExtendModule
        theRow.fObjGID = _databaseBackupGID
        theRow.fRemark = ""
        theRow.fStatus = 1
        theRow.fOne = False
        theRow.fOneTime = Date.Now
        theRow.fCustomData = String.Empty
        theRow.fTimer = pTimer
        theRow.fTimerType = EnumCommTimerType.backupDatabase
        theRow.fUpdateTime = Date.Now
        theRow.fUpdator = MyHub.mBase.user.userName
        addTimer(theRow)
    End Sub
    Public Function getDatabaseBackupTimer() As DSTimer.Config_TimerRow
        Return mDSTankTimer.Config_Timer.FindByfGID(_databaseBackupGID)
    End Function
    Public Sub clearDatabaseBackupTimer()
        Dim theRow As DSTimer.Config_TimerRow = mDSTankTimer.Config_Timer.FindByfGID(_databaseBackupGID)
        If theRow IsNot Nothing Then
            deleteTimer(theRow)
        End If

    End Sub

    Protected Overrides Sub sendTimer(ByVal pRow As DSTimer.Config_TimerRow)
        If pRow Is Nothing Then Return
        Dim theTimerType As EnumCommTimerType = CType(pRow.fTimerType, CommTimer.EnumCommTimerType)
        MyHub.mBase.mAppLog.addSystemLog(EMLogType.timer, ExtendModuleEnum.common, String.Format("执行定时事件{0}", theTimerType.ToString))
        ' The thread-pool handoff keeps event subscribers from holding up the caller.
        ThreadPool.QueueUserWorkItem(AddressOf sendTimerSecond, pRow)
    End Sub
    Protected Overrides Sub sendTimerSecond(ByVal pState As Object)
        If pState Is Nothing Then Return
        Dim theRow As DSTimer.Config_TimerRow = CType(pState, DSTimer.Config_TimerRow)
        Dim theTimerType As EnumCommTimerType = CType(theRow.fTimerType, CommTimer.EnumCommTimerType)

        MyHub.mBase.mGlobalEvent.raiseGlobalTimer(Me, ExtendModuleEnum.common, theRow)
    End Sub
End Class
