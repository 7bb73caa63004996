' Keeps an in-memory cache of open tank tasks and writes task and snapshot rows to the database. A
' task opens with a begin snapshot of tank readings and closes with an end snapshot, after which
' calcChangeInternal fills the change fields from the two readings and the row is set to 归档.
' Writes run in a transaction owned by TM_Data_TankTaskDBAccess, with snapshot and reminder access
' objects joined to the same transaction, and most successful writes raise eTaskChanged. The
' cache, mTankTaskList, is guarded by mRWLockTask and replaced by loadData. The lifecycle is init,
' then run, and Dispose or disposeForRestart tears it down, while global timer events begin or end
' planned tasks.
Imports DalnoLix.Entity
Imports Lorvinix.ShareModuleV200.PropertyAttributeHelper

Imports System.Data.SqlClient
Imports DalnoLix_DCS_ShareModule
Imports Lorvinix.DBProxy
Imports Lorvinix.DBProxy.DBArmor
Imports DalnoLix.Model
Imports System.Threading
Imports DalnoLix.ShareModuleV201
Imports Lorvinix.ShareModuleV200
Imports DalnoLix.HostSide
Imports DalnoLix.Base

''' <summary>
''' Serves two kinds of callers: the ITankTaskManager methods take host-view objects and return
''' SuccessFailResult without touching the cache, while the UI-side methods (showTaskForm, endTask,
''' deleteTask, addAutoTask) work on cached rows, can show message boxes and call loadData
''' afterwards.
''' </summary>
Public Class TankTask
    Implements ITankTaskManager, IDisposable

    ''' <summary>
    ''' Raised after a task row is inserted, updated, archived or deleted, carrying the affected
    ''' row; deleteTask raises it a second time for the linked task, which is Nothing when no link
    ''' is recorded.
    ''' </summary>
    Public Event eTaskChanged(pTaskRow As TM_Data_TankTask)
    ''' <summary>
    ''' Raised by loadData after the cache has been replaced and the write lock released, so
    ''' handlers can read the cache straight away.
    ''' </summary>
    Public Event eTaskLoadOrRefresh()

    ''' <summary>
    ''' Created in init and started in run; Dispose disposes it and the mHalt setter passes a halt
    ''' on to it.
    ''' </summary>
    Public mAutoManager As TankTaskAutoManager
    ''' <summary>
    ''' Guards mTankTaskList; Dispose disposes it and disposeForRestart replaces it, so no reader
    ''' may keep a reference to it across a restart.
    ''' </summary>
    Protected mRWLockTask As ReaderWriterLockSlim = New ReaderWriterLockSlim()

    ''' <summary>
    ''' Rows returned by getNotEndList; loadData swaps in a whole new list rather than editing this
    ''' one, and the tank lookups below treat status 启用 as the open task of a tank.
    ''' </summary>
    Protected mTankTaskList As List(Of TM_Data_TankTask)

    ''' <summary>
    ''' Built in init with a reference back to this object; reloaded after each UI-side add, end or
    ''' delete so reminders follow the task rows.
    ''' </summary>
    Public mTaskRemindManager As TankTaskRemindManager

    ''' <summary>
    ''' Set by init only after the cache and both managers are ready; run returns a cancel result
    ''' while it is False.
    ''' </summary>
    Public Property mInit As Boolean

    ''' <summary>
    ''' True only when mInitOK is True and run has finished; init and run do not set mInitOK
    ''' themselves.
    ''' </summary>
    Public ReadOnly Property mActive As Boolean
        Get
            Return mInitOK AndAlso _run
        End Get
    End Property
    ''' <summary>
    ''' Stores a task opened from host data: the begin snapshot is saved first so its GID can go
    ''' into fBeginSubGID, then the task is inserted as 启用 with no end snapshot, all in one
    ''' transaction. On any exception the transaction is rolled back, the error is logged and posted
    ''' to the message centre, and a failure is returned instead of thrown.
    ''' </summary>
    Public Function addTaskByRealData(pAppGID As Guid, pTaskData As ITankTaskDataHostView, pSnapeDataBefore As ITankSnapeDataHostView) As SuccessFailResult Implements ITankTaskManager.addTaskByRealData
        If pTaskData Is Nothing OrElse pSnapeDataBefore Is Nothing Then
            Return SuccessFailResult.createFailResult("作业数据参数不能为空")
        End If
        Using tData As New TM_Data_TankTaskDBAccess
            Try
                tData.beginTran()
                ' The current user becomes the begin operator, and the end operator is cleared
                ' until the task ends.
                pTaskData.fBeginOperator = MyHub.mBase.mUserManager.userName
                pTaskData.fEndOperator = String.Empty
                ' Setting fMainGID before the save links the snapshot row to this task; deleteTask
                ' later removes snapshots through this field.
                pSnapeDataBefore.fMainGID = pTaskData.fGID
                pTaskData.fBeginSubGID = saveSnape(tData.mTran, pSnapeDataBefore)
                pTaskData.fEndSubGID = Guid.Empty
                pTaskData.fStatus = DalnoLix.Contracts.Base.StatusEnum.启用
                tData.insertAndSubmit(pTaskData, False)
                tData.commitTran()
                ' Raised only after commit, so listeners here see a task that is already stored.
                RaiseEvent eTaskChanged(pTaskData)
                Return SuccessFailResult.mSuccessResult
            Catch ex As Exception
                tData.rollbackTran()
                Dim tFail As SuccessFailResult = SuccessFailResult.createFailResult("创建作业任务出错：" & ex.Message)
                MyHub.mBase.mDebugLog.writerError(Me, ex)
                MyHub.mBase.mMessageCenter.addMessage(tFail.mInfo, EMMessageStatus.Bad)
                Return tFail.getSelf()
            End Try
        End Using
    End Function

    ''' <summary>
    ''' Closes a task from host data: saves the end snapshot, stamps operator and end time,
    ''' recomputes the change fields, then marks the task 归档 and updates it in the same transaction.
    ''' Tasks already 归档 or 作废 are left alone with a do-nothing result. eTaskChanged is raised only
    ''' once the Using block completes without returning early.
    ''' </summary>
    Public Function endTaskByRealData(pAppGID As Guid, pTaskData As ITankTaskDataHostView, pSnapeDataAfter As ITankSnapeDataHostView) As SuccessFailResult Implements ITankTaskManager.endTaskByRealData
        If pTaskData Is Nothing OrElse pSnapeDataAfter Is Nothing Then
            Return SuccessFailResult.createFailResult("结束作业不成功，作业数据参数不能为空")
        End If
        ' An end snapshot without its own GID cannot be linked from fEndSubGID, so the call stops
        ' before any transaction opens.
        If pSnapeDataAfter.fSnapeGID = Guid.Empty Then
            Return SuccessFailResult.createFailResult("结束作业不成功，无有效后尺数据")
        End If
        If pTaskData.fStatus = DalnoLix.Contracts.Base.StatusEnum.归档 OrElse pTaskData.fStatus = DalnoLix.Contracts.Base.StatusEnum.作废 Then
            Return SuccessFailResult.mDoNothingResult
        End If

        Using tData As New TM_Data_TankTaskDBAccess
            Try
                tData.beginTran()

                pSnapeDataAfter.fMainGID = pTaskData.fGID
                pTaskData.fEndSubGID = saveSnape(tData.mTran, pSnapeDataAfter)
                pTaskData.fEndOperator = MyHub.mBase.mUserManager.userName
                pTaskData.fEndTime = Date.Now
                ' calcChangeFromDB reads both snapshots through tData.mTran, so it finds the end
                ' snapshot inserted just above even though it is not committed yet.
                Dim tCalcResult As SuccessFailResult = calcChangeFromDB(pTaskData, tData.mTran)
                If tCalcResult.mResult = EMSuccessFail.resultFail Then
                    ' Returning here leaves without commitTran and without raising eTaskChanged.
                    Return tCalcResult.getSelf()
                End If
                tCalcResult = Nothing
                pTaskData.fStatus = DalnoLix.Contracts.Base.StatusEnum.归档

                Dim tEntity As TM_Data_TankTask = pTaskData
                DirectCast(tEntity, EntityBase).autoChangeRowState()
                tData.updateAndSubmit(tEntity)
                tData.commitTran()
            Catch ex As Exception
                tData.rollbackTran()
                Dim tFail As SuccessFailResult = SuccessFailResult.createFailResult("结束作业时出错：" & ex.Message)
                MyHub.mBase.mDebugLog.writerError("TankTaskForAddIn.endTask", ex)
                MyHub.mBase.mAppLog.addSystemLog(EMLogType.innerError, MyHub.mModuleMain.getExtendKey, tFail.mInfo)
                MyHub.mBase.mMessageCenter.addMessageBoxMessage(tFail.mInfo, EMMessageStatus.Error, 30)
                Return tFail.getSelf()
            End Try
        End Using
        RaiseEvent eTaskChanged(pTaskData)
        Return SuccessFailResult.mSuccessResult

    End Function

    ''' <summary>
    ''' Saves edits to an existing task and its snapshots in one transaction. The begin snapshot is
    ''' always submitted; the end snapshot is submitted and the change fields recomputed only when
    ''' it exists, has a GID and differs from the begin GID. A failed calculation rolls back and
    ''' returns that failure; success commits, raises eTaskChanged and writes a user log entry
    ''' holding the task.
    ''' </summary>
    Public Function saveTask(pTaskData As ITankTaskDataHostView) As SuccessFailResult Implements HostSide.ITankTaskManager.saveTask
        If pTaskData Is Nothing Then
            Return SuccessFailResult.createFailResult("结束作业不成功，作业数据参数不能为空")
        End If

        Using tData As New TM_Data_TankTaskDBAccess
            Try

                tData.beginTran()
                ' The conversion needs mBeginSnapeData to be a TankSnapeData; if it is Nothing,
                ' the autoChangeRowState call below throws and the Catch rolls back.
                Dim tSnapeBegin As TankSnapeData = pTaskData.mBeginSnapeData
                DirectCast(tSnapeBegin, EntityBase).autoChangeRowState()
                Using tSnapeDB As New TankSnapeDBAccess
                    tSnapeDB.mTran = tData.mTran
                    tSnapeDB.submit(tSnapeBegin, "")
                End Using

                ' When the end GID equals the begin GID both views point at the one snapshot
                ' already submitted above, so it is not written again and no change is calculated.
                If pTaskData.mEndSnapeData IsNot Nothing AndAlso pTaskData.fEndSubGID <> Guid.Empty AndAlso pTaskData.fEndSubGID <> pTaskData.fBeginSubGID Then
                    Dim tSnapeEnd As TankSnapeData = pTaskData.mEndSnapeData
                    DirectCast(tSnapeEnd, EntityBase).autoChangeRowState()
                    Using tSnapeDB As New TankSnapeDBAccess
                        tSnapeDB.mTran = tData.mTran
                        tSnapeDB.submit(tSnapeEnd, "")
                    End Using
                    ' Unlike endTaskByRealData, the changes come from the in-memory snapshots just
                    ' submitted, not from a fresh database read.
                    Dim tCalc As SuccessFailResult = calcChangeInternal(pTaskData, tSnapeBegin, tSnapeEnd)
                    If tCalc.mResult <> EMSuccessFail.resultSuccess Then
                        tData.rollbackTran()
                        Return tCalc.getSelf()
                    End If
                    tCalc = Nothing
                End If

                Dim tTask As TM_Data_TankTask = pTaskData
                DirectCast(tTask, EntityBase).autoChangeRowState()
                tData.submit(tTask)
                tData.commitTran()
                RaiseEvent eTaskChanged(tTask)
                MyHub.mBase.mAppLog.addUserLog(EMLogType.innerError, MyHub.mModuleMain.getExtendKey, "保存作业记录", tTask)
                Return SuccessFailResult.mSuccessResult
            Catch ex As Exception
                tData.rollbackTran()
                Dim tFail As SuccessFailResult = SuccessFailResult.createFailResult("保存作业任务出错：" & ex.Message)
                MyHub.mBase.mDebugLog.writerError(Me, ex)
                MyHub.mBase.mMessageCenter.addMessage(tFail.mInfo, EMMessageStatus.Bad)
                MyHub.mBase.mAppLog.addSystemLog(EMLogType.innerError, MyHub.mModuleMain.getExtendKey, tFail.mInfo)
                Return tFail.getSelf()
            End Try
        End Using

    End Function

    ''' <summary>
    ''' Recomputes the change fields on the passed task from its attached snapshots with no database
    ''' access; both snapshots must already be attached, for example by getLastTaskFromDB.
    ''' </summary>
    Public Function calcChange(pTaskData As ITankTaskDataHostView) As SuccessFailResult Implements HostSide.ITankTaskManager.calcChange
        Dim tSnapeBegin As ITankSnapeDataHostView
        Dim tSnapeEnd As ITankSnapeDataHostView
        tSnapeBegin = pTaskData.mBeginSnapeData
        tSnapeEnd = pTaskData.mEndSnapeData
        If tSnapeBegin Is Nothing Then
            Return SuccessFailResult.createFailResult("前尺数据不能为空")
        End If
        If tSnapeEnd Is Nothing Then
            Return SuccessFailResult.createFailResult("后尺数据不能为空")
        End If
        Return calcChangeInternal(pTaskData, tSnapeBegin, tSnapeEnd)
    End Function

    ''' <summary>
    ''' Reads one task for the app and tank, letting the fBeginTime ordering decide which row
    ''' getOneByCondition returns, then attaches its snapshots. No row gives a do-nothing result. A
    ''' snapshot GID of Guid.Empty leaves that snapshot unset, and an end GID equal to the begin GID
    ''' reuses the begin object instead of a second read. A failed snapshot read is returned as a
    ''' failure wrapped around the partly filled task.
    ''' </summary>
    Public Function getLastTaskFromDB(pAppGID As Guid, pTankGID As Guid) As SuccessFailResult(Of ITankTaskDataHostView) Implements HostSide.ITankTaskManager.getLastTaskFromDB
        Dim tTaskData As ITankTaskDataHostView
        Using tDB As New TM_Data_TankTaskDBAccess
            tDB.mCondition.fAppGID = pAppGID
            tDB.mCondition.fTankGID = pTankGID
            tDB.mDBAgent.addOrder("fBeginTime", False)
            Try
                tTaskData = tDB.mFunctions.getOneByCondition("byAppAndTankGID")
                If tTaskData Is Nothing Then
                    Return SuccessFailResult(Of ITankTaskDataHostView).createDoNothingResult("数据库中无指定罐的作业记录")
                End If
            Catch ex As Exception
                Return SuccessFailResult(Of ITankTaskDataHostView).createFailResult(ex.Message)
            End Try
        End Using
        '获取前尺 后尺
        If tTaskData.fBeginSubGID <> Guid.Empty Then
            Dim tSnape = getSnapeFromDB(tTaskData.fBeginSubGID)
            If tSnape.mResult <> EMSuccessFail.resultSuccess Then
                Return tSnape.toSuccessFailResult(Of ITankTaskDataHostView)(tTaskData)
            End If
            tTaskData.mBeginSnapeData = tSnape.mValue
        End If
        If tTaskData.fEndSubGID <> Guid.Empty Then
            If tTaskData.fEndSubGID = tTaskData.fBeginSubGID Then
                tTaskData.mEndSnapeData = tTaskData.mBeginSnapeData
            Else
                Dim tSnape = getSnapeFromDB(tTaskData.fEndSubGID)
                If tSnape.mResult <> EMSuccessFail.resultSuccess Then
                    Return tSnape.toSuccessFailResult(Of ITankTaskDataHostView)(tTaskData)
                End If
                tTaskData.mEndSnapeData = tSnape.mValue
            End If
        End If

        Return SuccessFailResult(Of ITankTaskDataHostView).createSuccessResult(tTaskData)
    End Function

    ''' <summary>
    ''' Builds an unsaved task for a tank the tank farm knows, prefilled as manual, 启用, starting
    ''' now, with tank and product names from the tank and fBookByFieldType naming fMassInAirChange.
    ''' Nothing is written to the database and fBeginSubGID is not set here.
    ''' </summary>
    Public Function createNewTaskData(pAppGID As Guid, pTankGID As Guid) As SuccessFailResult(Of ITankTaskDataHostView) Implements HostSide.ITankTaskManager.createNewTaskData
        '判断罐的存在
        Dim tTank = MyHub.mModuleMain.mTankFarm.getTankByObjectGID(pTankGID)
        If tTank Is Nothing Then
            Return SuccessFailResult(Of ITankTaskDataHostView).createFailResult("无效的罐ID，是否已被禁用或删除的罐")
        End If
        Return SuccessFailResult(Of ITankTaskDataHostView).createSuccessResult(New TM_Data_TankTask() With _
                                                        {
                                                            .mGID = Guid.NewGuid,
                                                        .fAppGID = pAppGID,
                                                        .fAutoBegin = False,
                                                        .fAutoEnd = False,
                                                        .fAutoTask = False,
                                                        .fBeginOperator = MyHub.mBase.mUserName,
                                                        .fBeginTime = Date.Now,
                                                        .fBookByFieldType = "fMassInAirChange",
                                                        .fEndSubGID = Guid.Empty,
                                                        .fProductName = tTank.mProductName,
                                                        .fStatus = DalnoLix.Contracts.Base.StatusEnum.启用,
                                                        .fTankGID = pTankGID,
                                                        .fTankName = tTank.mTankName
                                                        }
                                )

    End Function

    ''' <summary>
    ''' Reads one snapshot by fSnapeGID outside any transaction. Whatever getOneByKey returns is
    ''' wrapped as a success, so a missing row arrives as success with a Nothing value; only an
    ''' exception becomes a failure.
    ''' </summary>
    Public Function getSnapeFromDB(pSnapeGID As Guid) As SuccessFailResult(Of ITankSnapeDataHostView) Implements HostSide.ITankTaskManager.getSnapeFromDB

        Using tDB As New TankSnapeDBAccess
            tDB.mCondition.fSnapeGID = pSnapeGID
            Try
                Return SuccessFailResult(Of ITankSnapeDataHostView).createSuccessResult(tDB.mFunctions.getOneByKey)
            Catch ex As Exception
                Return SuccessFailResult(Of ITankSnapeDataHostView).createFailResult(ex.Message)
            End Try
        End Using
    End Function

    ''' <summary>
    ''' Copies the tank's current readings into a new snapshot with a fresh GID and save time and
    ''' marks it detached; nothing is saved, so addTaskByRealData or endTaskByRealData must persist
    ''' it. Nothing in gives Nothing out.
    ''' </summary>
    Public Function createSnapeFromTankData(pTankData As HostSide.ITankDataInfoHostView) As ITankSnapeDataHostView Implements HostSide.ITankTaskManager.createSnapeFromTankData
        If pTankData Is Nothing Then
            Return Nothing
        End If
        Dim tSnape As TankSnapeData = New TankSnapeData
        ' The host view must really be a TankData for this conversion to succeed.
        Dim tTank As TankData = pTankData
        tTank.copyTo(tSnape, True, False, False)
        tSnape.fSnapeGID = Guid.NewGuid
        tSnape.fSaveTime = Date.Now
        DirectCast(tSnape, EntityBase).setDetached()
        Return tSnape
    End Function

    ''' <summary>
    ''' Returns archived tasks of the listed tanks whose fBeginTime lies in the range, each with its
    ''' snapshots attached. With pReadLastWhenNotExist set, each tank with no task in range gets one
    ''' archived task appended, the one the fBeginTime ordering puts first. The caller's
    ''' pTankGIDList is changed: tanks that received a task in range are removed from it. Each query
    ''' or binding stage that throws returns its own failure message.
    ''' </summary>
    Public Function getTaskListFromDB(pAppGID As Guid,
                                      pTankGIDList As List(Of Guid),
                                      pBeginTime As Date,
                                      pEndTime As Date,
                                      pReadLastWhenNotExist As Boolean) As SuccessFailResult(Of IList(Of ITankTaskDataHostView)) Implements HostSide.ITankTaskManager.getTaskListFromDB
        Dim tList As List(Of TM_Data_TankTask) = Nothing
        Using tDB As New TM_Data_TankTaskDBAccess
            tDB.mDBAgent.addCondition2("fAppGID", CompareType.Equal, pAppGID, "AppGID")
            tDB.mDBAgent.addCondition2("fTankGID", CompareType.In, pTankGIDList, "罐列表")
            tDB.mDBAgent.addBetweenCondition3("fBeginTime", pBeginTime, pEndTime, LogicType.And)
            tDB.mDBAgent.addCondition2("fStatus", CompareType.Equal, DalnoLix.Contracts.Base.StatusEnum.归档, "完成状态")
            tDB.mDBAgent.addOrder("fBeginTime", False)
            Try
                tList = tDB.mFunctions.getListByOuterCondition()
            Catch ex As Exception
                Return SuccessFailResult(Of IList(Of ITankTaskDataHostView)).createFailResult("读取作业数据出现异常:" & ex.Message)
            End Try
            ' The task agent is reused as a subquery: its conditions stay, its select list is cut
            ' to fGID, and createSelectForCondition turns it into the set of task GIDs that
            ' snapshots must reference through fMainGID, so all snapshots load in one query.
            tDB.mDBAgent.clearSelect()
            tDB.mDBAgent.addSelect("fGID")
            Dim tSnapeList As List(Of TankSnapeData) = Nothing
            If tList IsNot Nothing AndAlso tList.Count > 0 Then
                Using tSnapeDB As New TankSnapeDBAccess
                    tSnapeDB.mDBAgent.addDBCondition2("fMainGID", CompareType.In, tDB.mDBAgent.createSelectForCondition, "关联主表数据")
                    Try
                        tSnapeList = tSnapeDB.mFunctions.getListByOuterCondition()
                    Catch ex As Exception
                        Return SuccessFailResult(Of IList(Of ITankTaskDataHostView)).createFailResult("读取前后尺数据出现异常:" & ex.Message)
                    End Try
                End Using
                If tSnapeList IsNot Nothing AndAlso tSnapeList.Count > 0 Then
                    Try
                        For Each vTask In tList
                            ' Each matched snapshot is removed from the working list, so later
                            ' Find calls scan fewer rows and one snapshot is bound to one task
                            ' only.
                            Dim tBegin = tSnapeList.Find(Function(p) p.fSnapeGID = vTask.fBeginSubGID)
                            If tBegin IsNot Nothing Then
                                vTask.mBeginSnapeData = tBegin
                                tSnapeList.Remove(tBegin)
                            End If

                            ' Equal begin and end GIDs share the one object; if the begin snapshot
                            ' was not found, the end is left as Nothing too.
                            If vTask.fEndSubGID = vTask.fBeginSubGID Then
                                vTask.mEndSnapeData = vTask.mBeginSnapeData
                            Else
                                Dim tEnd = tSnapeList.Find(Function(p) p.fSnapeGID = vTask.fEndSubGID)
                                If tEnd IsNot Nothing Then
                                    vTask.mEndSnapeData = tEnd
                                    tSnapeList.Remove(tEnd)
                                End If
                            End If

                            '提前删除已结算到的罐，以优化读取效率
                            If pTankGIDList.Contains(vTask.fTankGID) Then
                                pTankGIDList.Remove(vTask.fTankGID)
                            End If
                        Next
                    Catch ex As Exception
                        Return SuccessFailResult(Of IList(Of ITankTaskDataHostView)).createFailResult("绑定关联数据出现异常:" & ex.Message)
                    End Try
                End If
            End If
            '计算没有作用的罐
            If pReadLastWhenNotExist AndAlso pTankGIDList.Count > 0 Then
                Dim tTask As TM_Data_TankTask
                For Each vTankGID In pTankGIDList
                    ' clearElement drops the range and subquery settings, so each remaining tank
                    ' is looked up by app, tank and archived status only.
                    tDB.mDBAgent.clearElement()
                    tDB.mDBAgent.addCondition2("fAppGID", CompareType.Equal, pAppGID, "AppGID")
                    tDB.mDBAgent.addCondition2("fTankGID", CompareType.Equal, vTankGID, "罐GID")
                    tDB.mDBAgent.addCondition2("fStatus", CompareType.Equal, DalnoLix.Contracts.Base.StatusEnum.归档, "完成状态")
                    tDB.mDBAgent.addOrder("fBeginTime", False)
                    Try
                        tTask = tDB.mFunctions.getOneByOuterCondition()
                        If tTask IsNot Nothing Then

                            Using tSnapeDB As New TankSnapeDBAccess
                                ' Both snapshots of the fallback task load in one In query; the
                                ' array holds the same GID twice when begin and end match.
                                tSnapeDB.mDBAgent.addCondition2("fSnapeGID", CompareType.In, New Guid() {tTask.fBeginSubGID, tTask.fEndSubGID}, " 关联主表数据")
                                Try
                                    tSnapeList = tSnapeDB.mFunctions.getListByOuterCondition()
                                Catch ex As Exception
                                    Return SuccessFailResult(Of IList(Of ITankTaskDataHostView)).createFailResult("读取前后尺数据出现异常2:" & ex.Message)
                                End Try
                            End Using
                            If tSnapeList IsNot Nothing AndAlso tSnapeList.Count > 0 Then
                                tTask.mBeginSnapeData = tSnapeList.Find(Function(p) p.fSnapeGID = tTask.fBeginSubGID)
                                If tTask.fEndSubGID = tTask.fBeginSubGID Then
                                    tTask.mEndSnapeData = tTask.mBeginSnapeData
                                Else
                                    tTask.mEndSnapeData = tSnapeList.Find(Function(p) p.fSnapeGID = tTask.fEndSubGID)
                                End If
                            End If

                            ' tList is still Nothing when the range query found no tasks, so it is
                            ' created before the first fallback task is added.
                            If tList Is Nothing Then
                                tList = New List(Of TM_Data_TankTask)
                            End If
                            tList.Add(tTask)
                        End If

                    Catch ex As Exception

                        Return SuccessFailResult(Of IList(Of ITankTaskDataHostView)).createFailResult("读取作业数据出现异常2:" & ex.Message)
                    End Try

                Next
            End If
            ' The rows are cast to the host-view interface into a new list, so the caller gets a
            ' list separate from tList.
            Return SuccessFailResult(Of IList(Of ITankTaskDataHostView)).createSuccessResult(tList.Cast(Of ITankTaskDataHostView).ToList)
        End Using
    End Function

#Region "缓冲，维护活动作业任务"

    ''' <summary>
    ''' Returns a copy of the cached list taken under the read lock, so callers can enumerate it
    ''' while loadData swaps the cache; the row objects themselves are shared.
    ''' </summary>
    Public Function getTankTaskList() As List(Of TM_Data_TankTask)
        mRWLockTask.EnterReadLock()
        Try
            Return mTankTaskList.ToList()
        Finally
            mRWLockTask.ExitReadLock()
        End Try
    End Function

    ''' <summary>
    ''' Finds a cached task by fGID under the read lock, returning Nothing when it is not in the
    ''' cache.
    ''' </summary>
    Public Function getTankTaskData(pTaskGID As Guid) As TM_Data_TankTask
        mRWLockTask.EnterReadLock()
        Try
            Return mTankTaskList.Find(Function(p) p.fGID = pTaskGID)
        Finally
            mRWLockTask.ExitReadLock()
        End Try
    End Function

    ''' <summary>
    ''' Same lookup as getTankTaskDataByTankGID but takes no lock, so callers must already hold
    ''' mRWLockTask.
    ''' </summary>
    Protected Function getTankTaskDataByTankGIDInternal(pTankGID As Guid) As TM_Data_TankTask
        Return mTankTaskList.Find(Function(p) p.fTankGID = pTankGID AndAlso p.fStatus = DalnoLix.Contracts.Base.StatusEnum.启用)
    End Function

    ''' <summary>
    ''' Returns the first cached task of the tank whose status is 启用; cached rows with other
    ''' statuses are skipped.
    ''' </summary>
    Public Function getTankTaskDataByTankGID(pTankGID As Guid) As TM_Data_TankTask
        mRWLockTask.EnterReadLock()
        Try
            Return mTankTaskList.Find(Function(p) p.fTankGID = pTankGID AndAlso p.fStatus = DalnoLix.Contracts.Base.StatusEnum.启用)
        Finally
            mRWLockTask.ExitReadLock()
        End Try
    End Function

    ''' <summary>
    ''' Answers the same question as getTankTaskDataByTankGID without handing out the row.
    ''' </summary>
    Public Function haveActiveTask(pTankGID As Guid) As Boolean
        mRWLockTask.EnterReadLock()
        Try
            Return mTankTaskList.Exists(Function(p) p.fTankGID = pTankGID AndAlso p.fStatus = DalnoLix.Contracts.Base.StatusEnum.启用)
        Finally
            mRWLockTask.ExitReadLock()
        End Try
    End Function

    ''' <summary>
    ''' Rows without a fRemindGID compare as Guid.Empty, so passing Guid.Empty matches the first
    ''' cached task that has no reminder.
    ''' </summary>
    Public Function getTankTaskByRemindGID(pRemindGid As Guid) As TM_Data_TankTask
        mRWLockTask.EnterReadLock()
        Try
            Return mTankTaskList.Find(Function(p1) p1.fRemindGID.GetValueOrDefault = pRemindGid)
        Finally
            mRWLockTask.ExitReadLock()
        End Try
    End Function
