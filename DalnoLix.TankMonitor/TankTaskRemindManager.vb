' Watches tank tasks' reminders and raises begin, changed and end events as a tank's measured
' level or volume approaches each reminder's expected value. init reads the early-notice count
' setting and fills the reminder list through loadData. run then binds task-manager events and
' starts a one-second timer whose ticks check every reminder under the shared reader-writer lock.
' Each check estimates the seconds left from the tank's current flow and asks the reminder,
' through remaindNeed, whether a notice is due. The _remindBegin and _remindEnd GID lists record
' which phase each reminder has reached, and modifyRemind edits a task's reminder in a dialog,
' saves it and reloads.
Option Strict Off
Imports System.Threading
Imports Lorvinix.DBProxy
Imports Lorvinix.DBProxy.DBArmor
Imports Lorvinix.DBProxyV400
Imports Lorvinix.ShareModuleV200
Imports DalnoLix.Base
Imports DalnoLix.Entity
Imports DalnoLix.ShareModuleV201

Public Class TankTaskRemindManager
    Implements IDisposable



    ''' <summary>
    ''' Source of the task records: loadData attaches each reminder's task through
    ''' getTankTaskByRemindGID, and bindEvents subscribes to its events.
    ''' </summary>
    Private _taskManager As TankTask


    ''' <summary>
    ''' Stays Nothing until loadData runs. loadData replaces the whole list under the write lock,
    ''' and every reader enters mRWLockRemind before touching it.
    ''' </summary>
    Protected mRemindList As List(Of TM_Data_TankTask_Remind)
    Protected mRWLockRemind As New Threading.ReaderWriterLockSlim

    Public Event eTaskRemindBegin As DGTaskRemindEventHandler
    Public Event eTaskRemindChanged As DGTaskRemindEventHandler
    Public Event eTaskRemindEnd As DGTaskRemindEventHandler

    Private _timer As System.Timers.Timer
    ''' <summary>
    ''' GIDs of reminders whose begin phase has been raised; the end phase removes a GID from here.
    ''' </summary>
    Private _remindBegin As List(Of Guid)
    ''' <summary>
    ''' GIDs whose end event has fired; both check methods skip the end phase for GIDs listed here,
    ''' so each reminder ends once until raiseEventTaskRemindSecond removes its GID.
    ''' </summary>
    Private _remindEnd As List(Of Guid)

    Public Sub New(pManager As TankTask)
        Me._taskManager = pManager
        Me._remindBegin = New List(Of Guid)
        Me._remindEnd = New List(Of Guid)
    End Sub

    ''' <summary>
    ''' Starts at 3 and is replaced by the module setting in init. loadData copies it onto every
    ''' reminder, so a changed value only applies after a reload.
    ''' </summary>
    Private _remaindNumberBeforeEnd As Integer = 3

    ''' <summary>
    ''' Before the first loadData the list is Nothing and Exists throws; unlike getRemind, nothing
    ''' here catches that.
    ''' </summary>
    Public Function haveRemindByGID(pRemindGid As Guid) As Boolean
        Me.mRWLockRemind.EnterReadLock()
        Try
            Return Me.mRemindList.Exists(Function(p1) p1.fGID = pRemindGid)
        Finally
            Me.mRWLockRemind.ExitReadLock()
        End Try
    End Function

    ''' <summary>
    ''' Any failure, including a list that is still Nothing, is swallowed and gives Nothing, the
    ''' same result as an unknown GID.
    ''' </summary>
    Public Function getRemind(pRemindGID As Guid) As TM_Data_TankTask_Remind
        Try
            Me.mRWLockRemind.EnterReadLock()
            Try
                Return mRemindList.Find(Function(p1) p1.fGID = pRemindGID)
            Finally
                Me.mRWLockRemind.ExitReadLock()
            End Try
        Catch ex As Exception

        End Try
        Return Nothing
    End Function


    Public ReadOnly Property mRemindCount As Integer
        Get
            Me.mRWLockRemind.EnterReadLock()
            Try
                Return Me.mRemindList.Count
            Finally
                Me.mRWLockRemind.ExitReadLock()
            End Try
        End Get
    End Property

    ''' <summary>
    ''' Returns a new list, so callers can iterate it without the lock; the reminder objects
    ''' themselves are still the shared instances.
    ''' </summary>
    Public Function getRemindList() As List(Of TM_Data_TankTask_Remind)
        Try
            Me.mRWLockRemind.EnterReadLock()
            Try
                Return Me.mRemindList.ToList()
            Finally
                Me.mRWLockRemind.ExitReadLock()
            End Try
        Catch ex As Exception

        End Try
        Return Nothing
    End Function

    Public Sub loadData()
        Dim _DBHis = MyHub.mBase.connection
        Using _DB As New TM_Data_TankTaskDBAccess
            Using _Db2 As New TM_Data_TankTask_RemindDBAccess
                ' Restricts the reminder rows to fGID values in the subquery built by the task
                ' access's getNotEndListSql.
                _Db2.mDBAgent.addDBCondition2("fGID", Lorvinix.DBProxy.CompareType.In, _DB.getNotEndListSql(), "满足Task中的GID")
                Me.mRWLockRemind.EnterWriteLock()
                Try
                    Me.mRemindList = _Db2.mFunctions.getListByOuterCondition()
                Finally
                    Me.mRWLockRemind.ExitWriteLock()
                End Try
            End Using
        End Using
        ' The list is now reloaded; each reminder gets its task and the early-notice count. Only
        ' item fields change here, so a read lock is enough.
        Me.mRWLockRemind.EnterReadLock()
        Try
            If Not Me.mRemindList Is Nothing AndAlso Me.mRemindList.Count > 0 Then
                For Each pRemind As TM_Data_TankTask_Remind In Me.mRemindList
                    Dim task As TM_Data_TankTask = Me._taskManager.getTankTaskByRemindGID(pRemind.mGID)
                    pRemind.fRemaindNumberBeforeEnd = _remaindNumberBeforeEnd
                    If task IsNot Nothing Then
                        pRemind.mTask = task
                        Dim tankFarm = MyHub.mModuleMain.mTankFarm
                        Dim tank = tankFarm.getTank(task.fTankGID)
                    End If
                Next
            End If
        Finally
            Me.mRWLockRemind.ExitReadLock()
        End Try

    End Sub

    ''' <summary>
    ''' A Nothing task does nothing. A task whose fRemindGID points to a reminder missing from the
    ''' loaded list also returns without showing the dialog.
    ''' </summary>
    Public Sub modifyRemind(pTask As TM_Data_TankTask)
        If pTask Is Nothing Then
            Exit Sub
        End If
        Dim bModifyOK As Boolean = False
        Try
            Dim ptaskRemind As TM_Data_TankTask_Remind = Nothing
            If pTask.fRemindGID.HasValue Then
                ptaskRemind = Me.getRemind(pTask.fRemindGID.Value)
                If ptaskRemind Is Nothing Then
                    Exit Sub
                End If
            End If
            ' When the task has no reminder GID, the form receives Nothing as mRemindData.
            Using _form As New FMTankTaskRemind
                _form.mTankGID = pTask.fTankGID
                _form.mTaskType = pTask.fTaskType
                _form.mRemindData = ptaskRemind
                If _form.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    ptaskRemind = _form.mRemindData

                    Using _Db As New TM_Data_TankTask_RemindDBAccess
                        ' The reminder row is submitted before the task that carries its GID; the
                        ' task's row state is then set from its own changes.
                        ptaskRemind.autoSetChanged()
                        ' Links the task to the saved remind; the link is stored with the task.
                        pTask.fRemindGID = ptaskRemind.fGID
                        _Db.submit(ptaskRemind, "")
                    End Using
                    Using _DbTask As New TM_Data_TankTaskDBAccess
                        DirectCast(pTask, Lorvinix.DBProxy.DBArmor.EntityBase).autoChangeRowState()
                        _DbTask.submit(pTask)
                    End Using
                    bModifyOK = True
                End If
                _form.Close()
            End Using
        Catch ex As Exception
            MyHub.mBase.mDebugLog.writerError("TankTask.modifyRemind", ex)
        End Try
        ' Reloads only after both rows were submitted; a cancelled dialog or a logged exception
        ' leaves the list as it was.
        If bModifyOK Then
            Me.loadData()
        End If

    End Sub
    Private Sub tankTaskChanged(pTask As TM_Data_TankTask)
    End Sub

    Private Sub tankTaskAddRemove()
    End Sub


    ''' <summary>
    ''' Marks the reminder as having begun, shows the balloon on a new thread so the timer tick is
    ''' not blocked, raises eTaskRemindBegin, and clears the GID from _remindEnd so a later end can
    ''' fire again.
    ''' </summary>
    Private Sub raiseEventTaskRemindSecond(pRemind As TM_Data_TankTask_Remind)
        ' Recording the GID means later handleCancel results only re-raise the event, with no second
        ' popup.
        Me._remindBegin.Add(pRemind.fGID)
        pRemind.mProcess = TM_Data_TankTask_Remind.EMTaskRemaindProcess.second
        Dim thread As New System.Threading.Thread(New System.Threading.ParameterizedThreadStart(AddressOf Me.showRemindForm))
        thread.Start(pRemind)
        RaiseEvent eTaskRemindBegin(pRemind.mTask, pRemind)
        If Me._remindEnd.Contains(pRemind.fGID) Then
            Me._remindEnd.Remove(pRemind.fGID)
        End If
    End Sub

    Private Sub raiseEventTaskRemindBegin(pRemind As TM_Data_TankTask_Remind)
        If Me._remindBegin.Contains(pRemind.fGID) Then
            pRemind.mProcess = TM_Data_TankTask_Remind.EMTaskRemaindProcess.second
            RaiseEvent eTaskRemindBegin(pRemind.mTask, pRemind)
        Else
            Me.raiseEventTaskRemindSecond(pRemind)
        End If
    End Sub

    ''' <summary>
    ''' Recorded in _remindEnd even when the task is not enabled, so a disabled task's reminder is
    ''' skipped on later ticks without any event or balloon.
    ''' </summary>
    Private Sub raiseEventTaskRemindEnd(pRemind As TM_Data_TankTask_Remind)
        Me._remindEnd.Add(pRemind.fGID)
        If Me._remindBegin.Contains(pRemind.fGID) Then
            Me._remindBegin.Remove(pRemind.fGID)
        End If
        ' Only an enabled task moves to the third process step, raises eTaskRemindEnd and gets the
        ' balloon.
        If pRemind.mTask.fStatus = DalnoLix.Contracts.Base.StatusEnum.enabled Then
            pRemind.mProcess = TM_Data_TankTask_Remind.EMTaskRemaindProcess.third
            RaiseEvent eTaskRemindEnd(pRemind.mTask, pRemind)
            Dim thread As New System.Threading.Thread(New System.Threading.ParameterizedThreadStart(AddressOf Me.showRemindForm))
            thread.Start(pRemind)
        End If

    End Sub

    Public Delegate Sub DGShowRemindFormEH(pRemind As TM_Data_TankTask_Remind)

    Private Delegate Sub showRemindFormDelegate(pRemind As TM_Data_TankTask_Remind)
    ''' <summary>
    ''' Runs on the thread started by the raise methods. ShowDialog blocks only that thread until
    ''' the balloon closes, and errors are written to the often-error log, not rethrown.
    ''' </summary>
    Private Sub showRemindForm(pObject As Object)
        Try
            If pObject Is Nothing Then Exit Sub
            Dim pRemind As TM_Data_TankTask_Remind = CType(pObject, TM_Data_TankTask_Remind)
            If pRemind Is Nothing Then
                Exit Sub
            End If
            Dim _form As New TaskRemindBalloon
            Dim rect As Rectangle = Windows.Forms.Screen.GetWorkingArea(MyHub.globalMainFormAdapter.getForm)
            ' Centres the balloon horizontally at the top of the working area of the main form's
            ' screen, e.g. width 1920 and form width 400 give x = 760.
            _form.Location = New Point(CInt((rect.Width - _form.Width) / 2), rect.Top)
            _form.mRemind = pRemind
            _form.mTaskRemindManager = Me
            _form.ShowDialog()
            _form.Close()
        Catch ex As Exception
            MyHub.mBase.mDebugLog.writeOftenError("showRemindForm error:" & ex.Message, "TankTaskRemindManager.showRemindForm")
        End Try
    End Sub


    ''' <summary>
    ''' Returns the cancel result without loading anything when the module does not use the task
    ''' manager, so mInitOK stays False.
    ''' </summary>
    Public Function init() As Lorvinix.ShareModule.HandleResult
        If Not MyHub.mModuleMain.mProperty.mUseTaskManager Then
            Return HandleResult.mCancelResult
        End If
        Dim _db As New AppConfigProxy
        Me._remaindNumberBeforeEnd = _db.getModuleSettingValue(ExtendModuleEnum.tankMonitor, "remaindNumberBeforeEnd", 3)

        Me.loadData()
        mInitOK = True
        Return Lorvinix.ShareModule.HandleResult.mOKResult
    End Function
