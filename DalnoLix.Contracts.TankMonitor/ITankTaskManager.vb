Imports Lorvinix.Contracts.Share
''' <summary>
''' 任务管理系统管理.
''' </summary>
Public Interface ITankTaskManager
    ''' <summary>
    ''' 通过实时数据创建并添加任务.
    ''' </summary>
    ''' <param name="pAppGID">应用系统标识.</param>
    ''' <param name="pTaskData"></param>
    ''' <param name="pSnapeDataBefore">该任务的起始快照</param>
    ''' <returns></returns>
    Function addTaskByRealData(ByVal pAppGID As Guid, ByVal pTaskData As ITankTaskDataHostView, ByVal pSnapeDataBefore As ITankSnapeDataHostView) As ISuccessFailResult
    ''' <summary>
    ''' 通过实时数据结清任务
    ''' </summary>
    ''' <param name="pAppGID">应用系统标识.</param>
    ''' <param name="pTaskData">任务数据.</param>
    ''' <param name="pSnapeDataAfter">该任务的结束快照.</param>
    ''' <returns></returns>
    Function endTaskByRealData(ByVal pAppGID As Guid, ByVal pTaskData As ITankTaskDataHostView, pSnapeDataAfter As ITankSnapeDataHostView) As ISuccessFailResult
    ''' <summary>
    ''' 设置任务. 会自动判断是添加任务还是修改任务.
    ''' </summary>
    ''' <param name="pTaskData"></param>
    ''' <returns></returns>
    Function submitTask(ByVal pTaskData As ITankTaskDataHostView) As ISuccessFailResult


    ''' <summary>
    ''' End pTaskData and create a new one after pTaskData. 
    ''' </summary>
    ''' <param name="pTaskData"></param>
    ''' <param name="pEndSnapeData">pTaskData's end snape data.</param>
    ''' <returns></returns>
    Function endTaskAndCreateAfterTask(pTaskData As ITankTaskDataHostView, Optional pEndSnapeData As ITankSnapeDataHostView = Nothing) As ISuccessFailResult
    ''' <summary>
    ''' 计算任务的变化量.
    ''' </summary>
    ''' <param name="pTaskData"></param>
    ''' <returns></returns>
    Function calcChange(ByVal pTaskData As ITankTaskDataHostView) As ISuccessFailResult
    ''' <summary>
    ''' 从数据库中获取罐最后一次任务.
    ''' </summary>
    ''' <param name="pAppGID">应用系统标识.</param>
    ''' <param name="pTankGID"></param>
    ''' <returns></returns>
    Function getLastTaskFromDB(ByVal pAppGID As Guid, ByVal pTankGID As Guid) As ISuccessFailResult(Of ITankTaskDataHostView)
    ''' <summary>
    ''' 通过唯一标识比荣获取任务.
    ''' </summary>
    ''' <param name="pTaskGID"></param>
    ''' <returns></returns>
    Function getTaskFromDB(ByVal pTaskGID As Guid) As ISuccessFailResult(Of ITankTaskDataHostView)
    ''' <summary>
    ''' 获取任务列表数据
    ''' </summary>
    ''' <param name="pAppGID">应用系统标识.</param>
    ''' <param name="pTankGIDList">储罐标识列表.</param>
    ''' <param name="pTaskTypeList">任务类型列表</param>
    ''' <param name="pBeginTime">开始时间</param>
    ''' <param name="pEndTime">结束时间</param>
    ''' <param name="pReadLastWhenNotExist"></param>
    ''' <returns></returns>
    Function getTaskListFromDB(ByVal pAppGID As Guid,
                               ByVal pTankGIDList As List(Of Guid),
                               ByVal pTaskTypeList As List(Of Integer), ByVal pBeginTime As Date, ByVal pEndTime As Date,
                               ByVal pReadLastWhenNotExist As Boolean) As ISuccessFailResult(Of IList(Of ITankTaskDataHostView))
    ''' <summary>
    ''' Single-tank overload that filters by status and caps the rows with pReadCount, with no time
    ''' window. The overload is chosen by argument type: one Guid here, a List(Of Guid) in the
    ''' others.
    ''' </summary>
    Function getTaskListFromDB(ByVal pAppGID As Guid, ByVal pTankGID As Guid, pStatusList As List(Of Integer), ByVal pReadCount As Integer) As ISuccessFailResult(Of IList(Of ITankTaskDataHostView))

    ''' <summary>
    ''' Multi-tank overload filtered by type and status with no time window. It differs from the
    ''' first overload by taking a status list instead of begin and end times.
    ''' </summary>
    Function getTaskListFromDB(ByVal pAppGID As Guid,
                               ByVal pTankGIDList As List(Of Guid),
                               ByVal pTaskTypeList As List(Of Integer),
                               ByVal pStatusList As List(Of Integer)) As ISuccessFailResult(Of IList(Of ITankTaskDataHostView))
    ''' <summary>
    ''' 创建空的任务数据.
    ''' </summary>
    ''' <param name="pAppGID"></param>
    ''' <param name="pTankGID">储罐标识号.</param>
    ''' <param name="pTaskType">任务类型.</param>
    ''' <returns></returns>
    Function createEmptyTaskData(ByVal pAppGID As Guid, ByVal pTankGID As Guid, ByVal pTaskType As Integer) As ISuccessFailResult(Of ITankTaskDataHostView)

    ''' <summary>
    ''' 通过标识获取快照.
    ''' </summary>
    ''' <param name="pSnapeGID"></param>
    ''' <returns></returns>
    Function getSnapeFromDB(ByVal pSnapeGID As Guid) As ISuccessFailResult(Of ITankSnapeDataHostView)

    ''' <summary>
    ''' Builds the snapshot from a live data view and returns it directly, with no failure result to
    ''' check.
    ''' </summary>
    Function createSnapeFromTankData(ByVal pTankData As ITankDataInfoHostView) As ITankSnapeDataHostView
    ''' <summary>
    ''' Reads stored history, so unlike the method above the outcome is wrapped in a result.
    ''' </summary>
    Function createSnapeFromTankHistoryData(ByVal pAppGID As Guid, ByVal pTankGID As Guid) As ISuccessFailResult(Of ITankSnapeDataHostView)

End Interface