#End Region
#Region "生命周期"
    ''' <summary>
    ''' Runs only on the server; elsewhere it returns a cancel result and leaves mInit False, which
    ''' makes run cancel too. The order matters: the cache loads first, assigning _GlobalEvent then
    ''' connects the timer handler, and both managers are built and initialised before mInit is set.
    ''' </summary>
    Public Function init() As HandleResult
        If Not MyHub.mBase.mLocalIsServer Then
            Return HandleResult.mCancelResult
        End If
        loadData()
        _GlobalEvent = MyHub.mBase.mGlobalEvent

        mAutoManager = New TankTaskAutoManager
        mAutoManager.init()

        mTaskRemindManager = New TankTaskRemindManager(Me)
        mTaskRemindManager.init()

        mInit = True
        Return HandleResult.mOKResult
    End Function
    ''' <summary>
    ''' Replaces the cache with the rows from getNotEndList under the write lock and raises
    ''' eTaskLoadOrRefresh only after the lock is released. ReaderWriterLockSlim rejects recursive
    ''' entry by default, so a handler reading the cache would throw if the event fired inside the
    ''' lock. A failed load is rethrown and the event is then not raised.
    ''' </summary>
    Public Sub loadData()
        Dim tModifyed As Boolean = False

        Try
            mRWLockTask.EnterWriteLock()
            Try
                Dim tConnection As SqlConnection = MyHub.mBase.connection

                Using tData As New TM_Data_TankTaskDBAccess
                    mTankTaskList = tData.getNotEndList
                End Using

                tModifyed = True
            Finally
                mRWLockTask.ExitWriteLock()

            End Try
        Catch ex As System.Exception
            Throw ex
        End Try
        If tModifyed Then
            RaiseEvent eTaskLoadOrRefresh()
        End If
    End Sub


    ''' <summary>
    ''' Tears down with disposeForRestart and repeats init and run; their results are not checked
    ''' and success is always returned.
    ''' </summary>
    Public Function restart() As SuccessFailResult
        disposeForRestart()
        init()
        run()
        Return SuccessFailResult.mSuccessResult
    End Function

    Private _run As Boolean = False
    ''' <summary>
    ''' Needs a prior successful init. On the server it starts both managers and, when
    ''' mUseTaskManager is on, waits for eAppLoadEnd before showing the task form. _run becomes True
    ''' whenever mInit is True, which feeds mActive.
    ''' </summary>
    Public Function run() As HandleResult
        If Not mInit Then
            Return HandleResult.mCancelResult
        End If
        If MyHub.mBase.mLocalIsServer Then

            If Me.mAutoManager IsNot Nothing Then
                mAutoManager.run()
            End If

            If Me.mTaskRemindManager IsNot Nothing Then
                mTaskRemindManager.run()
            End If
            '待启动完成后再启动各任务
            If MyHub.mModuleMain.mProperty.mUseTaskManager Then
                ' Dispose removes this handler again.
                AddHandler MyHub.mBase.mGlobalEvent.eAppLoadEnd, AddressOf appLoadingEnd
            End If

        End If
        _run = True
        Return HandleResult.mOKResult
    End Function

    ''' <summary>
    ''' Nothing is shown when the cache is empty; otherwise a separate thread shows the form after a
    ''' delay so the raiser of eAppLoadEnd is not held up.
    ''' </summary>
    Public Sub appLoadingEnd(sender As Object, e As EventArgs)
        If mTankTaskList Is Nothing OrElse mTankTaskList.Count < 1 Then
            Return
        End If
        Dim tThread As New Thread(AddressOf timeoutShowTask)
        tThread.Start()

    End Sub

    Private Sub timeoutShowTask()
        Try
            ' Waits five seconds, then rechecks the halt and dispose flags because the object may
            ' have been shut down during the wait.
            Threading.Thread.Sleep(5000)
            If mHalt OrElse disposedValue Then
                Return
            End If
            MyHub.mModuleMain.mTankView.showTankTaskForm()
        Catch ex As Exception

            MyHub.mBase.mDebugLog.writeOftenError("timeoutShowTask error:" + ex.Message, "TankTask.timeoutShowTask")
        End Try

    End Sub


    Private disposedValue As Boolean = False        ' 检测冗余的调用

    ' IDisposable
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        ' Releases everything on the first call only. Cached entities are disposed before the list
        ' is cleared, the app-load handler is detached, and the lock is disposed last; then the
        ' fields are set to Nothing, so cache methods fail until disposeForRestart gives a new
        ' lock and init reloads the list.
        If Not Me.disposedValue Then
            If disposing Then
                ' _Halt is set directly rather than through mHalt, so the managers are not
                ' flagged; they are disposed below instead.
                _Halt = True
                If mAutoManager IsNot Nothing Then
                    mAutoManager.Dispose()
                End If

                If mTankTaskList IsNot Nothing Then
                    mTankTaskList.ForEach(Sub(p As TM_Data_TankTask)
                                              DirectCast(p, EntityBase).Dispose()
                                          End Sub)
                    mTankTaskList.Clear()
                End If
                If mTaskRemindManager IsNot Nothing Then
                    mTaskRemindManager.Dispose()
                End If
                If MyHub.mBase.mGlobalEvent IsNot Nothing Then
                    RemoveHandler MyHub.mBase.mGlobalEvent.eAppLoadEnd, AddressOf appLoadingEnd
                End If

                If mRWLockTask IsNot Nothing Then
                    mRWLockTask.Dispose()
                End If
            End If

            mRWLockTask = Nothing
            mAutoManager = Nothing
            mTankTaskList = Nothing

            mTaskRemindManager = Nothing

        End If
        Me.disposedValue = True
    End Sub

    ' Visual Basic 添加此代码是为了正确实现可处置模式。
    Public Sub Dispose() Implements IDisposable.Dispose
        ' 不要更改此代码。请将清理代码放入上面的 Dispose(ByVal disposing As Boolean) 中。
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

