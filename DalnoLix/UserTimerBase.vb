''' <summary>
''' Base class for timer schedulers that keep one extend module's timer rows in two in-memory
''' tables. Repeating rows live in mDSTankTimer under mRWLockTimer, and one-shot rows live in
''' mDSOneTimer under mRWLockOneTimer. init loads both tables through the shared table adapter. The
''' protected passes runRepeatTime and runOneTimer pick the due rows, hand each one to the derived
''' sendTimer, and write the changes back through the adapter. Repeating schedules are
''' fixed-position strings: "D" marks a calendar point with optional wildcards and "G" marks an
''' interval. The create helpers build these strings, the substring getters read them back, and
''' compareTimer tests them against the clock.
''' </summary>
Public MustInherit Class UserTimerBase
    Implements IDisposable
    Implements DalnoLix.ICaptain

    ''' <summary>
    ''' Repeating rows for this module, filled by FillModuleTimer in init; runRepeatTime,
    ''' deleteTimer and both addTimer overloads change it under mRWLockTimer.
    ''' </summary>
    Public mDSTankTimer As New DSTimer

    ''' <summary>
    ''' 正在等待定时执行的一次性定时任务
    ''' </summary>
    ''' <remarks></remarks>
    Public mDSOneTimer As New DSTimer
    ''' <summary>
    ''' Each acquisition in this class uses TryEnter with a 5000 ms timeout; when the timeout
    ''' passes, the guarded work is skipped without an error.
    ''' </summary>
    Public mRWLockTimer As New System.Threading.ReaderWriterLockSlim(CType(-1, System.Threading.LockRecursionPolicy))
    ''' <summary>
    ''' compareTimer takes this lock's write mode while runRepeatTime already holds mRWLockTimer, so
    ''' the two can be held together in that order.
    ''' </summary>
    Public mRWLockOneTimer As New System.Threading.ReaderWriterLockSlim(CType(-1, System.Threading.LockRecursionPolicy))
    ''' <summary>
    ''' Shared by both tables; disposeForRestart disposes it and sets it to Nothing, and init
    ''' recreates it and rebinds its connection before any fill.
    ''' </summary>
    Protected _Adapter As New DalnoLix.DSTimerTableAdapters.Config_TimerTableAdapter
    ''' <summary>
    ''' Filter passed to both fills and stamped into fModule of every new row, so setExtendModule
    ''' has to run before init for the filter to take effect.
    ''' </summary>
    Public mExtendModule As ExtendModuleEnum = ExtendModuleEnum.common

    Protected Sub New()

    End Sub

    Protected Sub setExtendModule(ByVal pExtend As ExtendModuleEnum)
        mExtendModule = pExtend

    End Sub


    ''' <summary>
    ''' Loads repeating rows for the module and one-shot rows selected by the current time and the
    ''' module. Callers get False, the Boolean default, because no result is assigned.
    ''' </summary>
    Public Overridable Function init() As Boolean Implements DalnoLix.ICaptain.init
        If _Adapter Is Nothing Then _Adapter = New DalnoLix.DSTimerTableAdapters.Config_TimerTableAdapter
        _Adapter.Connection = MyHub.mBase.connection
        _Adapter.FillModuleTimer(mDSTankTimer.Config_Timer, Me.mExtendModule)
        _Adapter.fillOneTimer(mDSOneTimer.Config_Timer, DateTime.Now, Me.mExtendModule)


    End Function

    ''' <summary>
    ''' init must follow disposeForRestart because it recreates the adapter that was just released;
    ''' otherwise later Update calls would find _Adapter set to Nothing.
    ''' </summary>
    Public Overridable Sub restart() Implements DalnoLix.ICaptain.restart
        Me.disposeForRestart()
        Me.init()
        Me.run()
    End Sub

    ''' <summary>
    ''' Set by suspend and cleared by comeback; createOneTimer brackets its insert with both. No
    ''' code in this class reads it, so any pausing effect is up to derived classes.
    ''' </summary>
    Protected _suspend As Boolean = False
    Public Overridable Function comeback() As Boolean Implements DalnoLix.ICaptain.comeback
        _suspend = False

    End Function
    Public Overridable Function suspend() As Boolean Implements DalnoLix.ICaptain.suspend
        _suspend = True

    End Function

    ''' <summary>
    ''' Does nothing here and returns False; derived classes override it to start their own checks.
    ''' </summary>
    Public Overridable Function run() As Boolean Implements DalnoLix.ICaptain.run

    End Function

    ''' <summary>
    ''' Called for each due row by runOneTimer and runRepeatTime. In runOneTimer, a throw leaves the
    ''' row at status 1. In runRepeatTime, fLastTime has already been advanced before the call.
    ''' </summary>
    Protected MustOverride Sub sendTimer(ByVal pRow As DSTimer.Config_TimerRow)

    ''' <summary>
    ''' Its single Object parameter matches the System.Threading.TimerCallback shape; nothing in
    ''' this class calls it.
    ''' </summary>
    Protected MustOverride Sub sendTimerSecond(ByVal pState As Object)


    ''' <summary>
    ''' Guards Dispose against repeated work; disposeForRestart resets it to False so an instance
    ''' can be disposed again after a restart.
    ''' </summary>
    Protected disposedValue As Boolean = False        ' To 检测冗余的调用
    ' IDisposable
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        ' When disposing, disposeForRestart releases the adapter first and then both datasets are
        ' disposed; the two locks are disposed and all four fields cleared whether or not
        ' disposing is set.
        If Not Me.disposedValue Then
            If disposing Then
                Me.disposeForRestart()
                If Me.mDSTankTimer IsNot Nothing Then
                    Me.mDSTankTimer.Dispose()
                End If
                If Me.mDSOneTimer IsNot Nothing Then
                    Me.mDSOneTimer.Dispose()
                End If
            End If

            If Me.mRWLockTimer IsNot Nothing Then Me.mRWLockTimer.Dispose()
            Me.mRWLockTimer = Nothing
            If Me.mRWLockOneTimer IsNot Nothing Then Me.mRWLockOneTimer.Dispose()
            Me.mRWLockOneTimer = Nothing
            Me.mDSTankTimer = Nothing
            Me.mDSOneTimer = Nothing
        End If
        ' Set last because the disposeForRestart call above resets it to False.
        Me.disposedValue = True


    End Sub

#Region " IDisposable Support "


    ' 请勿更改此代码。将清理代码放入以上 Dispose(ByVal disposing As Boolean) 中。
    Public Sub Dispose() Implements IDisposable.Dispose
        ' 请勿更改此代码。将清理代码放入以上 Dispose(ByVal disposing As Boolean) 中。
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

#End Region


    ''' <summary>
    ''' The upgradeable read lock lets other readers scan the table during the pass, and the thread
    ''' upgrades to write mode only while it changes a row or reloads the table. For example, a row
    ''' at status 1 with fOneTime 10:00:00, checked at 10:00:03, passes every filter and is sent. It
    ''' is then marked 5, and after that it is filtered out.
    ''' </summary>
    Protected Sub runOneTimer()
        Try
            If Me.mRWLockOneTimer.TryEnterUpgradeableReadLock(5000) Then
                Try
                    Dim lNeedUpdate As Boolean = False

                    For Each lRow In Me.mDSOneTimer.Config_Timer
                        ' Reading fields of a deleted DataRow throws, so such rows are skipped
                        ' before any field access.
                        If lRow.RowState = DataRowState.Deleted Then Continue For
                        If lRow.fStatus <> 1 Then Continue For
                        If Not lRow.fOne Then Continue For
                        ' CompareTo is positive only while fOneTime is still in the future; equal
                        ' or earlier times fire.
                        If lRow.fOneTime.CompareTo(DateTime.Now) > 0 Then Continue For
                        Try
                            Me.sendTimer(lRow)
                            ' A write lock can be entered from upgradeable mode on the same
                            ' thread. If it times out, the status stays 1, but lNeedUpdate is
                            ' still set below, so the table is still written back.
                            If Me.mRWLockOneTimer.TryEnterWriteLock(5000) Then
                                Try
                                    lRow.fStatus = 5
                                    lRow.fLastTime = DateTime.Now
                                Finally
                                    Me.mRWLockOneTimer.ExitWriteLock()
                                End Try
                            End If

                        Catch lE As System.ApplicationException
                            MyHub.mBase.mDebugLog.writerError("TankTimer.runOneTimer.2", lE, "多线程冲突,不能获取mRWLockTimer写锁")
                        Catch ex As Exception
                            ' Continue For skips lNeedUpdate for this row, and its status stays 1,
                            ' so the row is offered again on the next pass.
                            MyHub.mBase.mDebugLog.writeOftenError("TankTimer.runOneTimer.4", ex, Me.mExtendModule.ToString, "TankTimer.runOneTimer.4")
                            Continue For
                        End Try
                        lNeedUpdate = True
                    Next
                    If lNeedUpdate Then
                        Try
                            If Me.mRWLockOneTimer.TryEnterWriteLock(5000) Then
                                Try
                                    ' Update pushes the status 5 changes, and fillOneTimer then
                                    ' reloads pending rows with the current time; both run inside
                                    ' the write lock so no reader sees the table mid-reload.
                                    Me._Adapter.Update(Me.mDSOneTimer.Config_Timer)
                                    Me._Adapter.fillOneTimer(Me.mDSOneTimer.Config_Timer, DateTime.Now, Me.mExtendModule)
                                Finally
                                    Me.mRWLockOneTimer.ExitWriteLock()
                                End Try
                            End If
                        Catch lE As System.ApplicationException
                            MyHub.mBase.mDebugLog.writerError("TankTimer.runOneTimer.3", lE, "多线程冲突,不能获取mRWLockTimer写锁")
                        End Try
                    End If
                Finally
                    Me.mRWLockOneTimer.ExitUpgradeableReadLock()
                End Try
            End If
        Catch lE As System.ApplicationException
            MyHub.mBase.mDebugLog.writerError("TankTimer.runOneTimer.1", lE, "多线程冲突,不能获取mRWLockTimer读锁")
        End Try

    End Sub

    ''' <summary>
    ''' Holds the write lock for the whole pass, unlike runOneTimer, since compareTimer may rewrite
    ''' fLastTime while rows are scanned. Only status 1 rows with fOne False are considered, and the
    ''' table is written back only when at least one row fired.
    ''' </summary>
    Protected Sub runRepeatTime()
        Try
            If Me.mRWLockTimer.TryEnterWriteLock(5000) Then
                Try
                    Dim lNeedUpdate As Boolean = False
                    For Each lRow In Me.mDSTankTimer.Config_Timer
                        If lRow.RowState = DataRowState.Deleted Then Continue For
                        If lRow.fStatus <> 1 Then Continue For

                        If Not lRow.fOne Then
                            If Me.compareTimer(lRow) Then
                                Try
                                    ' Stamped before sendTimer, so a send that throws still counts
                                    ' as a run and compareTimer will not match the row again until
                                    ' its window or interval comes round.
                                    lRow.fLastTime = DateTime.Now
                                    Me.sendTimer(lRow)
                                Catch ex As Exception
                                    MyHub.mBase.mDebugLog.writerError("TankTimer._Timer_Elapsed.2", ex, Me.mExtendModule.ToString)
                                End Try
                                lNeedUpdate = True
                            End If
                        End If
                    Next
                    If lNeedUpdate Then
                        ' Outside the inner Try, only an ApplicationException from Update is
                        ' caught by the outer handler; the Finally still releases the lock either
                        ' way.
                        Me._Adapter.Update(Me.mDSTankTimer.Config_Timer)
                    End If
                Finally
                    Me.mRWLockTimer.ExitWriteLock()
                End Try
            End If
        Catch lE As System.ApplicationException
            MyHub.mBase.mDebugLog.writerError("TankTimer.runRepeatTime.1", lE, Me.mExtendModule.ToString)
        End Try


    End Sub

    ''' <summary>
    ''' Builds a one-shot row with fOne True, status 1, fOneTime as the firing moment and an empty
    ''' fTimer. It adds the row to mDSOneTimer and inserts it through pTrans under the write lock.
    ''' The result is True when Insert reports at least one row. A lock timeout returns False with
    ''' nothing added, and any exception is logged and rethrown wrapped, while comeback still runs
    ''' in Finally.
    ''' </summary>
    Public Function createOneTimer(ByVal pCaption As String, ByVal pObjGID As Guid, ByVal pTime As DateTime, ByVal pType As Integer, ByVal pTrans As System.Data.SqlClient.SqlTransaction) As Boolean
        Try
            Me.suspend()
            Dim lRow As DSTimer.Config_TimerRow
            lRow = Me.mDSOneTimer.Config_Timer.NewConfig_TimerRow
            lRow.fGID = Guid.NewGuid
            lRow.fCaption = pCaption
            lRow.fCreateTime = DateTime.Now
            lRow.fCreator = MyHub.mBase.user.userName
            lRow.fModule = Me.mExtendModule
            lRow.fObjGID = pObjGID
            lRow.fRemark = "Auto One Timer"
            lRow.fStatus = 1
            lRow.fOne = True
            lRow.fOneTime = pTime
            lRow.fTimer = String.Empty
            lRow.fTimerType = pType
            lRow.fUpdateTime = DateTime.Now
            lRow.fUpdator = MyHub.mBase.user.userName
            lRow.fLastTime = DateTime.Now
            lRow.fCustomData = String.Empty
            If Me.mRWLockOneTimer.TryEnterWriteLock(5000) Then
                Try
                    Me.mDSOneTimer.Config_Timer.AddConfig_TimerRow(lRow)
                    Return (Me._Adapter.Insert(lRow, pTrans) > 0)
                Finally
                    Me.mRWLockOneTimer.ExitWriteLock()
                End Try
            End If
        Catch ex As Exception
            MyHub.mBase.mDebugLog.writerError("TankTimer.createOneTimer.1", ex, "多线程冲突")
            Throw New Exception("由于系统繁忙，无法创建定时器", ex)
        Finally
            Me.comeback()
        End Try
    End Function

    ''' <summary>
    ''' Only pRow.fGID is used: the row is looked up again in mDSTankTimer, so the argument may come
    ''' from another copy of the table. Delete marks it and Update(lRow) sends the delete; a user
    ''' log entry is written only when the database reports a change. A lock timeout does nothing.
    ''' </summary>
    Public Sub deleteTimer(ByVal pRow As DSTimer.Config_TimerRow)

        Try
            If Me.mRWLockTimer.TryEnterWriteLock(5000) Then
                Try
                    Dim lKey As Guid = pRow.fGID
                    Dim lRow As DSTimer.Config_TimerRow
                    lRow = Me.mDSTankTimer.Config_Timer.FindByfGID(lKey)

                    lRow.Delete()
                    If Me._Adapter.Update(lRow) > 0 Then
                        MyHub.mBase.mAppLog.addUserLog(EMLogType.delete, MyHub.mMain.getExtendKey, "删除了定时任务" & lKey.ToString)
                    End If
                Finally
                    Me.mRWLockTimer.ExitWriteLock()
                End Try
            End If
        Finally

        End Try


    End Sub

    ''' <summary>
    ''' Adds a repeating row whose fTimer is a "D" or "G" string. fLastTime is set to now, so a "G"
    ''' timer first fires one interval after creation. Only ApplicationException is caught, and a
    ''' lock timeout returns False.
    ''' </summary>
    Public Function addTimer(ByVal pCaption As String, ByVal pObjGID As Guid, ByVal pTimer As String, ByVal pType As Integer, ByVal pTrans As System.Data.SqlClient.SqlTransaction) As Boolean
        Try
            Dim lRow As DSTimer.Config_TimerRow
            lRow = Me.mDSTankTimer.Config_Timer.NewConfig_TimerRow
            lRow.fGID = Guid.NewGuid
            lRow.fCaption = pCaption
            lRow.fCreateTime = DateTime.Now
            lRow.fCreator = MyHub.mBase.user.userName
            lRow.fModule = Me.mExtendModule
            lRow.fObjGID = pObjGID
            lRow.fRemark = "Auto"
            lRow.fStatus = 1
            lRow.fOne = False
            lRow.fOneTime = DateTime.Now
            lRow.fLastTime = DateTime.Now
            lRow.fCustomData = String.Empty
            lRow.fTimer = pTimer
            lRow.fTimerType = pType
            lRow.fUpdateTime = DateTime.Now
            lRow.fUpdator = MyHub.mBase.user.userName
            If Me.mRWLockTimer.TryEnterWriteLock(5000) Then
                Try
                    Me.mDSTankTimer.Config_Timer.AddConfig_TimerRow(lRow)
                    Return (Me._Adapter.Insert(lRow, pTrans) > 0)
                Finally
                    Me.mRWLockTimer.ExitWriteLock()
                End Try
            End If
        Catch lE As System.ApplicationException
            MyHub.mBase.mDebugLog.writerError("TankTimer.createTimer.1", lE, "多线程冲突")
        Finally

        End Try

    End Function
    ''' <summary>
    ''' A detached row is attached first, and then Update runs on the whole table, so any other
    ''' pending changes in mDSTankTimer are also sent in the same call.
    ''' </summary>
    Public Sub addTimer(ByVal pRow As DSTimer.Config_TimerRow)
        Try
            If Me.mRWLockTimer.TryEnterWriteLock(5000) Then
                Try

                    If pRow.RowState = DataRowState.Detached Then
                        Me.mDSTankTimer.Config_Timer.AddConfig_TimerRow(pRow)
                    End If
                    Me._Adapter.Update(Me.mDSTankTimer.Config_Timer)
                Catch ex As Exception
                    Throw ex
                Finally
                    Me.mRWLockTimer.ExitWriteLock()
                End Try
            End If
        Finally

        End Try
    End Sub

    ''' <summary>
    ''' These getters read fixed positions of the 21-character layout: year at 1–4, month at 6–7,
    ''' day at 9–10, hour at 12–13, minute at 15–16 and second at 18–19. For
    ''' "DXXXX年XX月XX日08时30分00秒", getHourString gives "08". Shorter strings make Substring throw.
    ''' </summary>
    Public Shared Function getYearString(ByVal pTimer As String) As String
        Return pTimer.Substring(1, 4)
    End Function
    Public Shared Function getMonthString(ByVal pTimer As String) As String
        Return pTimer.Substring(6, 2)
    End Function
    Public Shared Function getDayString(ByVal pTimer As String) As String
        Return pTimer.Substring(9, 2)
    End Function

    Public Shared Function getHourString(ByVal pTimer As String) As String
        Return pTimer.Substring(12, 2)
    End Function
    Public Shared Function getMinuteString(ByVal pTimer As String) As String
        Return pTimer.Substring(15, 2)
    End Function
    Public Shared Function getSecondString(ByVal pTimer As String) As String
        Return pTimer.Substring(18, 2)
    End Function

    ''' <summary>
    ''' Year and month are fixed to zeros, and the parts are appended unchecked, so each must be two
    ''' characters to keep the positions. createGTimeString("00","01","30","00") gives an interval
    ''' that parseGTime reads as 1 hour 30 minutes.
    ''' </summary>
    Public Shared Function createGTimeString(ByVal pDay As String, ByVal pHour As String, ByVal pMinute As String, ByVal pSecond As String) As String
        Dim lStr As New System.Text.StringBuilder
        lStr.Append("G")
        lStr.Append("0000年")
        lStr.Append("00月")
        lStr.Append(pDay)
        lStr.Append("日")
        lStr.Append(pHour)
        lStr.Append("时")
        lStr.Append(pMinute)
        lStr.Append("分")
        lStr.Append(pSecond)
        lStr.Append("秒")
        Return lStr.ToString
    End Function

    ''' <summary>
    ''' Any field that is not numeric, such as "XX", takes the current clock value, which makes it a
    ''' wildcard. At any moment, "DXXXX年XX月XX日08时30分00秒" parses to today at 08:30:00. Values
    ''' DateTime rejects, such as month 13, make the constructor throw. The string-to-Integer
    ''' assignments rely on implicit conversion.
    ''' </summary>
    Protected Shared Function parseDTime(ByVal pTimer As String) As DateTime
        '"D" & pYear & "年" & pMonth & "月" & pDay & "日" & pHour & "时" & pMinute & "分" & pSecond & "秒"
        Dim lDay As Integer, lHour As Integer, lMinute As Integer, lMonth As Integer, lYear As Integer, lSecond As Integer
        If IsNumeric(UserTimerBase.getYearString(pTimer)) Then
            lYear = UserTimerBase.getYearString(pTimer)
        Else
            lYear = DateTime.Now.Year
        End If

        If IsNumeric(UserTimerBase.getMonthString(pTimer)) Then
            lMonth = UserTimerBase.getMonthString(pTimer)
        Else
            lMonth = DateTime.Now.Month
        End If

        If IsNumeric(UserTimerBase.getDayString(pTimer)) Then
            lDay = UserTimerBase.getDayString(pTimer)
        Else
            lDay = DateTime.Now.Day
        End If

        If IsNumeric(UserTimerBase.getHourString(pTimer)) Then
            lHour = UserTimerBase.getHourString(pTimer)
        Else
            lHour = DateTime.Now.Hour
        End If

        If IsNumeric(UserTimerBase.getMinuteString(pTimer)) Then
            lMinute = UserTimerBase.getMinuteString(pTimer)
        Else
            lMinute = DateTime.Now.Minute
        End If
        If IsNumeric(UserTimerBase.getSecondString(pTimer)) Then
            lSecond = UserTimerBase.getSecondString(pTimer)
        Else
            lSecond = DateTime.Now.Second
        End If
        Return New DateTime(lYear, lMonth, lDay, lHour, lMinute, lSecond)



    End Function


    ''' <summary>
    ''' A field is kept when it has the exact length and is numeric or all X; otherwise the current
    ''' clock value is used, with zero padding. For example, passing hour "8", which is one
    ''' character long, while the clock reads 14:05 writes "14". The year fallback is written
    ''' unpadded, which gives four digits only for years 1000 to 9999.
    ''' </summary>
    Public Shared Function createDTimeString(ByVal pYear As String, ByVal pMonth As String, ByVal pDay As String, ByVal pHour As String, ByVal pMinute As String, ByVal pSecond As String) As String
        Dim lStr As New System.Text.StringBuilder
        lStr.Append("D")

        If pYear.Length = 4 Then
            If IsNumeric(pYear) OrElse pYear = "XXXX" Then
                lStr.Append(pYear)
            Else
                lStr.Append(DateTime.Now.Year)
            End If
        Else
            lStr.Append(DateTime.Now.Year)
        End If
        lStr.Append("年")

        If pMonth.Length = 2 Then
            If IsNumeric(pMonth) OrElse pMonth = "XX" Then
                lStr.Append(pMonth)
            Else
                lStr.Append(DateTime.Now.Month.ToString("00"))
            End If
        Else
            lStr.Append(DateTime.Now.Month.ToString("00"))
        End If
        lStr.Append("月")

        If pDay.Length = 2 Then
            If IsNumeric(pDay) OrElse pDay = "XX" Then
                lStr.Append(pDay)
            Else
                lStr.Append(DateTime.Now.Day.ToString("00"))
            End If
        Else
            lStr.Append(DateTime.Now.Day.ToString("00"))
        End If
        lStr.Append("日")

        If pHour.Length = 2 Then
            If IsNumeric(pHour) OrElse pHour = "XX" Then
                lStr.Append(pHour)
            Else
                lStr.Append(DateTime.Now.Hour.ToString("00"))
            End If
        Else
            lStr.Append(DateTime.Now.Hour.ToString("00"))
        End If
        lStr.Append("时")

        If pMinute.Length = 2 Then
            If IsNumeric(pMinute) OrElse pMinute = "XX" Then
                lStr.Append(pMinute)
            Else
                lStr.Append(DateTime.Now.Minute.ToString("00"))
            End If
        Else
            lStr.Append(DateTime.Now.Minute.ToString("00"))
        End If
        lStr.Append("分")
        If pSecond.Length = 2 Then
            If IsNumeric(pSecond) OrElse pSecond = "XX" Then
                lStr.Append(pSecond)
            Else
                lStr.Append(DateTime.Now.Second.ToString("00"))
            End If
        Else
            lStr.Append(DateTime.Now.Second.ToString("00"))
        End If
        lStr.Append("秒")
        Return lStr.ToString

    End Function

    ''' <summary>
    ''' Produces the same 21-character layout with concrete values and no wildcards.
    ''' </summary>
    Public Shared Function createDTimeString(ByVal pTime As DateTime) As String
        Return "D" & pTime.ToString("yyyy年MM月dd日HH时mm分ss秒")
    End Function

    ''' <summary>
    ''' Year and month are ignored, and any field that is not numeric counts as 0. TimeSpan
    ''' normalises overflow, so a minute field of 90 becomes 1 hour 30 minutes.
    ''' </summary>
    Protected Shared Function parseGTime(ByVal pTimer As String) As TimeSpan
        Dim lDay As Integer, lHour As Integer, lMinute As Integer, lSecond As Integer
        Dim lDayString As String = UserTimerBase.getDayString(pTimer)
        If IsNumeric(lDayString) Then
            lDay = lDayString
        Else
            lDay = 0
        End If
        Dim lHourString As String = UserTimerBase.getHourString(pTimer)
        If IsNumeric(lHourString) Then
            lHour = lHourString
        Else
            lHour = 0
        End If
        Dim lMinuteString As String = UserTimerBase.getMinuteString(pTimer)
        If IsNumeric(lMinuteString) Then
            lMinute = lMinuteString
        Else
            lMinute = 0
        End If

        Dim lSecondString As String = UserTimerBase.getSecondString(pTimer)
        If IsNumeric(lSecondString) Then
            lSecond = lSecondString
        Else
            lSecond = 0
        End If
        Return New TimeSpan(lDay, lHour, lMinute, lSecond)
    End Function

    ''' <summary>
    ''' Checks input interactively. An empty string shows a message and returns False. A "D" string
    ''' needs at least one nonzero digit anywhere, so "DXXXX年XX月XX日00时00分00秒" throws. A "G" string
    ''' throws on a zero interval and asks for confirmation at 60 seconds or less, throwing if the
    ''' user declines. Any other leading character passes.
    ''' </summary>
    Public Shared Function parseTimer(ByVal pTimer As String) As Boolean
        If String.IsNullOrEmpty(pTimer) Then
            MsgBox("无效的定时设置。", MsgBoxStyle.OkOnly, MyHub.mBase.appTitle)
            Return False
        End If
        Select Case pTimer(0)
            Case "D"c
                Dim lNoZero As Boolean = False
                For Each lC In pTimer
                    If Char.IsNumber(lC) Then
                        If lC <> "0"c Then
                            lNoZero = True
                            Exit For
                        End If
                    End If
                Next
                If Not lNoZero Then
                    Throw New Exception("设置<每当>定时类型时，不能设置无法执行的无意义的时间。")
                End If
            Case "G"c
                Dim lTimeSpan As TimeSpan = parseGTime(pTimer)
                If lTimeSpan.TotalSeconds = 0 Then
                    Throw New Exception("设置<每隔>定时类型时，不能设置无法执行的无意义的时间。")
                ElseIf lTimeSpan.TotalSeconds <= 60 Then
                    If MsgBox("当前间隔时间小于1分钟，不推荐设置如此小的间隔时间，是否继续保存？", MsgBoxStyle.YesNo, MyHub.mBase.appTitle) = MsgBoxResult.No Then
                        Throw New Exception("间隔时间过小，无法保存!")
                    End If
                End If
        End Select
        Return True
    End Function

    ''' <summary>
    ''' Returns True when a repeating row is due. A "D" string only needs any digit, zero included,
    ''' unlike parseTimer. It then matches on year through minute after wildcards are filled from
    ''' the clock.
    ''' </summary>
    Protected Function compareTimer(ByVal pRow As DSTimer.Config_TimerRow) As Boolean
        If pRow Is Nothing Then Return False
        Dim lCType As Char
        Dim lTimer As String = pRow.fTimer
        If String.IsNullOrEmpty(lTimer) Then Return False
        lCType = lTimer(0)
        Select Case lCType
            Case "D"c
                Dim lNoZero As Boolean = False
                For Each lC In lTimer
                    If Char.IsNumber(lC) Then
                        lNoZero = True
                        Exit For
                    End If
                Next
                If Not lNoZero Then Return False

                Dim lTime As DateTime = UserTimerBase.parseDTime(lTimer)
                Dim lNow As DateTime = DateTime.Now
                ' A D expression matches for the whole current minute. It fires on the exact
                ' second unless it already ran in that minute, or later in that minute if the
                ' last run was at least 60 seconds ago,
                ' so a check that misses the exact second still runs the task once.
                If lTime.Year = lNow.Year AndAlso lTime.Month = lNow.Month AndAlso _
                lTime.Day = lNow.Day AndAlso lTime.Hour = lNow.Hour AndAlso lTime.Minute = lNow.Minute Then
                    ' For a target of 08:30:00 with a last run the previous day, a check at
                    ' 08:30:07 takes the branch below: more than 60 seconds have passed, so it
                    ' returns True. runRepeatTime then stamps 08:30:07, so a check at 08:30:08
                    ' returns False.
                    If lTime.Second = lNow.Second Then
                        Return lNow.Subtract(pRow.fLastTime).TotalSeconds >= 60 OrElse pRow.fLastTime.Minute <> lNow.Minute
                    Else
                        If lNow.Subtract(pRow.fLastTime).TotalSeconds >= 60 Then
                            Return True
                        Else
                            Return False
                        End If
                    End If
                End If
            ' With an interval of 10 minutes, a last run 15 minutes ago fires. A last run 25
            ' minutes ago exceeds twice the interval, so fLastTime is rebased to now with no
            ' firing, and the next run comes 10 minutes later.
            Case "G"c
                Dim lSpan As TimeSpan = UserTimerBase.parseGTime(lTimer)

                ' Intervals of one second or less never fire.
                If lSpan.TotalSeconds <= 1 Then
                    Return False
                End If

                Dim lDoubleTime As New TimeSpan(lSpan.Ticks * 2)

                If pRow.fLastTime.Add(lDoubleTime) < DateTime.Now Then
                    Try
                        ' This runs under mRWLockOneTimer even though the row belongs to
                        ' mDSTankTimer. On a timeout, fLastTime is left unchanged, and the method
                        ' still returns False.
                        If Me.mRWLockOneTimer.TryEnterWriteLock(5000) Then
                            Try
                                pRow.fLastTime = DateTime.Now
                            Finally
                                Me.mRWLockOneTimer.ExitWriteLock()
                            End Try
                        End If
                    Catch lE As System.ApplicationException
                        MyHub.mBase.mDebugLog.writerError("TankTimer._Timer_Elapsed.1", lE, "多线程冲突")
                    End Try

                    Return False
                End If
                If pRow.fLastTime.Add(lSpan) < DateTime.Now Then
                    Return True
                End If
        End Select
        ' Reached when a "D" row is outside its matching minute, a "G" row is not yet due, or the
        ' leading character is neither "D" nor "G".
        Return False
    End Function

    ''' <summary>
    ''' Only stored and returned in this class.
    ''' </summary>
    Protected _Halt As Boolean
    Public Property mHalt() As Boolean Implements DalnoLix.ICaptain.mHalt
        Get
            Return Me._Halt
        End Get
        Set(ByVal value As Boolean)
            Me._Halt = value
        End Set
    End Property

    ''' <summary>
    ''' Releases only the adapter; the tables and locks stay in place so init can refill them. It
    ''' also clears disposedValue so a later Dispose runs its cleanup.
    ''' </summary>
    Public Overridable Sub disposeForRestart() Implements DalnoLix.ICaptain.disposeForRestart
        If Me._Adapter IsNot Nothing Then
            Me._Adapter.Dispose()
            Me._Adapter = Nothing
        End If
        Me.disposedValue = False
    End Sub


    ''' <summary>
    ''' Only stored and returned here; nothing in this class sets it.
    ''' </summary>
    Private _mInitOK As Boolean

    Public Property mInitOK() As Boolean Implements DalnoLix.ICaptain.mInitOK
        Get
            Return _mInitOK
        End Get
        Set(ByVal value As Boolean)
            _mInitOK = value
        End Set
    End Property

End Class
