' Declares the task workflow for tanks. A task is created for an app and a tank, either empty with
' a type or as a new unsaved task. It is started and ended against snapshots of real tank data,
' submitted, has its changes calculated, and is saved. Tasks and snapshots are read back from the
' database by GUID, or by tank lists with time, type or status filters. Every method except
' createSnapeFromTankData returns SuccessFailResult.
Imports Lorvinix.ShareModule
Imports DalnoLix.ShareModule

Public Interface ITankTaskManager
    Function addTaskByRealData(pAppGID As Guid, pTaskData As ITankTaskDataHostView, pSnapeDataBefore As ITankSnapeDataHostView) As SuccessFailResult
    Function endTaskByRealData(pAppGID As Guid, pTaskData As ITankTaskDataHostView, pSnapeDataAfter As ITankSnapeDataHostView) As SuccessFailResult
    Function submitTask(pTaskData As ITankTaskDataHostView) As SuccessFailResult
    ''' <summary>
    ''' pEndSnapeData defaults to Nothing, so a caller may end the task without passing an end
    ''' snapshot.
    ''' </summary>
    Function endTaskAndCreateAfterTask(pTaskData As ITankTaskDataHostView, Optional pEndSnapeData As ITankSnapeDataHostView = Nothing) As SuccessFailResult
    Function calcChange(pTaskData As ITankTaskDataHostView) As SuccessFailResult
    ''' <summary>
    ''' Inserts the task, or updates it when it is stored already, with its snapshots.
    ''' </summary>
    Function saveTask(pTaskData As ITankTaskDataHostView) As SuccessFailResult
    ''' <summary>
    ''' A new task of the tank for the plug-in pAppGID, not stored yet.
    ''' </summary>
    Function createNewTaskData(pAppGID As Guid, pTankGID As Guid) As SuccessFailResult(Of ITankTaskDataHostView)
    ''' <summary>
    ''' The four getTaskListFromDB overloads filter in different ways: by tank list and time window;
    ''' by tank list, time window and task types; by a single tank with statuses and a read count;
    ''' or by task types and statuses with no time range.
    ''' </summary>
    Function getTaskListFromDB(pAppGID As Guid, pTankGIDList As List(Of Guid), pBeginTime As DateTime, pEndTime As DateTime, ByVal pReadLastWhenNotExist As Boolean) As SuccessFailResult(Of IList(Of ITankTaskDataHostView))

    Function getLastTaskFromDB(pAppGID As Guid, pTankGID As Guid) As SuccessFailResult(Of ITankTaskDataHostView)
    Function getTaskFromDB(pTaskGID As Guid) As SuccessFailResult(Of ITankTaskDataHostView)
    Function getTaskListFromDB(pAppGID As Guid, pTankGIDList As List(Of Guid), pTaskTypeList As List(Of Integer), pBeginTime As DateTime, pEndTime As DateTime, ByVal pReadLastWhenNotExist As Boolean) As SuccessFailResult(Of IList(Of ITankTaskDataHostView))
    ''' <summary>
    ''' The status and task-type filters are Integer lists, not enums, so callers pass the numeric
    ''' codes.
    ''' </summary>
    Function getTaskListFromDB(pAppGID As Guid, pTankGID As Guid, pStatusList As List(Of Integer), pReadCount As Integer) As SuccessFailResult(Of IList(Of ITankTaskDataHostView))

    Function getTaskListFromDB(pAppGID As Guid, pTankGIDList As List(Of Guid), pTaskTypeList As List(Of Integer), pStatusList As List(Of Integer)) As SuccessFailResult(Of IList(Of ITankTaskDataHostView))


    Function createEmptyTaskData(pAppGID As Guid, pTankGID As Guid, pTaskType As EMTankTask) As SuccessFailResult(Of ITankTaskDataHostView)

    Function getSnapeFromDB(pSnapeGID As Guid) As SuccessFailResult(Of ITankSnapeDataHostView)

    ''' <summary>
    ''' Unlike the other factories, this returns the snapshot directly, with no SuccessFailResult
    ''' wrapper to report a failure.
    ''' </summary>
    Function createSnapeFromTankData(pTankData As ITankDataInfoHostView) As ITankSnapeDataHostView

    Function createSnapeFromTankHistoryData(pAppGID As Guid, pTankGID As Guid) As SuccessFailResult(Of ITankSnapeDataHostView)
End Interface