#End Region

#Region "开始作业"

    ''' <summary>
    ''' Starts two linked tasks in one transaction on a fresh connection: each row receives the
    ''' other's tank name and GID in its context fields before either insert, so endTask and
    ''' deleteTask can find the partner. If either addTask fails or throws, both inserts roll back
    ''' and False is returned.
    ''' </summary>
    Private Function addTwoTask(pTaskRow As TM_Data_TankTask, pTaskRow2 As TM_Data_TankTask, pRemind1 As TM_Data_TankTask_Remind, pRemind2 As TM_Data_TankTask_Remind) As Boolean
        Using tConnection As SqlConnection = MyHub.mBase.connection
            tConnection.Open()
            Dim tTran As SqlTransaction = tConnection.BeginTransaction
            Try
                pTaskRow.fContextTank = pTaskRow2.fTankName
                pTaskRow2.fContextTank = pTaskRow.fTankName
                pTaskRow.fContextGID = pTaskRow2.fGID
                pTaskRow2.fContextGID = pTaskRow.fGID


                If addTask(pTaskRow, pRemind1, tTran) = False Then
                    tTran.Rollback()
                    Return False
                End If
                If addTask(pTaskRow2, pRemind2, tTran) = False Then
                    tTran.Rollback()
                    Return False
                End If
                tTran.Commit()
                Return True

            Catch ex As Exception
                ' Rollback runs only while the transaction still has a connection, since
                ' SqlTransaction reports Nothing there once it has been committed or rolled back.
                If tTran.Connection IsNot Nothing Then
                    tTran.Rollback()
                End If
                MyHub.mBase.mDebugLog.writerError("TankTask.addTask", ex)
            End Try
        End Using
        Return False
    End Function

    ''' <summary>
    ''' Inserts one task and its optional reminder. With pTrans Nothing it opens its own connection
    ''' and commits; with a caller's transaction it leaves commit and rollback to the caller. A
    ''' manual begin (fAutoBegin False) snapshots the tank now, while an automatic begin keeps
    ''' fBeginSubGID as given for beginTaskByTimer to fill. Errors are logged, shown in a message
    ''' box and reported as False.
    ''' </summary>
    Private Function addTask(pTaskRow As TM_Data_TankTask, pRemind As TM_Data_TankTask_Remind, pTrans As SqlClient.SqlTransaction) As Boolean

        If pTaskRow Is Nothing Then
            Return False
        End If
        Dim tConnection As SqlConnection = Nothing
        If pTrans Is Nothing Then
            tConnection = MyHub.mBase.connection
            tConnection.Open()
            pTrans = tConnection.BeginTransaction
        End If

        Try
            pTaskRow.fBeginOperator = MyHub.mBase.mUserManager.userName
            pTaskRow.fEndOperator = String.Empty

            If pTaskRow.fAutoBegin = False Then
                ' createSnape reads live tank data and throws when the tank is unknown or not
                ' enabled, which also ends in the Catch.
                pTaskRow.fBeginSubGID = createSnape(pTrans, pTaskRow)
                If pTaskRow.fBeginSubGID = Guid.Empty Then
                    Throw New Exception("开始作业时，创建快照不成功，无法开始作业")
                End If
            End If

            pTaskRow.fEndSubGID = Guid.Empty
            pTaskRow.fStatus = DalnoLix.Contracts.Base.StatusEnum.启用
            If pTaskRow.fAutoEnd Then
            End If
            Using tData As New TM_Data_TankTaskDBAccess
                tData.mTran = pTrans
                tData.insertAndSubmit(pTaskRow, False)
                If pRemind IsNot Nothing Then
                    Using tReminddb As New TM_Data_TankTask_RemindDBAccess
                        tReminddb.mTran = pTrans
                        tReminddb.insertAndSubmit(pRemind, False)
                    End Using
                End If
            End Using

            ' Only a connection opened here is committed and closed; when called from addTwoTask
            ' tConnection stays Nothing.
            If tConnection IsNot Nothing AndAlso tConnection.State = ConnectionState.Open Then
                pTrans.Commit()
                tConnection.Close()
            End If

            ' When called from addTwoTask this fires before the outer commit.
            RaiseEvent eTaskChanged(pTaskRow)

            Return True
        Catch ex As Exception
            If tConnection IsNot Nothing AndAlso tConnection.State = ConnectionState.Open Then
                pTrans.Rollback()
                tConnection.Close()
            End If
            MyHub.mBase.mDebugLog.writerError("TankTask.beginTask", ex)
            MsgBox("创建作业不成功，出现错误：" & ex.Message, , MyHub.mBase.appTitle)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Opens the edit form modally with a new empty row; on OK it adds one task, or two linked
    ''' tasks when the form filled mTaskRow2, then reloads the cache and the reminders.
    ''' </summary>
    Public Sub showTaskForm(pTankName As String)
        Dim tForm As New FrmTankTaskModify

        If Not String.IsNullOrEmpty(pTankName) Then
            tForm.setTankName(pTankName)
        End If
        tForm.mTaskRow = New TM_Data_TankTask
        If tForm.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            Try
                If tForm.mTaskRow2 Is Nothing Then
                    addTask(tForm.mTaskRow, tForm.mRemind1, Nothing)
                Else
                    addTwoTask(tForm.mTaskRow, tForm.mTaskRow2, tForm.mRemind1, tForm.mRemind2)
                End If

                loadData()
                mTaskRemindManager.loadData()
            Catch ex As Exception
                Throw ex
            Finally
                tForm.Dispose()
            End Try
        End If
    End Sub
#End Region
#Region "结束作业"

    ''' <summary>
    ''' Ends a cached task and, when its linked task is cached and not archived, ends that one too
    ''' in the same transaction. Each gets an end snapshot of live tank data, end operator and time,
    ''' recomputed changes and status 归档. Binding on the task form is suspended meanwhile. pBackup
    ''' True skips the confirmation prompt, as the timer path uses. Success raises eTaskChanged for
    ''' each task and reloads cache and reminders; errors are logged and shown and return False.
    ''' </summary>
    Public Function endTask(pTask As TM_Data_TankTask, pBackup As Boolean) As Boolean
        If pTask.fStatus = DalnoLix.Contracts.Base.StatusEnum.归档 Then
            Return False
        End If
        Dim tTaskContext As TM_Data_TankTask = Nothing
        If pTask.fContextGID <> Guid.Empty Then
            ' The partner is looked up in the cache only, so a partner absent from the cache is
            ' not ended.
            tTaskContext = Me.getTankTaskData(pTask.fContextGID)
            If tTaskContext IsNot Nothing AndAlso tTaskContext.fStatus <> DalnoLix.Contracts.Base.StatusEnum.归档 Then
                If Not pBackup Then
                    If MsgBox("本作业有关联罐，必须同时完成作业，是否继续?", MsgBoxStyle.YesNo, MyHub.mBase.appTitle) = MsgBoxResult.No Then
                        Return False
                    End If

                End If

            End If

        End If
        If Not MyHub.mModuleMain.mTankView.mTaskForm Is Nothing Then
            MyHub.mModuleMain.mTankView.mTaskForm.suspendBinding()
        End If
        Try
            Using tData As New TM_Data_TankTaskDBAccess
                tData.beginTran()
                pTask.fEndSubGID = createSnape(tData.mTran, pTask)
                If pTask.fEndSubGID = Guid.Empty Then
                    Throw New Exception("结束作业时，创建快照不成功，无法结束作业")
                End If
                pTask.fEndOperator = MyHub.mBase.mUserManager.userName
                pTask.fEndTime = Date.Now
                calcChangeFromDB(pTask, tData.mTran)
                pTask.fStatus = DalnoLix.Contracts.Base.StatusEnum.归档
                If tTaskContext IsNot Nothing AndAlso tTaskContext.fGID = pTask.fContextGID Then
                    tTaskContext.fEndSubGID = createSnape(tData.mTran, tTaskContext)
                    If tTaskContext.fEndSubGID = Guid.Empty Then
                        Throw New Exception("结束作业时，创建快照不成功，无法结束作业")
                    End If
                    tTaskContext.fEndOperator = MyHub.mBase.mUserManager.userName
                    tTaskContext.fEndTime = Date.Now
                    calcChangeFromDB(tTaskContext, tData.mTran)
                    tTaskContext.fStatus = DalnoLix.Contracts.Base.StatusEnum.归档
                    DirectCast(tTaskContext, EntityBase).autoChangeRowState()
                    tData.submit(tTaskContext)

                End If

                DirectCast(pTask, EntityBase).autoChangeRowState()
                tData.submit(pTask)
                tData.commitTran()
            End Using
            RaiseEvent eTaskChanged(pTask)
            If tTaskContext IsNot Nothing Then
                RaiseEvent eTaskChanged(tTaskContext)
            End If
            loadData()
            mTaskRemindManager.loadData()
            Return True
        Catch ex As Exception
            MyHub.mBase.mDebugLog.writerError("TankTask.endTask", ex)
            MyHub.mBase.mAppLog.addSystemLog(EMLogType.innerError, MyHub.mModuleMain.getExtendKey, "结束作业时出错：" & ex.Message)
            MyHub.mBase.mMessageCenter.addMessageBoxMessage("结束作业时出错：" & ex.Message, EMMessageStatus.Error, 30)
            Return False

        Finally
            If Not MyHub.mModuleMain.mTankView.mTaskForm Is Nothing Then
                MyHub.mModuleMain.mTankView.mTaskForm.resumeBinding()
            End If

        End Try

    End Function

    ''' <summary>
    ''' Resolves the task from the cache and hands it to endTask; a missing task is written to the
    ''' system log and posted as a message box instead.
    ''' </summary>
    Public Function endTaskByGID(pTaskGID As Guid, pBackup As Boolean) As Boolean

        Dim tTaskRow As TM_Data_TankTask = getTankTaskData(pTaskGID)
        If tTaskRow Is Nothing Then
            Dim tMessageInfo As String = "无法找到作业记录，不能自动结束作业，请立即手工结束。"
            MyHub.mBase.mAppLog.addSystemLog(EMLogType.innerError, MyHub.mModuleMain.getExtendKey, tMessageInfo)
            MyHub.mBase.mMessageCenter.addMessageBoxMessage(tMessageInfo, EMMessageStatus.Bad, 30)
            Return False

        End If
        Return endTask(tTaskRow, pBackup)

    End Function

    ''' <summary>
    ''' Works like endTaskByGID but picks the tank's cached task with status 启用.
    ''' </summary>
    Public Function endTaskByTankGID(pTankGID As Guid, pBackup As Boolean) As Boolean
        Dim tTaskRow As TM_Data_TankTask = getTankTaskDataByTankGID(pTankGID)
        If tTaskRow Is Nothing Then
            Dim tMessageInfo As String = "无法找到作业记录，不能自动结束作业，请立即手工结束。"
            MyHub.mBase.mAppLog.addSystemLog(EMLogType.innerError, MyHub.mModuleMain.getExtendKey, tMessageInfo)
            MyHub.mBase.mMessageCenter.addMessageBoxMessage(tMessageInfo, EMMessageStatus.Bad, 30)
            Return False
        End If
        Return endTask(tTaskRow, pBackup)
    End Function

#End Region
#Region "删除作业"


    ''' <summary>
    ''' Deletes an open task with its snapshots and reminder, plus the linked task when one is
    ''' recorded, in one transaction. Tasks that are 作废 or 归档 are refused, and a recorded partner
    ''' must be cached with status 启用 or nothing is deleted. Snapshots go by fMainGID and reminders
    ''' by key before each task row. Errors are logged and shown in a message box.
    ''' </summary>
    Public Sub deleteTask(pTaskRow As TM_Data_TankTask)

        If pTaskRow.fStatus = DalnoLix.Contracts.Base.StatusEnum.作废 Then
            MsgBox("当前作业已作废，无法删除。", , MyHub.mBase.appTitle)
            Return
        End If
        If pTaskRow.fStatus = DalnoLix.Contracts.Base.StatusEnum.归档 Then
            MsgBox("当前作业已完成，无法删除。", , MyHub.mBase.appTitle)
            Return
        End If
        Dim tTaskContext As TM_Data_TankTask = Nothing
        If pTaskRow.fContextGID <> Guid.Empty Then
            tTaskContext = getTankTaskData(pTaskRow.fContextGID)
            If tTaskContext Is Nothing OrElse tTaskContext.fStatus <> DalnoLix.Contracts.Base.StatusEnum.启用 Then
                MsgBox("关联作业不存在，或已完成，无法删除当前作业。", , MyHub.mBase.appTitle)
                Return
            End If
        End If

        Try
            Using tTaskDB As New TM_Data_TankTaskDBAccess

                tTaskDB.beginTran()
                Using tSnapeDB As New TankSnapeDBAccess
                    tSnapeDB.mTran = tTaskDB.mTran
                    tSnapeDB.mCondition.fMainGID = pTaskRow.fGID
                    tSnapeDB.mFunctions.deleteByCondition("fMainGID")
                End Using
                ' A task without a reminder has fRemindGID Nothing and skips the reminder delete.
                If pTaskRow.fRemindGID Is Nothing Then
                    '无动作
                Else
                    Using tRemindDB As New TM_Data_TankTask_RemindDBAccess
                        tRemindDB.mTran = tTaskDB.mTran
                        tRemindDB.mCondition.fGID = pTaskRow.fRemindGID
                        tRemindDB.mFunctions.deleteByKey()
                    End Using
                End If
                tTaskDB.deleteAndSubmit(pTaskRow, True)


                If tTaskContext IsNot Nothing Then
                    Using tSnapeDB As New TankSnapeDBAccess
                        tSnapeDB.mTran = tTaskDB.mTran
                        tSnapeDB.mCondition.fMainGID = tTaskContext.fGID
                        tSnapeDB.mFunctions.deleteByCondition("fMainGID")
                    End Using
                    If tTaskContext.fRemindGID Is Nothing Then
                        '无动作
                    Else
                        Using tRemindDB As New TM_Data_TankTask_RemindDBAccess
                            tRemindDB.mTran = tTaskDB.mTran
                            tRemindDB.mCondition.fGID = tTaskContext.fRemindGID
                            tRemindDB.mFunctions.deleteByKey()
                        End Using
                    End If


                    tTaskDB.deleteAndSubmit(tTaskContext, True)
                End If
                tTaskDB.commitTran()

                RaiseEvent eTaskChanged(pTaskRow)
                RaiseEvent eTaskChanged(tTaskContext)
            End Using

            ' Reloads after the Using block so the cache and reminders drop the deleted rows.
            loadData()
            mTaskRemindManager.loadData()
        Catch ex As Exception

            MyHub.mBase.mDebugLog.writerError("TankTask.deleteTask", ex)
            MyHub.mBase.mAppLog.writeLog("删除作业时出错：" & ex.Message, MyHub.mModuleMain.getExtendKey)

            MsgBox("删除作业出现问题：" & ex.Message, , MyHub.mBase.appTitle)
        End Try


    End Sub
#End Region

    ''' <summary>
    ''' Builds an unsaved snapshot from the tank farm's live data; throws when the tank is unknown
    ''' or not enabled, which the callers' Catch blocks turn into failures.
    ''' </summary>
    Public Function getTankDataSnape(pTankGID As Guid) As TankSnapeData
        Dim tTankData As TankData = MyHub.mModuleMain.mTankFarm.getTankData(pTankGID)
        If tTankData Is Nothing Then
            Throw New Exception("当前罐未启用，或当前罐不存在.不能创建快照。")
        End If
        Return TankSnapeData.cloneFromTankData(tTankData)
    End Function


    ''' <summary>
    ''' Snapshots the task's tank now and saves it linked to the task through fMainGID, returning
    ''' the new snapshot GID.
    ''' </summary>
    Private Function createSnape(pTrans As IDbTransaction, pTaskRow As TM_Data_TankTask) As Guid

        Dim tSnapeData As TankSnapeData = getTankDataSnape(pTaskRow.fTankGID)
        tSnapeData.fMainGID = pTaskRow.fGID
        Return saveSnape(pTrans, tSnapeData)


    End Function

    ''' <summary>
    ''' Inserts the snapshot inside pTrans when one is given and returns its fSnapeGID, which the
    ''' caller stores as the begin or end link of a task.
    ''' </summary>
    Public Function saveSnape(pTrans As IDbTransaction, pSnapeRow As TankSnapeData) As Guid
        Using tDB As New TankSnapeDBAccess
            If pTrans IsNot Nothing Then
                tDB.mTran = pTrans
            End If
            tDB.insertAndSubmit(pSnapeRow, False)

            Return pSnapeRow.fSnapeGID


        End Using
    End Function

    ''' <summary>
    ''' Reads the begin and end snapshots by GID and tank inside pTrans, so rows inserted earlier in
    ''' the same transaction are found, then computes the changes. Either row missing gives a
    ''' failure before any field is changed. clearCondition between the reads keeps the first GID
    ''' out of the second query.
    ''' </summary>
    Private Function calcChangeFromDB(pTaskRow As ITankTaskDataHostView, pTrans As IDbTransaction) As SuccessFailResult
        Using tsnapeDB As New TankSnapeDBAccess
            tsnapeDB.mTran = pTrans
            tsnapeDB.mCondition.fSnapeGID = pTaskRow.fBeginSubGID
            tsnapeDB.mCondition.fTankGID = pTaskRow.fTankGID
            Dim tBeginSnape As TankSnapeData = tsnapeDB.mFunctions.getOneByKey
            If tBeginSnape Is Nothing Then
                Return SuccessFailResult.createFailResult("当前作业没有对应的前尺数据，无法计算变化量")
            End If
            tsnapeDB.clearCondition()
            tsnapeDB.mCondition.fSnapeGID = pTaskRow.fEndSubGID
            tsnapeDB.mCondition.fTankGID = pTaskRow.fTankGID
            Dim tEndSnape As TankSnapeData = tsnapeDB.mFunctions.getOneByKey
            If tEndSnape Is Nothing Then
                Return SuccessFailResult.createFailResult("当前作业没有对应的后尺数据，无法计算变化量")
            End If
            Return calcChangeInternal(pTaskRow, tBeginSnape, tEndSnape)
        End Using
    End Function

    ''' <summary>
    ''' Fills the change fields from two snapshots, counting a missing reading as 0. Inbound types
    ''' subtract begin from end and outbound types subtract end from begin, so normal movement is
    ''' positive: an inbound task with GOV 1000 before and 1500 after gets fGOVChange 500, and an
    ''' outbound one going from 1500 to 1000 also gets 500. Other task types change nothing and
    ''' still return success.
    ''' </summary>
    Private Function calcChangeInternal(pTaskRow As ITankTaskDataHostView, pBeginRow As TankSnapeData, pEndRow As TankSnapeData) As SuccessFailResult
        '计算变化量
        Dim tTask As ITankTaskDataHostView = pTaskRow
        Select Case tTask.fTaskType
            Case EMTankTask.inTask, EMTankTask.pipeInTask
                tTask.fGOVChange = pEndRow.fGOV.GetValueOrDefault(0.0D) - pBeginRow.fGOV.GetValueOrDefault(0.0D)
                tTask.fGSVChange = pEndRow.fGSV.GetValueOrDefault(0.0D) - pBeginRow.fGSV.GetValueOrDefault(0.0D)
                tTask.fLevelChange = pEndRow.fLevel.GetValueOrDefault(0.0D) - pBeginRow.fLevel.GetValueOrDefault(0.0D)
                tTask.fMassInAirChange = pEndRow.fWeightInAir.GetValueOrDefault(0.0D) - pBeginRow.fWeightInAir.GetValueOrDefault(0.0D)
                tTask.fNSVChange = pEndRow.fNSV.GetValueOrDefault(0.0D) - pBeginRow.fNSV.GetValueOrDefault(0.0D)
                tTask.fproductDensityChange = pEndRow.fRefDensity.GetValueOrDefault(0.0D) - pBeginRow.fRefDensity.GetValueOrDefault(0.0D)
                tTask.fProductTemChange = pEndRow.fTemperature.GetValueOrDefault(0.0D) - pBeginRow.fTemperature.GetValueOrDefault(0.0D)
                tTask.fTGSVChange = pEndRow.fTGSV.GetValueOrDefault(0.0D) - pBeginRow.fTGSV.GetValueOrDefault(0.0D)
                tTask.fTotalMassChange = pEndRow.fTotalWeight.GetValueOrDefault(0.0D) - pBeginRow.fTotalWeight.GetValueOrDefault(0.0D)
                ' fWaste compares the booked amount with the measured mass in air and is only set
                ' when a booked amount exists: booked 480 against a change of 500 gives -20.
                If tTask.fBookAmount IsNot Nothing Then
                    tTask.fWaste = tTask.fBookAmount.Value - tTask.fMassInAirChange
                End If
            Case EMTankTask.outTask, EMTankTask.pipeOutTask, EMTankTask.transferOutTask
                tTask.fGOVChange = pBeginRow.fGOV.GetValueOrDefault(0.0D) - pEndRow.fGOV.GetValueOrDefault(0.0D)
                tTask.fGSVChange = pBeginRow.fGSV.GetValueOrDefault(0.0D) - pEndRow.fGSV.GetValueOrDefault(0.0D)
                tTask.fLevelChange = pBeginRow.fLevel.GetValueOrDefault(0.0D) - pEndRow.fLevel.GetValueOrDefault(0.0D)
                tTask.fMassInAirChange = pBeginRow.fWeightInAir.GetValueOrDefault(0.0D) - pEndRow.fWeightInAir.GetValueOrDefault(0.0D)
                tTask.fNSVChange = pBeginRow.fNSV.GetValueOrDefault(0.0D) - pEndRow.fNSV.GetValueOrDefault(0.0D)
                tTask.fproductDensityChange = pBeginRow.fRefDensity.GetValueOrDefault(0.0D) - pEndRow.fRefDensity.GetValueOrDefault(0.0D)
                tTask.fProductTemChange = pBeginRow.fTemperature.GetValueOrDefault(0.0D) - pEndRow.fTemperature.GetValueOrDefault(0.0D)
                tTask.fTGSVChange = pBeginRow.fTGSV.GetValueOrDefault(0.0D) - pEndRow.fTGSV.GetValueOrDefault(0.0D)
                tTask.fTotalMassChange = pBeginRow.fTotalWeight.GetValueOrDefault(0.0D) - pEndRow.fTotalWeight.GetValueOrDefault(0.0D)
                If tTask.fBookAmount IsNot Nothing Then
                    tTask.fWaste = tTask.fBookAmount.Value - tTask.fMassInAirChange
                End If

        End Select
        Return SuccessFailResult.mSuccessResult
    End Function
    Private _pause As Boolean = False
    Public Function comeback() As SuccessFailResult
        _pause = False
        Return SuccessFailResult.mSuccessResult
    End Function

    ''' <summary>
    ''' suspend and comeback only flip _pause and always report success.
    ''' </summary>
    Public Function suspend() As SuccessFailResult
        _pause = True
        Return SuccessFailResult.mSuccessResult
    End Function

    Private _Halt As Boolean
    ''' <summary>
    ''' Setting True also halts both managers; setting False clears only the local flag and leaves
    ''' the managers halted.
    ''' </summary>
    Public Property mHalt() As Boolean
        Get
            Return _Halt
        End Get
        Set(ByVal value As Boolean)
            _Halt = value
            If _Halt Then
                If Me.mAutoManager IsNot Nothing Then
                    mAutoManager.mHalt = True
                End If
                If Me.mTaskRemindManager IsNot Nothing Then
                    mTaskRemindManager.mHalt = True
                End If
            End If
        End Set
    End Property

    ''' <summary>
    ''' Used by restart; Dispose(True) runs first so the managers and cache are released before the
    ''' flags are reset.
    ''' </summary>
    Public Sub disposeForRestart()
        Dispose(True)
        ' Clears the disposed and halt flags and gives a new task lock for the one Dispose
        ' released, so a later Dispose and the following init and run can run again.
        disposedValue = False
        _Halt = False
        mRWLockTask = New ReaderWriterLockSlim()
    End Sub

    Public Sub halt()
        mHalt = True
    End Sub
    Private _mInitOK As Boolean

    Public Property mInitOK As Boolean
        Get
            Return _mInitOK
        End Get
        Set(ByVal value As Boolean)
            _mInitOK = value
        End Set
    End Property

    ''' <summary>
    ''' Records an automatically detected task: begin time comes from the begin snapshot's
    ''' fLevelTime, end time is now, operators are System, and no end snapshot or change fields are
    ''' set. Without a passed begin snapshot the current tank data is used. The snapshot is saved
    ''' before the task row in one transaction. Returns the new task GID, or Guid.Empty after
    ''' logging and posting the error.
    ''' </summary>
    Public Function addAutoTask(pTank As TankBase, pBeginSnape As TankSnapeData) As Guid
        If pBeginSnape Is Nothing Then
            pBeginSnape = getTankDataSnape(pTank.mGID)
        End If
        Dim tTaskRow As New TM_Data_TankTask
        With tTaskRow
            .fTankName = pTank.mTankName
            .fTankGID = pTank.mGID
            .fAutoTask = True
            .fBeginSubGID = pBeginSnape.fSnapeGID
            .fBeginOperator = "System"
            .fEndSubGID = Guid.Empty
            .fEndOperator = "System"
            ' The task type follows the tank's run state; with neither input nor output set, a
            ' positive fVolumeFlow means inTask and zero or negative means outTask, so a tank at
            ' rest with flow 0 is recorded as outTask.
            If pTank.mData.fRunState = DalnoLix.ShareModule.EnumTankWorkState.input Then
                .fTaskType = EMTankTask.inTask
            ElseIf pTank.mData.fRunState = DalnoLix.ShareModule.EnumTankWorkState.output Then
                .fTaskType = EMTankTask.outTask
            Else
                If pTank.mData.fVolumeFlow > 0 Then
                    .fTaskType = EMTankTask.inTask
                Else
                    .fTaskType = EMTankTask.outTask
                End If
            End If

            .fAutoBegin = False
            ' .Value needs fLevelTime to be set; Nothing there throws before the Try, so that
            ' exception reaches the caller.
            .fBeginTime = pBeginSnape.fLevelTime.Value
            .fAutoEnd = False
            .fEndTime = Date.Now
            .fContextGID = Guid.Empty
            .fContextTank = String.Empty
            .fGID = Guid.NewGuid
            .fProductName = pTank.mProductName
            .fRemark = "开启智能作业以后自动生成"
        End With

        If Not MyHub.mModuleMain.mTankView.mTaskForm Is Nothing Then
            MyHub.mModuleMain.mTankView.mTaskForm.suspendBinding()
        End If
        Try
            Using tTaskDBAcc As New TM_Data_TankTaskDBAccess
                tTaskDBAcc.beginTran()
                pBeginSnape.fMainGID = tTaskRow.fGID
                If saveSnape(tTaskDBAcc.mTran, pBeginSnape) = Guid.Empty Then
                    Throw New Exception("创建快照不成功！")
                End If

                tTaskDBAcc.insertAndSubmit(tTaskRow, False)
                tTaskDBAcc.commitTran()
            End Using
            loadData()
            Return tTaskRow.fGID
        Catch ex As Exception
            MyHub.mBase.mDebugLog.writerError("TankTask.addAutoTask", ex)
            MyHub.mBase.mMessageCenter.addMessage("创建自动作业任务出错：" + ex.Message, EMMessageStatus.Error, EMGlobalMessageShowLocation.全部)
            MyHub.mBase.mAppLog.addSystemLog(EMLogType.innerError, MyHub.mModuleMain.getExtendKey, "出现错误：" & ex.Message & "无法自动创建作业")
            Return Guid.Empty
        Finally
            If Not MyHub.mModuleMain.mTankView.mTaskForm Is Nothing Then
                MyHub.mModuleMain.mTankView.mTaskForm.resumeBinding()
            End If

        End Try

    End Function

