' Keeps alarm records (DataAlarm) and alarm configuration rows (Base_Alarm) in memory, and lets
' derived classes and callers find, add, update, reply to and remove active alarms. Two
' ReaderWriterLockSlim instances guard the two lists, and each row's mLock guards edits to its
' fields. Most readers wait for the lock only for a limited time and return a fallback value if
' they don't get it. A change goes to the database through DataAlarmDA first, and only then to
' listeners through eNewAlert, eUpdateAlert or eRemoveAlert. Setting mHalt through halt or Dispose
' stops all events, and Dispose also empties the lists and releases the locks.
Imports System.Threading
Imports Lorvinix.DBProxy
Imports Lorvinix.ShareModuleV200
Imports Lorvinix.ShareModuleV200.ILifecycle
Imports DalnoLix.Entity
Imports DalnoLix.ShareModuleV201

Partial Public MustInherit Class AlertBase : Implements IDisposable

    ''' <summary>
    ''' 为单元测试加入的
    ''' </summary>
    ''' <remarks></remarks>
    Public MustOverride Sub stopOneSound(pSoundKey As Guid)
    ''' <summary>
    ''' 为单元测试加入的
    ''' </summary>
    ''' <remarks></remarks>
    Public MustOverride Function comeback() As Lorvinix.ShareModule.SuccessFailResult
    ''' <summary>
    ''' restart calls disposeForRestart, then init, then run, so init must rebuild whatever an
    ''' override of disposeForRestart tears down.
    ''' </summary>
    Public MustOverride Function init() As HandleResult
    Public MustOverride Function run() As HandleResult

    ''' <summary>
    ''' The events are raised only through the raise* methods below, and each of those checks mHalt
    ''' first; eNewAlert is also held back after suspend has set _isPause.
    ''' </summary>
    Public Event eNewAlert As AlertEventHandler
    Public Event eRemoveAlert As AlertEventHandler
    Public Event eUpdateAlert As AlertEventHandler
    Public Event eConfigChanged As EventHandler
    '=============================================================================================================================
    '  Variable
    '=============================================================================================================================

    Protected mBase_Alarms As List(Of Base_Alarm)
    ''' <summary>
    ''' loadDataAlert replaces this whole list with the database rows whose fStatus is 报警中; replied
    ''' rows keep their new status in memory until clearAlertData removes them.
    ''' </summary>
    Protected mData_Alarms As List(Of DataAlarm)
    ''' <summary>
    ''' Every read and write of mData_Alarms goes under this lock. It is built with the default
    ''' no-recursion policy, so a thread that holds it cannot enter it again; this is why addAlert
    ''' calls getAlert before it takes the write lock itself.
    ''' </summary>
    Protected mRWLockDataAlert As New ReaderWriterLockSlim()
    ''' <summary>
    ''' Guards mBase_Alarms; getAlarmConfigByGID is the only reader in this class.
    ''' </summary>
    Protected mRWLockBaseAlarm As New ReaderWriterLockSlim()
    ''' <summary>
    ''' Private lock object that serializes the calls to My.Computer.Audio.Stop in stopAllSound.
    ''' </summary>
    Private _FileObject As Object = New Object

    ''' <summary>
    ''' pConnection is not used; mBase_Alarms and mData_Alarms stay Nothing until a derived class or
    ''' loadDataAlert fills them.
    ''' </summary>
    Public Sub New(ByVal pConnection As SqlClient.SqlConnection)
    End Sub
    '=============================================================================================================================
    ' Method
    '=============================================================================================================================

#Region "相关方法"
    ''' <summary>
    ''' Checking eNewAlertEvent, the backing field that VB generates for the event, skips building
    ''' the AlertEventArgs when nobody listens. The alert still stays in mData_Alarms while halted
    ''' or paused, only the event is dropped.
    ''' </summary>
    Public Overridable Sub raiseAlert(ByVal pAlert As DataAlarm)
        '这样做很好
        If Not mHalt AndAlso Not _isPause AndAlso Not eNewAlertEvent Is Nothing Then
            RaiseEvent eNewAlert(Me, New AlertEventArgs(pAlert))
        End If
    End Sub
    ''' <summary>
    ''' _isPause is not checked here, so removals still reach listeners while paused. pAlert is
    ''' Nothing when several rows changed at once, as in replyBatchAlert.
    ''' </summary>
    Public Overridable Sub raiseRemoveAlert(ByVal pAlert As DataAlarm)
        If Not mHalt AndAlso Not eRemoveAlertEvent Is Nothing Then
            RaiseEvent eRemoveAlert(Me, New AlertEventArgs(pAlert))
        End If
    End Sub
    ''' <summary>
    ''' Update events are throttled against the _OriginalData snapshot: an unchanged fAlertValue is
    ''' reported at most once every 60 seconds, and a changed value is reported at once.
    ''' </summary>
    Public Sub raiseUpdateAlert(ByVal pAlert As DataAlarm)
        If Not mHalt AndAlso Not pAlert Is Nothing AndAlso Not eUpdateAlertEvent Is Nothing Then
            '100208: 如果内容或者时间没有明显变化， 就不。
            Dim tOld As DataAlarm = TryCast(pAlert._OriginalData, DataAlarm)
            If tOld IsNot Nothing Then
                If tOld.fAlertValue = pAlert.fAlertValue Then
                    Dim tDiff = pAlert.fAlertUpdateTime.Subtract(tOld.fAlertUpdateTime)
                    ' Example: the snapshot holds "12.5" at 10:00:00. A call with "12.5" at
                    ' 10:00:45 gives 45 s and returns silently. The same value at 10:01:05 gives
                    ' 65 s, raises the event and refreshes the snapshot. A value of "13.0" raises
                    ' the event at any time.
                    If tDiff.TotalSeconds < 60.0 Then
                        Exit Sub
                    End If
                End If
            End If
            'tOld是Nothing的情况只有1种，就是新增后的举报警，就会出现，初始化的时候不出现。
            pAlert.copyToOriginal()

            ' The snapshot was refreshed just above, so the 60-second window of the next call
            ' starts from this update.
            RaiseEvent eUpdateAlert(Me, New AlertEventArgs(pAlert))
        End If
    End Sub

    Public Sub raiseEventBaseConfigChanged()
        If Not mHalt AndAlso Not eConfigChangedEvent Is Nothing Then
            RaiseEvent eConfigChanged(Me, EventArgs.Empty)
        End If
    End Sub
    ''' <summary>
    ''' Returns the first configuration row whose fGID matches, or Nothing. Unlike most readers
    ''' here, it waits for the read lock without a timeout.
    ''' </summary>
    Public Function getAlarmConfigByGID(ByVal pClassGID As Guid) As Base_Alarm
        mRWLockBaseAlarm.EnterReadLock()
        Try
            Return mBase_Alarms.Find(Function(p) p.fGID = pClassGID)
        Finally
            mRWLockBaseAlarm.ExitReadLock()
        End Try
    End Function

