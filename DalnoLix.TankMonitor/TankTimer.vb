' Drives scheduled tank-monitor tasks from a one-second System.Timers.Timer. Ticks do their checks
' only on the server instance, and not while remoting is active in the client role. Each tick
' stops the timer, runs runRepeatTime and then runOneTimer, and restarts the timer in Finally.
' sendTimer either exports or prints the real-time report on the calling thread, or queues the row
' for a thread-pool worker that raises a global timer event. createTimer opens a modal dialog for
' defining a timer on an object.
Imports System.Timers
Imports Lorvinix.ShareModuleV200
Imports DalnoLix.Entity
Imports DalnoLix.Entity.EnumTankMonitor
Imports System.Threading
Public Class TankTimer
    Inherits UserTimerBase

    ''' <summary>
    ''' 定时器
    ''' </summary>
    ''' <remarks></remarks>
    Protected WithEvents _Timer As System.Timers.Timer
    ''' <summary>
    ''' Set by Dispose so that the timer is released only once.
    ''' </summary>
    Private _disposed As Boolean = False

    Public Overrides Function run() As Boolean
        ' Interval is 1000 ms; assigning the WithEvents field wires Elapsed to _Timer_Elapsed.
        _Timer = New System.Timers.Timer(1000)
        _Timer.Start()
        Return True
    End Function

    Private Sub _Timer_Elapsed(sender As Object, e As System.Timers.ElapsedEventArgs) Handles _Timer.Elapsed
        ' Returning here, before Stop, leaves the timer ticking, so checks resume as soon as the
        ' halt clears.
        If mHalt Then
            Return
        End If
        ' Covers the field being cleared by Dispose while an Elapsed event is still pending.
        If _Timer Is Nothing Then
            Return
        End If
        ' While the timer is stopped, the next interval counts from when this work ends, because
        ' Finally restarts it.
        _Timer.Stop()
        Try
            ' Returns inside Try still run Finally, so the timer restarts and checks again a
            ' second later.
            If _Halt Then
                Return
            End If
            If _suspend Then
                Return
            End If
            'if not server
            If Not mBase.mLocalIsServer Then
                Return
            End If

            ' An active remoting link in the client role also skips scheduling on this instance.
            If Not (mModuleMain.mRemoting Is Nothing) AndAlso mModuleMain.mRemoting.mIsActive AndAlso mModuleMain.mRemoting.mIsClient Then
                Return
            End If
            runRepeatTime()
            runOneTimer()
        Catch ex As Exception
            ' Errors are logged, and the timer still restarts in Finally.
            mBase.mDebugLog.writeOftenError(Me, ex, "TankTimer.Timer", "TankTimer.Timer")
        Finally
            ' Once disposedValue is set the timer is not restarted, so a disposed instance stops
            ' ticking.
            If Not disposedValue Then
                _Timer.Start()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Shows FrmTimerModify modally, preset with the caption, object id and timer type, with this
    ''' instance as its mTimer. Errors are logged and shown in a message box, and the dialog is
    ''' disposed either way.
    ''' </summary>
    Public Sub createTimer(ByVal pCaption As String, ByVal pObjGID As System.Guid, ByVal pTimerType As EnumTankMonitor.EnumTankTimerType)
        Dim frmModify As New FrmTimerModify
        frmModify.setCaption(pCaption)
        frmModify.setObjGID(pObjGID)
        frmModify.setTimerType(pTimerType)
        frmModify.mTimer = Me
        Try
            If frmModify.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                frmModify.Close()
            End If
        Catch ex As Exception
            mBase.mDebugLog.writerError("FrmTimer.Add", ex)
            MsgBox("添加定时任务时出现错误：" + ex.Message, MsgBoxStyle.OkOnly, mBase.appTitle)
        Finally
            frmModify.Dispose()
        End Try
    End Sub


    Public Sub New()
        mExtendModule = mModuleMain.getExtendKey()
    End Sub

    ''' <summary>
    ''' A second call only forwards to the base. Clearing _Timer makes a late Elapsed event hit the
    ''' Nothing guard.
    ''' </summary>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If Not Me._disposed Then
            If Not (Me._Timer Is Nothing) Then
                Me._Timer.Dispose()
            End If
            Me._Timer = Nothing
            Me._disposed = True
        End If
        MyBase.Dispose(disposing)
    End Sub

    Protected Overrides Sub sendTimer(ByVal pRow As DSTimer.Config_TimerRow)
        If pRow Is Nothing Then Return
        Dim EventType = CType(pRow.fTimerType, EnumTankMonitor.EnumTankTimerType)
        mBase.mDebugLog.writerTrace("触发定时器" & DateTime.Now.ToString(), "Timer")
        mBase.mAppLog.addSystemLog(DalnoLix.Contracts.Base.EMLogType.Notice, DalnoLix.Contracts.Base.ExtendModuleEnum.TankMonitor, String.Format("执行定时事件{0}", EventType.ToString))
        ' Report export runs on the calling thread and creates a form there; every other timer
        ' type is queued on the thread pool.
        If EventType = EnumTankTimerType.RealReportExport Then
            RealPortExport(pRow)
        Else
            ThreadPool.QueueUserWorkItem(AddressOf Me.sendTimerSecond, pRow)
        End If
    End Sub

    Protected Overrides Sub sendTimerSecond(ByVal pState As Object)
        If pState Is Nothing Then Return
        ' The state is the row passed to QueueUserWorkItem in sendTimer.
        Dim pRow As DSTimer.Config_TimerRow = CType(pState, DSTimer.Config_TimerRow)
        Dim EventType = CType(pRow.fTimerType, EnumTankMonitor.EnumTankTimerType)

        Try
            mBase.mGlobalEvent.raiseGlobalTimer(Me, mModuleMain.getExtendKey, pRow)
        Catch ex As Exception
            ' An exception escaping a thread-pool work item ends the process, so all of them are
            ' caught, and logging happens only if the logger exists.
            If (Not mBase Is Nothing) AndAlso (Not mBase.mDebugLog Is Nothing) Then
                mBase.mDebugLog.writeOftenError(Me, ex, "", "TankTimer.sendTimerByThread")
            End If
        End Try
    End Sub

    Private Sub RealPortExport(ByVal pRow As DSTimer.Config_TimerRow)
        Try
            ' Mode 1 exports the report and mode 2 prints it; any other value does nothing. The
            ' minimized form is closed in Finally even if the export or print fails.
            If mModuleMain.mProperty.mRealReportExportMode = 1 Then
                Dim frmReport As New FrmRealReport
                Try
                    frmReport.WindowState = FormWindowState.Minimized
                    frmReport.exportReport()
                    mBase.mAppLog.writeLog("定时输出即时报表", mModuleMain.getExtendKey)
                Finally
                    frmReport.Close()
                End Try
            ElseIf mModuleMain.mProperty.mRealReportExportMode = 2 Then
                Dim frmReport As New FrmRealReport
                Try
                    frmReport.WindowState = FormWindowState.Minimized
                    frmReport.printReport()
                    mBase.mAppLog.writeLog("定时打印输出即时报表", mModuleMain.getExtendKey)
                Finally
                    frmReport.Close()
                End Try
            End If
        Catch ex As Exception
            ' Details go to the debug log, and a short notice goes to the application log.
            mBase.mDebugLog.writerError(Me, ex, "定时输出报表")
            mBase.mAppLog.writeLog("定时打印输出即时报表时出现错误，请查看错误文件查找原因。", mModuleMain.getExtendKey)
        End Try
    End Sub

End Class