#Region "定时开始或结束任务"

    ''' <summary>
    ''' Assigned in init; the WithEvents field connects eGlobalTimer to the handler below, so the
    ''' timer path only runs after init.
    ''' </summary>
    Private WithEvents _GlobalEvent As GlobalEvent
    Private Delegate Sub _GlobalEvent_eGlobalTimerCaller(ByVal sender As Object, ByVal e As TimerEventArgs)
    ''' <summary>
    ''' When the task form exists and needs marshalling, posts itself to the form's UI thread with
    ''' BeginInvoke and returns; on that thread it filters by module key and dispatches on
    ''' mTimerType: 7 starts a planned task, 8 ends it with pBackup True so no prompt appears. When
    ''' the form is Nothing the work runs on the raising thread.
    ''' </summary>
    Private Sub _GlobalEvent_eGlobalTimer(sender As Object, e As TimerEventArgs) Handles _GlobalEvent.eGlobalTimer
        If _Halt Then
            Return
        End If

        If Not MyHub.mModuleMain.mTankView.mTaskForm Is Nothing AndAlso MyHub.mModuleMain.mTankView.mTaskForm.InvokeRequired Then

            Dim d As _GlobalEvent_eGlobalTimerCaller = AddressOf _GlobalEvent_eGlobalTimer
            MyHub.mModuleMain.mTankView.mTaskForm.BeginInvoke(d, New Object() {sender, e})
        Else
            If e.mModule <> MyHub.mModuleMain.getExtendKey Then
                Return
            End If
            Try
                If e.mTimerType = 7 Then
                    beginTaskByTimer(e.mObjGID)
                ElseIf e.mTimerType = 8 Then
                    endTaskByGID(e.mObjGID, True)
                End If
            Catch ex As ApplicationException
                MyHub.mBase.mDebugLog.writeOftenError(Me, ex, "定时开始或结束任务时，无法锁定对像。", "TankTaskTimer._GlobalEvent_eGlobalTimer")
                MyHub.mBase.mAppLog.addSystemLog(EMLogType.warring, MyHub.mModuleMain.getExtendKey, "定时开始或结束任务时，无法锁定对像。" & ex.Message)
            Catch ex As Exception
                MyHub.mBase.mDebugLog.writeOftenError(Me, ex, "定时开始或结束任务时.2。", "TankTaskTimer._GlobalEvent_eGlobalTimer")
                MyHub.mBase.mAppLog.addSystemLog(EMLogType.warring, MyHub.mModuleMain.getExtendKey, "定时开始或结束任务时.2。" & ex.Message)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Starts a planned task by saving a begin snapshot when the row has none yet, then updating
    ''' the row, in one transaction. A task missing from the cache is logged and shown; a row
    ''' without a tank name is skipped quietly. The status is not changed here.
    ''' </summary>
    Private Function beginTaskByTimer(pTaskGID As Guid) As Boolean
        Dim tTaskRow As TM_Data_TankTask = getTankTaskData(pTaskGID)
        If tTaskRow Is Nothing Then
            Dim tMessageInfo As String = "无法找到作业记录，不能自动开始作业，请立即手动开始作业。"
            MyHub.mBase.mAppLog.addSystemLog(EMLogType.innerError, MyHub.mModuleMain.getExtendKey, tMessageInfo, tTaskRow)
            MyHub.mBase.mMessageCenter.addMessageBoxMessage(tMessageInfo, EMMessageStatus.Bad, 30)
            Return False
        End If

        '判断罐的存在
        If String.IsNullOrEmpty(tTaskRow.fTankName) Then
            Return False

        End If
        If Not MyHub.mModuleMain.mTankView.mTaskForm Is Nothing Then
            MyHub.mModuleMain.mTankView.mTaskForm.suspendBinding()
        End If
        Try
            Using tTaskDB As New TM_Data_TankTaskDBAccess
                tTaskDB.beginTran()
                If tTaskRow.fBeginSubGID = Guid.Empty Then
                    tTaskRow.fBeginSubGID = createSnape(tTaskDB.mTran, tTaskRow)
                    If tTaskRow.fBeginSubGID = Guid.Empty Then
                        Throw New Exception("开始作业时，创建快照不成功，无法开始作业")
                    End If
                End If

                tTaskDB.updateAndSubmit(tTaskRow)
                tTaskDB.commitTran()
            End Using
            RaiseEvent eTaskChanged(tTaskRow)
            Return True
        Catch ex As Exception
            MyHub.mBase.mDebugLog.writerError("TankTask.autoBeginTask", ex)
            MyHub.mBase.mMessageCenter.addMessageBoxMessage(ex.Message, EMMessageStatus.Error, 30)
            MyHub.mBase.mAppLog.addSystemLog(EMLogType.innerError, MyHub.mModuleMain.getExtendKey, "由于" & ex.Message & "无法开始作业，.开始作业失败")
            Return False
        Finally
            If Not MyHub.mModuleMain.mTankView.mTaskForm Is Nothing Then
                MyHub.mModuleMain.mTankView.mTaskForm.resumeBinding()
            End If

        End Try

    End Function
#End Region

End Class