#Region "操作数据库"
    '有20个报警源，每个可能1秒插入1次数据，但不一定，因为关停重启时无法插入。 大约是 20秒1次。 
    ''' <summary>
    ''' 插入和修改都可以保存， 所以这个放在基础中，供子类调用。
    ''' </summary>
    ''' <remarks></remarks>
    Protected Overridable Sub saveDataAlert()
        ' The save is skipped while the shared connection is not Idle, and also when the write
        ' lock is not free within one second. Neither case logs anything, so the pending changes
        ' wait for the next call.
        If MyHub.mBase.mConnectionBusy = EMConnectionBusy.Idle Then
            Try
                If mRWLockDataAlert.TryEnterWriteLock(1000) Then
                    Try
                        Try
                            Dim mDA = MyHub.mBase.getSafeAndActiveConnection
                            If mDA.mResult = EMSuccessFail.resultSuccess Then
                                Using tDA As New DataAlarmDA(mDA.mValue)
                                    ' The whole in-memory list is handed to submit in a single
                                    ' call, on the connection returned by
                                    ' getSafeAndActiveConnection.
                                    tDA.submit(mData_Alarms, "")
                                End Using
                            End If
                            mDA = Nothing
                        Catch ex As SqlClient.SqlException
                            ' A SqlException empties every connection pool of the process and is
                            ' then only logged; the caller gets no signal that the save failed.
                            SqlClient.SqlConnection.ClearAllPools() '在平台上容易出现连接不会自动回收的问题
                            MyHub.mBase.mDebugLog.writeOftenError(Me, ex, "AlertBase.saveDataAlert", "AlertBase.saveDataAlert")
                        End Try
                    Finally
                        mRWLockDataAlert.ExitWriteLock()
                    End Try
                End If
            Catch ex As Exception
                MyHub.mBase.mDebugLog.writerError("AlertBase.saveDataAlert", ex, "mRWLockDataAlert")
            End Try
        End If
    End Sub

    ''' <summary>
    ''' 目前使用LIst，存在性能上的瓶颈，通过减少次数解决问题。 
    ''' </summary>
    ''' <param name="pObjectGID"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function haveAlertByObjectGID(ByVal pObjectGID As Guid) As Boolean
        '发现引起卡死的主要原因是线程死锁，不是性能问题。 
        If mRWLockDataAlert.TryEnterReadLock(1000) Then
            ' Only rows in 报警中 count. If the read lock is not obtained within one second the
            ' answer is False, so a busy lock reads as "no alert".
            Try
                Return mData_Alarms.Exists(Function(p1) p1.fStatus = DalnoLix.Contracts.Base.StatusEnum.报警中 AndAlso p1.fObjGID = pObjectGID)
            Finally
                mRWLockDataAlert.ExitReadLock()
            End Try
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Same test as haveAlertByObjectGID, but the entity is also compared ignoring case ("Level"
    ''' matches "LEVEL"), and the lock wait is ten seconds.
    ''' </summary>
    Public Function haveAlertByObjGIDAndEntity(ByVal pObjectGID As Guid, pAlertEntity As String) As Boolean
        '发现引起卡死的主要原因是线程死锁，不是性能问题。 
        If mRWLockDataAlert.TryEnterReadLock(10000) Then
            Try
                Return mData_Alarms.Exists(Function(p1) p1.fStatus = DalnoLix.Contracts.Base.StatusEnum.报警中 AndAlso p1.fObjGID = pObjectGID AndAlso String.Compare(p1.fAlertEntity, pAlertEntity, True) = 0)
            Finally
                mRWLockDataAlert.ExitReadLock()
            End Try
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Here fAlertType must match exactly; unlike getAlert and addAlert, EnumAlertType.None is not
    ''' treated as "any type".
    ''' </summary>
    Public Function haveAlertByObjGIDAndEntityAndType(ByVal pObjectGID As Guid, pAlertEntity As String, ByVal pAlertType As DalnoLix.Contracts.Base.EnumAlertType) As Boolean
        '发现引起卡死的主要原因是线程死锁，不是性能问题。 
        If mRWLockDataAlert.TryEnterReadLock(10000) Then
            Try
                Return mData_Alarms.Exists(Function(p1) p1.fStatus = DalnoLix.Contracts.Base.StatusEnum.报警中 AndAlso p1.fObjGID = pObjectGID AndAlso String.Compare(p1.fAlertEntity, pAlertEntity, True) = 0 AndAlso p1.fAlertType = pAlertType)
            Finally
                mRWLockDataAlert.ExitReadLock()
            End Try
        Else
            Return False
        End If
    End Function
#End Region

#Region "获取报警列表"
    ''' <summary>
    '''  为 TankAlert提供注册显示的接口
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function getShowAlertList() As List(Of DataAlarm)
        '通常是服务端逻辑，但是客户端也要处理。
        If MyHub.mBase.mLocalIsServer Then
            ' On the server, the result is a new list sorted with the newest fAlertUpdateTime
            ' first. It also holds replied rows that clearAlertData has not yet removed. It is
            ' Nothing when the lock is not free within one second.
            If mRWLockDataAlert.TryEnterReadLock(1000) Then
                Try
                    Return (From p In mData_Alarms
                            Order By p.fAlertUpdateTime Descending).ToList
                Finally
                    mRWLockDataAlert.ExitReadLock()
                End Try
            Else
                Return Nothing
            End If
        Else
            '服务端的界面不直接获取它，通过客户端来获取。
            Dim tResult = loadDataAlert()
            ' On a client, each call reloads from the database, which also replaces mData_Alarms.
            ' A failure and the do-nothing result both give Nothing.
            If tResult.mResult = EMSuccessFail.resultSuccess Then
                Return tResult.mValue
            Else
                Return Nothing
            End If
        End If
    End Function
    ''' <summary>
    ''' 可以设置对象的GID为StaticClass.BLANG_GID_NUll,只加载固定条件的，另一个只是 加了时间
    ''' </summary>
    ''' <remarks></remarks>
    Public Function loadDataAlert() As Lorvinix.ShareModule.SuccessFailResult(Of List(Of DataAlarm))
        ' Returns the do-nothing result when halted, and also after Dispose, which sets the lock
        ' field to Nothing.
        If mHalt OrElse mRWLockDataAlert Is Nothing Then
            Return SuccessFailResult(Of List(Of DataAlarm)).mDoNothingResult
        Else
            Try
                ' Waits for the write lock without a timeout and holds it during the whole query,
                ' so every reader that uses a timeout may give up and fall back while the load
                ' runs.
                mRWLockDataAlert.EnterWriteLock()
                Try

                    Using mDA As New DataAlarmDA
                        ' Only rows in 报警中 are loaded, so replied rows that were waiting for a
                        ' delayed clear drop out of memory here.
                        mDA.mDBAgent.addCondition2("fStatus", CompareType.Equal,
                                                   DalnoLix.Contracts.Base.StatusEnum.报警中,
                                                   "")

                        mData_Alarms = mDA.mFunctions.getListByOuterCondition '为了效率，将这些放在内存中。 
                        Return SuccessFailResult(Of List(Of DataAlarm)).createSuccessResult(mData_Alarms)
                    End Using
                Finally
                    mRWLockDataAlert.ExitWriteLock()
                End Try
            Catch ex As Exception
                ' On failure the old list stays in place, and the exception goes back to the
                ' caller inside the fail result.
                MyHub.mBase.mDebugLog.writerError("TankAlert.loadDataAlert", ex, "mRWLockDataAlert")
                Return SuccessFailResult(Of List(Of DataAlarm)).createFailResult(ex)
            End Try
        End If
    End Function

    ''' <summary>
    ''' Unlike getShowAlertList, this always reads memory, also on a client. It keeps only active
    ''' rows and returns an empty list, not Nothing, when the lock is not free within one second.
    ''' </summary>
    Public Function getShowAlertListByObjGID(ByVal pObjGID As Guid) As List(Of DataAlarm)
        '查看一组容器的报警。 在这里实现
        If mRWLockDataAlert.TryEnterReadLock(1000) Then
            Try
                Return (From p In mData_Alarms
                        Where p.fObjGID = pObjGID AndAlso
                             p.fStatus = DalnoLix.Contracts.Base.StatusEnum.报警中
                        Order By p.fAlertUpdateTime Descending).ToList
            Finally
                mRWLockDataAlert.ExitReadLock()
            End Try
        Else
            Return New List(Of DataAlarm)
        End If
    End Function
    ''' <summary>
    ''' Active rows in list order. The result is Nothing when the lock is not free within one
    ''' second, so callers must check for it.
    ''' </summary>
    Public Function getActvieAlertList() As List(Of DataAlarm)
        If mRWLockDataAlert.TryEnterReadLock(1000) Then
            Try
                Return (From p In mData_Alarms
                        Where p.fStatus = DalnoLix.Contracts.Base.StatusEnum.报警中).ToList
            Finally
                mRWLockDataAlert.ExitReadLock()
            End Try
        Else
            Return Nothing
        End If
    End Function
    Public Function getActvieAlertListByObjGID(ByVal pObjGID As Guid) As List(Of DataAlarm)
        '查看一组容器的报警。 在这里实现
        If mRWLockDataAlert.TryEnterReadLock(1000) Then
            Try
                Return (From p In mData_Alarms
                        Where p.fObjGID = pObjGID AndAlso
                            p.fStatus = DalnoLix.Contracts.Base.StatusEnum.报警中).ToList
            Finally
                mRWLockDataAlert.ExitReadLock()
            End Try
        Else
            Return Nothing
        End If
    End Function
    ''' <summary>
    ''' The entity is compared ignoring case; the result is Nothing when the lock is not free within
    ''' one second.
    ''' </summary>
    Public Function getActvieAlertListByObjGIDAndEntity(ByVal pObjGID As Guid, ByVal pAlertEntity As String) As List(Of DataAlarm)
        '查看一组容器的报警。 在这里实现
        If mRWLockDataAlert.TryEnterReadLock(1000) Then
            Try
                Return (From p In mData_Alarms
                        Where p.fObjGID = pObjGID AndAlso
                              p.fStatus = DalnoLix.Contracts.Base.StatusEnum.报警中 AndAlso
                              String.Compare(p.fAlertEntity, pAlertEntity, True) = 0).ToList
            Finally
                mRWLockDataAlert.ExitReadLock()
            End Try
        Else
            Return Nothing
        End If
    End Function
    Public Function getAlertDataByGID(ByVal pGID As Guid) As DataAlarm
        ' Finds a row by its own fGID whatever its status, waiting up to five seconds for the
        ' lock.
        If mRWLockDataAlert.TryEnterReadLock(5000) Then
            Try
                Return mData_Alarms.Find(Function(p2) p2.fGID = pGID)
            Finally
                mRWLockDataAlert.ExitReadLock()
            End Try
        Else
            Return Nothing
        End If
    End Function
    ''' <summary>
    ''' 只判断未处理的，还是不判断已处理但是未恢复的
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function needReply() As Boolean
        Try
            ' True when any row is still in 报警中. If the lock is not free within ten seconds the
            ' result is also True, so replyAlert and autoRemoveAlertInternal keep the sounds
            ' playing instead of stopping them.
            If mRWLockDataAlert.TryEnterReadLock(10000) Then
                Try
                    Return mData_Alarms.Any(Function(p) p.fStatus = DalnoLix.Contracts.Base.StatusEnum.报警中)
                Finally
                    mRWLockDataAlert.ExitReadLock()
                End Try
            Else
                Return True
            End If
        Catch ex As Exception
            MyHub.mBase.mDebugLog.writerError(Me, ex, "AlertBase.needReply")
        End Try
    End Function
#End Region

    ''' <summary>
    ''' The base version returns at once. addAlert calls it only after a new alert has been saved
    ''' and raised, so any sound comes from an override.
    ''' </summary>
    Public Overridable Sub playSound(ByVal pBaseGID As Guid)
        Exit Sub
    End Sub

    ''' <summary>
    '''  没有考虑互斥的问题。 
    ''' </summary>
    ''' <remarks></remarks>
    Public Overridable Function stopAllSound() As HandleResult(Of String)
        ' Stops whatever sound is playing through My.Computer.Audio. The result is always
        ' handleOK.
        SyncLock (_FileObject)
            My.Computer.Audio.Stop()
        End SyncLock
        Return New HandleResult(Of String)(EMHandleResult.handleOK)
    End Function

    ''' <summary>
    ''' pAlertSubject这个是标题，是系统生成的，用户不会设置。 
    ''' pAlertContent这个报警信息是有系统生成的，放在第二个格子下面，用户不会设置。
    ''' </summary>
    ''' <param name="pAlertSource"></param>
    ''' <param name="pAlertSubject"></param>
    ''' <param name="pAlertContent"></param>
    ''' <param name="pAlertType"></param>
    ''' <remarks></remarks>
    Public Sub addAlert(ByVal pAlertSource As DalnoLix.Contracts.Base.EnumAlertSource, ByVal pAlertEntity As String,
                        pAlertSubject As String, pAlertContent As String, pAlertValue As String, ByVal pAlertType As DalnoLix.Contracts.Base.EnumAlertType,
                        pObjectName As String, ByVal pObjectGID As Guid, ByVal pClassGID As Guid)
        ' While alerts are paused (the ribbon's pause), alerts are dropped, not queued.
        If MyHub.mModuleMain.mProperty.mAlertPause Then Exit Sub
        Dim tDataRow As DataAlarm = Nothing
        ' A match is checked twice: first through getAlert under a read lock, then again under the
        ' write lock. Another thread may add the same alert between the two, and only the thread
        ' whose second Find finds nothing adds the new row.
        Try
            '检查是否已有相同的报警已经存在。 只更新已有的报警
            tDataRow = getAlert(pClassGID, pAlertEntity, pAlertType, DalnoLix.Contracts.Base.StatusEnum.报警中, pObjectGID)
            ' An active alert with the same class, entity, object and type already exists; a None
            ' type matches any type. Its fields are overwritten and an update event may follow,
            ' subject to the 60-second throttle; no new row is made and no sound is played.
            If Not tDataRow Is Nothing Then
                If updateAlert(pAlertSubject, pAlertContent, pAlertValue, pAlertType, tDataRow) Then
                    raiseUpdateAlert(tDataRow)
                End If
                Exit Sub
            End If
            ' freplyTime starts at the creation time. clearAlertData's delay only applies to rows
            ' that are no longer active, and autoRemoveAlertInternal leaves this value unchanged.
            tDataRow = New DataAlarm

            tDataRow.fGID = Guid.NewGuid
            tDataRow.fAlertSource = pAlertSource
            tDataRow.fClassGID = pClassGID
            tDataRow.fObjectName = pObjectName
            tDataRow.fObjGID = pObjectGID
            tDataRow.fAlertEntity = pAlertEntity
            tDataRow.fAlertType = pAlertType
            tDataRow.fAlertSubject = pAlertSubject
            tDataRow.fAlertContent = pAlertContent
            tDataRow.fAlertValue = pAlertValue
            tDataRow.fAlertTime = DateTime.Now
            tDataRow.fAlertUpdateTime = DateTime.Now
            tDataRow.fCurrentUser = MyHub.mBase.mUserName
            tDataRow.fReplyUser = String.Empty
            tDataRow.freplyTime = DateTime.Now
            tDataRow.fReplyContent = String.Empty

            tDataRow.fStatus = DalnoLix.Contracts.Base.StatusEnum.报警中

            '019等到成功插入后触发事件
            Dim tExisting As DataAlarm = Nothing
            ' Blocks without a timeout, because the add must not be skipped as a read would be.
            mRWLockDataAlert.EnterWriteLock()
            Try
                tExisting = mData_Alarms.Find(Function(p) p.fClassGID = pClassGID AndAlso
                        p.fAlertEntity = pAlertEntity AndAlso
                        (pAlertType = DalnoLix.Contracts.Base.EnumAlertType.None OrElse p.fAlertType = pAlertType) AndAlso
                        p.fStatus = DalnoLix.Contracts.Base.StatusEnum.报警中 AndAlso
                        p.fObjGID = pObjectGID)
                If tExisting Is Nothing Then
                    ' The row goes into memory before the database insert, so concurrent callers
                    ' find it and update it instead of adding a duplicate.
                    mData_Alarms.Add(tDataRow)
                End If
            Finally
                mRWLockDataAlert.ExitWriteLock()
            End Try
            ' This thread lost the race: the row found under the write lock is handled as an
            ' update, and tDataRow is dropped.
            If Not tExisting Is Nothing Then
                If updateAlert(pAlertSubject, pAlertContent, pAlertValue, pAlertType, tExisting) Then
                    raiseUpdateAlert(tExisting)
                End If
                Exit Sub
            End If

            Try
                Using mDA As New DataAlarmDA
                    ' The insert runs outside the lock. If it fails, the row is taken back out of
                    ' memory and the exception is rethrown to the outer Catch, so an alert that
                    ' was not saved raises no event and plays no sound.
                    mDA.insertAndSubmit(tDataRow, False)
                End Using
            Catch
                mRWLockDataAlert.EnterWriteLock()
                Try
                    mData_Alarms.Remove(tDataRow)
                Finally
                    mRWLockDataAlert.ExitWriteLock()
                End Try
                Throw
            End Try


            raiseAlert(tDataRow)

            '啦报警啦
            playSound(pClassGID)
        Catch ex As Exception
            ' Every failure in addAlert ends here and is only logged; the caller is not told.
            MyHub.mBase.mDebugLog.writeOftenError(Me, ex, "AlertBase.addAlert多线程冲突", "AlertBase.addAlert")
        End Try
    End Sub
    ''' <summary>
    ''' A Nothing row is ignored. The reply fields and the status 冲突被消除 are set and saved under the
    ''' row lock. This happens before needReply, so the row no longer counts as active: if it was
    ''' the only active row, all sound stops. The list is then pruned and listeners are told.
    ''' </summary>
    Public Sub replyAlert(ByVal pRow As DataAlarm, ByVal pContent As String)

        If pRow Is Nothing Then
            Exit Sub
        End If
        Try
            SyncLock pRow.mLock
                pRow.fReplyContent = pContent
                pRow.fReplyUser = MyHub.mBase.mUserManager.userName
                pRow.freplyTime = Date.Now
                pRow.fStatus = DalnoLix.Contracts.Base.StatusEnum.冲突被消除
                Dim tGID = pRow.fGID
                Using tDA As New DataAlarmDA
                    tDA.updateAndSubmit(pRow)
                End Using
            End SyncLock
            stopOneSound(pRow.fClassGID)
            If needReply() = False Then
                stopAllSound()
            End If
            clearAlertData()
            raiseRemoveAlert(pRow)
        Catch ex As Exception
            MyHub.mBase.mDebugLog.writerError("TankAlert.replyAlert", ex)
            ' A failure is logged and also shown to the user in a message box with the exception
            ' text.
            MsgBox("无法确认此报警：" & ex.Message, vbOKOnly, MyHub.mBase.appTitle)
        End Try

    End Sub
    ''' <summary>
    ''' 这个记录并不生成审计数据。 
    ''' </summary>
    ''' <param name="pRows"></param>
    ''' <remarks></remarks>
    Public Sub replyBatchAlert(ByVal pRows As List(Of DataAlarm), ByVal pContent As String)

        ' A Nothing or empty list returns at once, without any busy messages.
        If pRows Is Nothing OrElse pRows.Count = 0 Then
            Exit Sub
        End If
        Try
            MyHub.mBase.mGlobalEvent.raiseBusyInfo(BusyStatusEnum.开始批处理报警, "开始批处理报警...")
            For Each pRow In pRows
                SyncLock pRow.mLock
                    pRow.fReplyContent = pContent
                    pRow.fReplyUser = MyHub.mBase.mUserManager.userName
                    pRow.freplyTime = Date.Now
                    pRow.fStatus = DalnoLix.Contracts.Base.StatusEnum.冲突被消除
                    ' Each row is marked Modified, so the single submit below saves the whole
                    ' batch.
                    pRow.mRowState = DataRowState.Modified
                End SyncLock
            Next
            MyHub.mBase.mGlobalEvent.raiseBusyInfo(BusyStatusEnum.批处理报警成功, "批处理报警成功，开始保存报警...")
            Try
                Using tDA As New DataAlarmDA
                    tDA.submit(pRows, "")
                End Using
            Catch ex As SqlClient.SqlException
                ' Both kinds of failure are logged and rethrown to the outer Catch, which reports
                ' the batch failure through the message center and a busy message. The rows in
                ' memory keep the reply fields and status set above.
                SqlClient.SqlConnection.ClearAllPools() '在平台上容易出现连接不会自动回收的问题
                MyHub.mBase.mDebugLog.writerError("AlertBase.replyBatchAlert碰到SqlException", ex)
                Throw
            Catch ex As Exception
                MyHub.mBase.mDebugLog.writerError("replyBatchAlert", ex)
                Throw
            End Try
            ' Sound for the classes in the batch stops. Other sounds stop only when no active
            ' alarm remains.
            For Each pRow In pRows
                stopOneSound(pRow.fClassGID)
            Next
            If needReply() = False Then
                stopAllSound()
            End If
            clearAlertData()
            ' Nothing is passed because many rows changed; listeners must refresh their whole
            ' view.
            raiseRemoveAlert(Nothing)
            MyHub.mBase.mGlobalEvent.raiseBusyInfo(BusyStatusEnum.保存报警成功, "保存报警成功,批处理报警完成。", EMMessageStatus.OK)

        Catch ex As Exception
            MyHub.mBase.mDebugLog.writerError("TankAlert.replyAlert", ex)
            MyHub.mBase.mMessageCenter.addMessage("批处理报警失败" & ex.Message, EMMessageStatus.Exception, EMGlobalMessageShowLocation.右下方)
            MyHub.mBase.mGlobalEvent.raiseBusyInfo(BusyStatusEnum.保存报警成功, "保存报警失败...", EMMessageStatus.ErrorInfo)
        End Try

    End Sub
    ''' <summary>
    ''' Removes rows that are no longer active. With mHandledAlertDelayClear on, a row stays until
    ''' mAlertClearMinute minutes after its freplyTime. For example, with 5 minutes and a reply at
    ''' 10:00, the row is kept at 10:03 and removed at 10:06. With the setting off, all such rows go
    ''' at once. The remove event is raised only when rows were removed and pSendEvent is True; the
    ''' callers in this class use the default False and raise their own event.
    ''' </summary>
    Protected Sub clearAlertData(Optional ByVal pSendEvent As Boolean = False)
        Dim tIsClear As Boolean = False
        Try
            If MyHub.mModuleMain.mProperty.mHandledAlertDelayClear Then
                ' If the write lock is not free within one second nothing is removed and nothing
                ' is logged; the next call tries again.
                If mRWLockDataAlert.TryEnterWriteLock(1000) Then
                    Try
                        Dim originCount = mData_Alarms.Count

                        '查找所有的 
                        mData_Alarms.RemoveAll(Function(p) p.fStatus <> DalnoLix.Contracts.Base.StatusEnum.报警中 AndAlso p.freplyTime.AddMinutes(MyHub.mModuleMain.mProperty.mAlertClearMinute) < Date.Now)

                        Dim afterCount = mData_Alarms.Count
                        If originCount <> afterCount Then
                            tIsClear = True
                        End If
                    Catch ex As Exception
                        ' The exception is wrapped and then logged by the outer Catch; the Finally
                        ' still releases the lock.
                        Throw New Exception("TankAlert.clearAlertData", ex)
                    Finally
                        mRWLockDataAlert.ExitWriteLock()
                    End Try
                End If
            Else
                If mRWLockDataAlert.TryEnterWriteLock(1000) Then
                    Try
                        Dim originCount = mData_Alarms.Count

                        '查找所有的 
                        mData_Alarms.RemoveAll(Function(p) p.fStatus <> DalnoLix.Contracts.Base.StatusEnum.报警中)

                        Dim afterCount = mData_Alarms.Count
                        If originCount <> afterCount Then
                            tIsClear = True
                        End If
                    Finally
                        mRWLockDataAlert.ExitWriteLock()
                    End Try
                End If
            End If
            If tIsClear Then
                If pSendEvent Then
                    raiseRemoveAlert(Nothing)
                End If
            End If
        Catch ex As Exception
            MyHub.mBase.mDebugLog.writeOftenError(Me, ex, "clearAlertData多线程超时", "AlertBase.clearAlertData")
        End Try

    End Sub
    ''' <summary>
    ''' Finds the row by the given pStatus; a None type matches any type. When nothing matches, the
    ''' call does nothing, so calling it again for an alert that was already removed does no harm.
    ''' Exceptions are logged, not thrown.
    ''' </summary>
    Public Sub autoRemoveAlert(ByVal pAlertEntity As String, ByVal pClassGID As Guid,
                               ByVal pObjectGID As Guid,
                               ByVal pAlertType As DalnoLix.Contracts.Base.EnumAlertType, ByVal pStatus As DalnoLix.Contracts.Base.StatusEnum)
        Try
            Dim tAlertRowGID = Guid.Empty
            Dim tDataRow As DataAlarm = Nothing
            tDataRow = getAlert(pClassGID, pAlertEntity, pAlertType, pStatus, pObjectGID)
            If tDataRow Is Nothing Then
                Exit Sub
            Else
                autoRemoveAlertInternal(tDataRow)

            End If
        Catch ex As Exception
            MyHub.mBase.mDebugLog.writerError("AlertBase.removeAlert", ex, "mRWLockAlert")
        End Try

    End Sub
    ''' <summary>
    ''' Follows the same steps as replyAlert, but sets no reply user or time and leaves exceptions
    ''' to the caller. Since freplyTime is not changed, the delayed clear counts from the value it
    ''' already holds, which addAlert sets to the creation time.
    ''' </summary>
    Protected Sub autoRemoveAlertInternal(ByVal pAlert As DataAlarm)

        SyncLock pAlert.mLock
            ' 这个冲突是由于程序自动解决的。

            pAlert.fStatus = DalnoLix.Contracts.Base.StatusEnum.冲突被消除
            pAlert.fReplyContent = "警报已自动解除。"
            Using mDA As New DataAlarmDA
                mDA.updateAndSubmit(pAlert)
            End Using
        End SyncLock

        stopOneSound(pAlert.fClassGID)
        If needReply() = False Then
            stopAllSound()
        End If
        clearAlertData()
        raiseRemoveAlert(pAlert)

    End Sub

    ''' <summary>
    ''' Takes the read lock without a timeout and returns the first matching row in list order, or
    ''' Nothing.
    ''' </summary>
    Protected Function getAlert(ByVal pClassGID As Guid, pAlertEntity As String, ByVal pAlertType As DalnoLix.Contracts.Base.EnumAlertType, ByVal pStatus As DalnoLix.Contracts.Base.StatusEnum,
                   ByVal pObjectGID As Guid) As DataAlarm


        Try
            mRWLockDataAlert.EnterReadLock()

            If pAlertType = DalnoLix.Contracts.Base.EnumAlertType.None Then
                '考虑到AlertType的多变性，将这个条件在这里屏蔽了。 
                Return mData_Alarms.Find(Function(p) p.fClassGID = pClassGID AndAlso
                        p.fAlertEntity = pAlertEntity AndAlso
                        p.fStatus = pStatus AndAlso
                        p.fObjGID = pObjectGID)
            Else
                Return mData_Alarms.Find(Function(p) p.fClassGID = pClassGID AndAlso
                        p.fAlertEntity = pAlertEntity AndAlso
                        p.fAlertType = pAlertType AndAlso
                        p.fStatus = pStatus AndAlso
                        p.fObjGID = pObjectGID)


            End If
        Finally
            mRWLockDataAlert.ExitReadLock()
        End Try


    End Function
    ''' <summary>
    ''' Overwrites subject, content, value, type, user and update time under the row lock, and
    ''' returns True. It returns False for a Nothing row and after a logged exception. Because the
    ''' type is overwritten too, an addAlert call with None that matched a typed row leaves that
    ''' row's type as None.
    ''' </summary>
    Protected Function updateAlert(ByVal pAlertSubject As String, ByVal pAlertContent As String, ByVal pAlertValue As String, ByVal pAlertType As DalnoLix.Contracts.Base.EnumAlertType, ByVal pAlertRow As DataAlarm) As Boolean

        Try
            If Not pAlertRow Is Nothing Then

                SyncLock pAlertRow.mLock
                    pAlertRow.fAlertSubject = pAlertSubject
                    pAlertRow.fAlertContent = pAlertContent
                    pAlertRow.fAlertValue = pAlertValue
                    pAlertRow.fAlertType = pAlertType
                    pAlertRow.fCurrentUser = MyHub.mBase.mUserManager.userName
                    pAlertRow.fAlertUpdateTime = Date.Now

                    Return True
                End SyncLock


            End If

        Catch ex As Exception
            MyHub.mBase.mDebugLog.writeOftenError(Me, ex, "AlertBase.updateAlert", "AlertBase.updateAlert")
        End Try

    End Function

    ''' <summary>
    ''' 2010-08-12Doing 报警冲突已经超过报警.第一次冲突 在报警冲突已经超过报警.报警的标准上  推迟到了 报警冲突已经超过报警.第二次没有冲突。
    ''' </summary>
    ''' <param name="pBaseRow"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Protected Function checkWaveComplete(ByVal pBaseRow As Base_Alarm) As Boolean
        ' Delays raising an alarm until the condition has lasted fAlertValueWave seconds. The
        ' first call records the start time and returns False; later calls return False until that
        ' time has passed. Example: with a wave of 30, calls at 10:00:00 and 10:00:20 return
        ' False, and a call at 10:00:31 returns True, as does every later call until the caller
        ' clears mWaveBeginTime. A wave of zero or less returns True at once.
        If pBaseRow.fAlertValueWave > 0 Then
            If Not pBaseRow.mWaveBeginTime.HasValue Then
                pBaseRow.mWaveBeginTime = Date.Now
                Return False
            Else
                Dim tSpanb = Date.Now.Subtract(pBaseRow.mWaveBeginTime.Value)
                If tSpanb.TotalSeconds < pBaseRow.fAlertValueWave Then
                    Return False
                End If
            End If
        End If
        Return True

    End Function
    ''' <summary>
    ''' 自动清除时的等待时间
    ''' </summary>
    ''' <param name="pBaseRow"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Protected Function checkAutoCompleteWaveComplete(ByVal pBaseRow As Base_Alarm) As Boolean
        ' Same rule as checkWaveComplete, with the same fAlertValueWave duration but a separate
        ' start time. This way the delay before raising and the delay before clearing run apart
        ' from each other.
        If pBaseRow.fAlertValueWave > 0 Then
            If Not pBaseRow.mAutoCompelteWaveBeginTime.HasValue Then
                pBaseRow.mAutoCompelteWaveBeginTime = Date.Now
                Return False
            Else
                Dim tSpanb = Date.Now.Subtract(pBaseRow.mAutoCompelteWaveBeginTime.Value)
                If tSpanb.TotalSeconds < pBaseRow.fAlertValueWave Then
                    Return False
                End If
            End If
        End If
        Return True

    End Function
#End Region

#Region "IDisposable实现"

#Region " IDisposable Support "
    ''' <summary>
    ''' mHalt is set before the disposedValue check, so even a repeated call stops the events. The
    ''' lists are emptied only when disposing is True, but the locks are always disposed and every
    ''' field is set to Nothing.
    ''' </summary>
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)

        mHalt = True
        If Not Me.disposedValue Then
            If disposing Then

                If Not mBase_Alarms Is Nothing Then
                    mBase_Alarms.Clear()
                End If

                If Not mData_Alarms Is Nothing Then
                    mData_Alarms.Clear()
                End If


            End If


            ' Disposing a ReaderWriterLockSlim while a thread still holds it throws a
            ' SynchronizationLockException.
            If Not mRWLockBaseAlarm Is Nothing Then
                mRWLockBaseAlarm.Dispose()
            End If

            If Not mRWLockDataAlert Is Nothing Then
                mRWLockDataAlert.Dispose()
            End If


            mRWLockBaseAlarm = Nothing
            mRWLockDataAlert = Nothing
            mBase_Alarms = Nothing
            mData_Alarms = Nothing

        End If
        Me.disposedValue = True
    End Sub

#Region " IDisposable Support "
    ' Do not change or add Overridable to these methods.
    ' Put cleanup code in Dispose(ByVal disposing As Boolean).
    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region

#End Region

#End Region

#Region "ILifecycle"
    ''' <summary>
    ''' Once set, later Dispose calls do nothing except set mHalt again.
    ''' </summary>
    Private disposedValue As Boolean '检测冗余的调用


    ''' <summary>
    ''' Does nothing in the base class; restart calls it before init.
    ''' </summary>
    Public Overridable Sub disposeForRestart()
    End Sub

    ''' <summary>
    ''' The steps run in a fixed order: tear down, then init, then run.
    ''' </summary>
    Public Function restart() As SuccessFailResult
        disposeForRestart()
        init()
        run()
    End Function

    ''' <summary>
    ''' Blocks only raiseAlert; nothing in this class sets _isPause back to False.
    ''' </summary>
    Public Overridable Function suspend() As SuccessFailResult
        _isPause = True
    End Function

    ''' <summary>
    ''' Checked by every raise* method and by loadDataAlert; set by halt and by Dispose.
    ''' </summary>
    Public Property mHalt As Boolean

    Public Sub halt()
        '2010-12-30 移动到所有派生类的结构的最前面。
        mHalt = True

    End Sub

    ''' <summary>
    ''' 对应easybug里面的Delegate
    ''' </summary>
    ''' <remarks></remarks>
    Public Property mInitOK As Boolean

    ''' <summary>
    ''' Set only by suspend.
    ''' </summary>
    Protected _isPause As Boolean = False
#End Region

End Class
