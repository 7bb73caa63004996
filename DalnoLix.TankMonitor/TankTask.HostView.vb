' Implements the task manager calls of the host add-in by passing them on to the class's own task
' reads and writes. submitTask stores a task row. endTaskAndCreateAfterTask closes a task on an
' end snapshot and opens the next task on a copy of that snapshot. getTaskFromDB and the
' getTaskListFromDB overloads query TM_Data_TankTaskDBAccess and then run bindSnapeFromDB to hang
' the begin and end snapshots on each row. Lookups of tanks go through
' MyHub.mModuleMain.mTankFarm, so the module must have been initialized before these calls.
Imports DalnoLix.Entity
Imports DalnoLix.HostSide
Imports Lorvinix.DBProxy

''' <summary>
''' The members of the host's task manager (ITankTaskManager of DalnoLix.HostSide) that the add-in
''' pipeline calls and TankTask.vb holds under no name: they hand on to its own reads and writes.
''' </summary>
Partial Public Class TankTask

    ''' <summary>
    ''' Inserts the task row, or updates it when it is stored already; the snapshots stay as they are.
    ''' </summary>
    Public Function submitTask(pTaskData As ITankTaskDataHostView) As SuccessFailResult Implements ITankTaskManager.submitTask
        ' A missing task fails at once, before any database access object is opened.
        If pTaskData Is Nothing Then Return SuccessFailResult.createFailResult("作业数据参数不能为空")
        Using tData As New TM_Data_TankTaskDBAccess
            Try
                Dim tTask As TM_Data_TankTask = pTaskData
                ' The cast to EntityBase reaches autoChangeRowState, which sets the row state that
                ' lets submit choose between insert and update.
                DirectCast(tTask, EntityBase).autoChangeRowState()
                tData.submit(tTask)
                ' eTaskChanged is raised only after submit returns without throwing; an exception
                ' skips the event.
                RaiseEvent eTaskChanged(tTask)
                Return SuccessFailResult.mSuccessResult
            Catch ex As Exception
                ' The exception is logged and returned as a fail result carrying its message, so
                ' callers get a result rather than the exception.
                MyHub.mBase.mDebugLog.writerError(Me, ex)
                Return SuccessFailResult.createFailResult("保存作业任务出错：" & ex.Message)
            End Try
        End Using
    End Function

    ''' <summary>
    ''' Ends the task with pEndSnapeData (a snapshot of the tank's live data when Nothing) and
    ''' starts the next task of the same tank and kind on that snapshot.
    ''' </summary>
    Public Function endTaskAndCreateAfterTask(pTaskData As ITankTaskDataHostView, Optional pEndSnapeData As ITankSnapeDataHostView = Nothing) As SuccessFailResult Implements ITankTaskManager.endTaskAndCreateAfterTask
        If pTaskData Is Nothing Then Return SuccessFailResult.createFailResult("作业数据参数不能为空")
        ' Without a given end snapshot, the tank must still be in the tank farm so its live data
        ' can be captured; a disabled or removed tank fails here.
        If pEndSnapeData Is Nothing Then
            Dim tTank = MyHub.mModuleMain.mTankFarm.getTankByObjectGID(pTaskData.fTankGID)
            If tTank Is Nothing Then Return SuccessFailResult.createFailResult("无效的罐ID，是否已被禁用或删除的罐")
            pEndSnapeData = createSnapeFromTankData(tTank.mData)
        End If
        ' Only resultFail stops here, so any other non-success result of the end step still goes
        ' on to create the next task.
        Dim tEnd = endTaskByRealData(pTaskData.fAppGID, pTaskData, pEndSnapeData)
        If tEnd.mResult = EMSuccessFail.resultFail Then Return tEnd
        Dim tNew = createEmptyTaskData(pTaskData.fAppGID, pTaskData.fTankGID, pTaskData.fTaskType)
        ' Unlike the end step, anything other than success stops the chain, leaving the old task
        ' ended with no follow-up task.
        If tNew.mResult <> EMSuccessFail.resultSuccess Then Return SuccessFailResult.createFailResult(tNew.mInfo)
        ' The clone gets a fresh fSnapeGID, so the new task's begin snapshot has the old end
        ' snapshot's values but its own identity.
        Dim tBegin = pEndSnapeData.cloneSnapeData()
        tBegin.fSnapeGID = Guid.NewGuid
        Return addTaskByRealData(pTaskData.fAppGID, tNew.mValue, tBegin)
    End Function

    Public Function getTaskFromDB(pTaskGID As Guid) As SuccessFailResult(Of ITankTaskDataHostView) Implements ITankTaskManager.getTaskFromDB
        Dim tTask As TM_Data_TankTask
        Using tDB As New TM_Data_TankTaskDBAccess
            ' The filter is on the task's own GID, so at most the one matching task is expected.
            tDB.mDBAgent.addCondition2("fGID", CompareType.Equal, pTaskGID, "作业GID")
            Try
                tTask = tDB.mFunctions.getOneByOuterCondition()
            Catch ex As Exception
                Return SuccessFailResult(Of ITankTaskDataHostView).createFailResult(ex.Message)
            End Try
        End Using
        ' A missing row gives a do-nothing result, which lets callers tell "not found" apart from
        ' a read error.
        If tTask Is Nothing Then Return SuccessFailResult(Of ITankTaskDataHostView).createDoNothingResult("数据库中无指定的作业记录")
        Dim tBind = bindSnapeFromDB(New List(Of TM_Data_TankTask) From {tTask})
        ' If the snapshots can't be read, the failure still carries the task itself as its value.
        If tBind.mResult <> EMSuccessFail.resultSuccess Then Return tBind.toSuccessFailResult(Of ITankTaskDataHostView)(tTask)
        Return SuccessFailResult(Of ITankTaskDataHostView).createSuccessResult(tTask)
    End Function

    ''' <summary>
    ''' As the overload without types, limited to the task types listed (all when the list is empty).
    ''' </summary>
    Public Function getTaskListFromDB(pAppGID As Guid, pTankGIDList As List(Of Guid), pTaskTypeList As List(Of Integer), pBeginTime As DateTime, pEndTime As DateTime, ByVal pReadLastWhenNotExist As Boolean) As SuccessFailResult(Of IList(Of ITankTaskDataHostView)) Implements ITankTaskManager.getTaskListFromDB
        ' Types are filtered in memory after the read. A failed read, or a null or empty type
        ' list, returns the unfiltered result. For example, types {1,3} over tasks of types 1, 2
        ' and 3 keep the tasks of types 1 and 3.
        Dim tRead = getTaskListFromDB(pAppGID, pTankGIDList, pBeginTime, pEndTime, pReadLastWhenNotExist)
        If tRead.mResult <> EMSuccessFail.resultSuccess OrElse pTaskTypeList Is Nothing OrElse pTaskTypeList.Count = 0 Then Return tRead
        Return SuccessFailResult(Of IList(Of ITankTaskDataHostView)).createSuccessResult(tRead.mValue.Where(Function(p) pTaskTypeList.Contains(CInt(p.fTaskType))).ToList)
    End Function

    ''' <summary>
    ''' The last pReadCount tasks of the tank in the statuses listed (all when the list is empty),
    ''' newest first.
    ''' </summary>
    Public Function getTaskListFromDB(pAppGID As Guid, pTankGID As Guid, pStatusList As List(Of Integer), pReadCount As Integer) As SuccessFailResult(Of IList(Of ITankTaskDataHostView)) Implements ITankTaskManager.getTaskListFromDB
        ' No type filter is passed. Rows come newest first because readTaskList orders by
        ' fBeginTime.
        Dim tRead = readTaskList(pAppGID, New List(Of Guid) From {pTankGID}, Nothing, pStatusList)
        If tRead.mResult <> EMSuccessFail.resultSuccess Then Return tRead
        ' With pReadCount 5 and 12 matching rows, the 5 newest are kept; zero or a negative count
        ' returns all rows.
        If pReadCount > 0 Then Return SuccessFailResult(Of IList(Of ITankTaskDataHostView)).createSuccessResult(tRead.mValue.Take(pReadCount).ToList)
        Return tRead
    End Function

    Public Function getTaskListFromDB(pAppGID As Guid, pTankGIDList As List(Of Guid), pTaskTypeList As List(Of Integer), pStatusList As List(Of Integer)) As SuccessFailResult(Of IList(Of ITankTaskDataHostView)) Implements ITankTaskManager.getTaskListFromDB
        Return readTaskList(pAppGID, pTankGIDList, pTaskTypeList, pStatusList)
    End Function

    ''' <summary>
    ''' A new task of the given kind, not stored yet (see createNewTaskData).
    ''' </summary>
    Public Function createEmptyTaskData(pAppGID As Guid, pTankGID As Guid, pTaskType As DalnoLix.ShareModule.EMTankTask) As SuccessFailResult(Of ITankTaskDataHostView) Implements ITankTaskManager.createEmptyTaskData
        Dim tNew = createNewTaskData(pAppGID, pTankGID)
        ' The type is set only on success; a failed result passes through unchanged.
        If tNew.mResult = EMSuccessFail.resultSuccess Then tNew.mValue.fTaskType = pTaskType
        Return tNew
    End Function

    ''' <summary>
    ''' A snapshot of the app's last history row of the tank (TankBase.getHistoryDataForApp).
    ''' </summary>
    Public Function createSnapeFromTankHistoryData(pAppGID As Guid, pTankGID As Guid) As SuccessFailResult(Of ITankSnapeDataHostView) Implements ITankTaskManager.createSnapeFromTankHistoryData
        Dim tTank As ITankInfoHostView = MyHub.mModuleMain.mTankFarm.getTankByObjectGID(pTankGID)
        If tTank Is Nothing Then Return SuccessFailResult(Of ITankSnapeDataHostView).createFailResult("无效的罐ID，是否已被禁用或删除的罐")
        ' A failed history read is passed on with no snapshot value.
        Dim tHistory = tTank.getHistoryDataForApp(pAppGID, Nothing, Nothing, Nothing)
        If tHistory.mResult <> EMSuccessFail.resultSuccess Then Return tHistory.toSuccessFailResult(Of ITankSnapeDataHostView)(Nothing)
        Return SuccessFailResult(Of ITankSnapeDataHostView).createSuccessResult(createSnapeFromTankData(tHistory.mValue))
    End Function

    Private Function readTaskList(pAppGID As Guid, pTankGIDList As List(Of Guid), pTaskTypeList As List(Of Integer), pStatusList As List(Of Integer)) As SuccessFailResult(Of IList(Of ITankTaskDataHostView))
        Dim tList As List(Of TM_Data_TankTask)
        Using tDB As New TM_Data_TankTaskDBAccess
            ' The app filter is always applied. Each list below adds a condition only when it is
            ' non-empty, so an empty list means "no filter", never "no match".
            tDB.mDBAgent.addCondition2("fAppGID", CompareType.Equal, pAppGID, "AppGID")
            If pTankGIDList IsNot Nothing AndAlso pTankGIDList.Count > 0 Then tDB.mDBAgent.addCondition2("fTankGID", CompareType.In, pTankGIDList, "罐列表")
            If pTaskTypeList IsNot Nothing AndAlso pTaskTypeList.Count > 0 Then tDB.mDBAgent.addCondition2("fTaskType", CompareType.In, pTaskTypeList, "作业类型")
            If pStatusList IsNot Nothing AndAlso pStatusList.Count > 0 Then tDB.mDBAgent.addCondition2("fStatus", CompareType.In, pStatusList, "状态")
            tDB.mDBAgent.addOrder("fBeginTime", False)
            Try
                tList = tDB.mFunctions.getListByOuterCondition()
            Catch ex As Exception
                Return SuccessFailResult(Of IList(Of ITankTaskDataHostView)).createFailResult("读取作业数据出现异常:" & ex.Message)
            End Try
        End Using
        ' A null read is treated as an empty list, so the binding step and the cast below still
        ' run and return an empty success.
        If tList Is Nothing Then tList = New List(Of TM_Data_TankTask)
        Dim tBind = bindSnapeFromDB(tList)
        ' A failure while binding any task's snapshots discards the whole list.
        If tBind.mResult <> EMSuccessFail.resultSuccess Then Return tBind.toSuccessFailResult(Of IList(Of ITankTaskDataHostView))(Nothing)
        Return SuccessFailResult(Of IList(Of ITankTaskDataHostView)).createSuccessResult(tList.Cast(Of ITankTaskDataHostView).ToList)
    End Function

    ''' <summary>
    ''' Reads the begin and end snapshots of the tasks and hangs them on them.
    ''' </summary>
    Private Function bindSnapeFromDB(pTasks As List(Of TM_Data_TankTask)) As SuccessFailResult
        ' Snapshots are attached to the task objects in place. The first failed read returns at
        ' once, leaving earlier tasks bound and later ones not.
        For Each vTask In pTasks
            ' Guid.Empty marks a task without that snapshot, so nothing is read for it.
            If vTask.fBeginSubGID <> Guid.Empty Then
                Dim tSnape = getSnapeFromDB(vTask.fBeginSubGID)
                If tSnape.mResult <> EMSuccessFail.resultSuccess Then Return SuccessFailResult.createFailResult(tSnape.mInfo)
                vTask.mBeginSnapeData = tSnape.mValue
            End If
            If vTask.fEndSubGID <> Guid.Empty Then
                ' When the end GID equals the begin GID, the begin object is reused instead of
                ' read again, so both properties refer to the same snapshot instance.
                If vTask.fEndSubGID = vTask.fBeginSubGID Then
                    vTask.mEndSnapeData = vTask.mBeginSnapeData
                Else
                    Dim tSnape = getSnapeFromDB(vTask.fEndSubGID)
                    If tSnape.mResult <> EMSuccessFail.resultSuccess Then Return SuccessFailResult.createFailResult(tSnape.mInfo)
                    vTask.mEndSnapeData = tSnape.mValue
                End If
            End If
        Next
        ' Reached only after every task's snapshots have been read without failure, including an
        ' empty task list.
        Return SuccessFailResult.mSuccessResult
    End Function

End Class