#Region "IDisposable Support"
    Private disposedValue As Boolean ' 检测冗余的调用

    ' IDisposable
    Protected Overridable Sub Dispose(disposing As Boolean)
        ' The disposedValue flag makes repeated calls do nothing after the first.
        If Not Me.disposedValue Then
            ' Goes through the mHalt setter, which stops the timer before the lists and lock are
            ' torn down.
            Me.mHalt = True
            If disposing Then
                Me.breakEvents()

                If Me.mRemindList IsNot Nothing Then
                    Me.mRemindList.ForEach(Sub(p)
                                               p.Dispose()
                                           End Sub)
                    Me.mRemindList.Clear()
                End If
                If Me._remindBegin IsNot Nothing Then
                    Me._remindBegin.Clear()
                End If
                If Me._remindEnd IsNot Nothing Then
                    Me._remindEnd.Clear()
                End If
            End If

            ' The timer and lock are released whether or not disposing is True.
            If Not Me._timer Is Nothing Then
                RemoveHandler Me._timer.Elapsed, AddressOf Me.timerElapsed
                Me._timer.Dispose()
            End If

            If Not Me.mRWLockRemind Is Nothing Then
                Me.mRWLockRemind.Dispose()
            End If
            Me.mRWLockRemind = Nothing

            Me._taskManager = Nothing
            Me._timer = Nothing
            Me._remindBegin = Nothing
            Me._remindEnd = Nothing
            Me.mRemindList = Nothing
        End If
        Me.disposedValue = True
    End Sub

    ' 添加此代码是为了正确实现可处置模式。
    Public Sub Dispose() Implements IDisposable.Dispose
        ' 请勿更改此代码。将清理代码放入以上 Dispose(disposing As Boolean)中。
        Me.Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region

    Private _Halt As Boolean
    ''' <summary>
    ''' Setting True also stops the timer; setting False does not restart it, so only run creates
    ''' and starts a timer.
    ''' </summary>
    Public Property mHalt As Boolean
        Get
            Return Me._Halt
        End Get
        Set(pHalt As Boolean)
            Me._Halt = pHalt
            If Me._Halt AndAlso Not Me._timer Is Nothing Then
                Me._timer.Stop()
            End If
        End Set
    End Property

    ''' <summary>
    ''' breakEvents removes these same two handlers, so each bind should be matched by one break.
    ''' </summary>
    Private Sub bindEvents()
        If Not Me._taskManager Is Nothing Then
            AddHandler Me._taskManager.eTaskChanged, AddressOf Me.tankTaskChanged
            AddHandler Me._taskManager.eTaskLoadOrRefresh, AddressOf Me.tankTaskAddRemove
        End If

    End Sub

    Private Sub breakEvents()
        If Not Me._taskManager Is Nothing Then
            RemoveHandler Me._taskManager.eTaskChanged, AddressOf Me.tankTaskChanged
            RemoveHandler Me._taskManager.eTaskLoadOrRefresh, AddressOf Me.tankTaskAddRemove
        End If

    End Sub


    ''' <summary>
    ''' Events are bound even when the task manager is off, but the timer, and so every reminder
    ''' check, only starts when it is on.
    ''' </summary>
    Public Function run() As Lorvinix.ShareModule.HandleResult
        Me.bindEvents()

        If MyHub.mModuleMain.mProperty.mUseTaskManager Then
            Me._timer = New System.Timers.Timer
            Me._timer.Interval = 1000
            AddHandler Me._timer.Elapsed, AddressOf Me.timerElapsed
            Me._timer.Start()
        End If
        Return HandleResult.mOKResult
    End Function
    ''' <summary>
    ''' System.Timers.Timer raises Elapsed on pool threads, so a slow tick can overlap the next one;
    ''' this flag makes an overlapping tick return at once.
    ''' </summary>
    Private _timerLock As Boolean = False
    Private Sub timerElapsed(sender As Object, e As System.Timers.ElapsedEventArgs)
        If Me.mHalt OrElse MyHub.mModuleMain.mSuspend OrElse Me._timerLock Then Exit Sub
        Try
            Me._timerLock = True
            ' If a writer such as loadData holds the lock for more than two seconds, this tick
            ' skips all checks.
            If Me.mRWLockRemind.TryEnterReadLock(2000) Then
                Try
                    For Each _Remind As TM_Data_TankTask_Remind In Me.mRemindList
                        ' Every expected type other than level is checked by volume.
                        If _Remind.fExpectedType = TM_Data_TankTask_Remind.EMExpectedType.level Then
                            remindByLevel(_Remind)
                        Else
                            remindByVolume(_Remind)
                        End If
                    Next
                Finally
                    Me.mRWLockRemind.ExitReadLock()
                End Try
            End If

        Catch ex As Exception
            MyHub.mBase.mDebugLog.writerError("TaskRemind.timerElapsed", ex)
        Finally
            Me._timerLock = False
        End Try
    End Sub

    ''' <summary>
    ''' Checks one reminder against the tank's fTOV, sets its estimated seconds to the target and
    ''' raises changed or end events from the remaaindNeed answer.
    ''' </summary>
    Private Sub remindByVolume(pRemind As TM_Data_TankTask_Remind)
        If Me.mHalt OrElse MyHub.mBase Is Nothing OrElse MyHub.mBase.mHalt OrElse pRemind Is Nothing Then
            Exit Sub
        End If

        Dim fRemindGid As Guid = pRemind.fGID
        Dim pTask As TM_Data_TankTask = pRemind.mTask
        If pTask Is Nothing Then
            Exit Sub
        End If
        Dim tankFarm = MyHub.mModuleMain.mTankFarm
        Dim tank = tankFarm.getTankByObjectGID(pTask.fTankGID)
        If tank Is Nothing Then
            Exit Sub
        End If
        If tank.mData.fTOV.HasValue = False Then
            Exit Sub
        End If
        ' The distance still to go in volume, e.g. expected 500 and fTOV 380 give 120.
        Dim fLevelRange As Double = Math.Abs((pRemind.fExpectedValue - CDbl(tank.mData.fTOV.Value)))
        Dim pRealFlow As FlowEventArgs = tank.mRealFlow
        If pRealFlow Is Nothing OrElse Double.IsNaN(fLevelRange) OrElse Double.IsInfinity(fLevelRange) OrElse fLevelRange = 0 OrElse pRealFlow.hasFlow = False Then
            pRemind.fExpectedTimeSpan = Nothing
        Else
            ' Seconds left = distance / hourly flow × 3600, e.g. 120 / 40 = 3 hours, giving 10800.
            ' A zero mVolumeFlow with hasFlow True gives Infinity, CInt throws, and timerElapsed
            ' logs it and ends this tick's loop.
            pRemind.fExpectedTimeSpan = CInt(Math.Abs(fLevelRange / pRealFlow.mVolumeFlow) * 3600)
        End If
        Dim pAnswer As EMHandleResult = remindAnswer(pRemind.remaindNeed(CDbl(tank.mData.fTOV.Value), pTask.fTaskType))
        If pAnswer = EMHandleResult.handleOK Then
            RaiseEvent eTaskRemindChanged(pTask, pRemind)
        ElseIf pAnswer = EMHandleResult.handleEnd Then
            ' End fires once per GID; later ticks that still answer end are ignored until the GID
            ' leaves _remindEnd.
            If Not Me._remindEnd.Contains(fRemindGid) Then
                Me.raiseEventTaskRemindEnd(pRemind)
            End If
        ElseIf pAnswer = EMHandleResult.handleCancel Then
            Me.raiseEventTaskRemindBegin(pRemind)
        End If
    End Sub

    ''' <summary>
    ''' The answer of TM_Data_TankTask_Remind.remaindNeed as the step to take: an early notice
    ''' (nextContinue) is Change, the notice at the target (nextEnd) is Finished, no notice is Doing.
    ''' </summary>
    Private Shared Function remindAnswer(pResult As YesNoResult) As EMHandleResult
        If Not pResult.isYes Then Return EMHandleResult.handleContinue
        If pResult.mNext = EMNextStep.nextEnd Then Return EMHandleResult.handleEnd
        Return EMHandleResult.handleOK
    End Function

    ''' <summary>
    ''' Same flow as remindByVolume but uses fLevel and the tank's level flow, and sets the estimate
    ''' to 0 rather than Nothing when it cannot be computed.
    ''' </summary>
    Private Sub remindByLevel(pRemind As TM_Data_TankTask_Remind)
        If Me.mHalt OrElse MyHub.mBase Is Nothing OrElse MyHub.mBase.mHalt OrElse pRemind Is Nothing Then
            Exit Sub
        End If
        Dim fRemindGid As Guid = pRemind.fGID
        Dim pTask As TM_Data_TankTask = pRemind.mTask
        If pTask Is Nothing Then
            Exit Sub
        End If
        Dim tankFarm = MyHub.mModuleMain.mTankFarm
        Dim tank = tankFarm.getTankByObjectGID(pTask.fTankGID)
        ' A tank without flow or without a level leaves the estimate and the notices unchanged for
        ' this tick.
        If tank Is Nothing OrElse tank.mHasFlow = False OrElse tank.mData.fLevel.HasValue = False Then
            Exit Sub
        End If
        Dim fLevelRange As Double = Math.Abs((pRemind.fExpectedValue - CDbl(tank.mData.fLevel.Value)))
        Dim pRealFlow As FlowEventArgs = tank.mRealFlow
        If pRealFlow Is Nothing OrElse Double.IsNaN(fLevelRange) OrElse Double.IsInfinity(fLevelRange) OrElse fLevelRange = 0 OrElse pRealFlow.hasFlow = False Then
            pRemind.fExpectedTimeSpan = 0
        Else
            ' E.g. expected level 12.0 against 10.5 with mLevelFlow 0.5 gives 1.5 / 0.5 = 3, times
            ' 3600 = 10800 seconds.
            pRemind.fExpectedTimeSpan = CInt(Math.Abs(fLevelRange / pRealFlow.mLevelFlow) * 3600)
        End If
        Dim pAnswer As EMHandleResult = remindAnswer(pRemind.remaindNeed(CDbl(tank.mData.fLevel.Value), pTask.fTaskType))
        If pAnswer = EMHandleResult.handleOK Then
            RaiseEvent eTaskRemindChanged(pTask, pRemind)
        ElseIf pAnswer = EMHandleResult.handleEnd Then
            If Not Me._remindEnd.Contains(fRemindGid) Then
                Me.raiseEventTaskRemindEnd(pRemind)
            End If
        ElseIf pAnswer = EMHandleResult.handleCancel Then
            Me.raiseEventTaskRemindBegin(pRemind)
        End If
    End Sub

    Private _mInitOK As Boolean
    ''' <summary>
    ''' Set True only at the end of a successful init, after loadData has filled the reminder list.
    ''' </summary>
    Public Property mInitOK As Boolean
        Get
            Return Me._mInitOK
        End Get
        Set(value As Boolean)
            Me._mInitOK = value
        End Set
    End Property
End Class
