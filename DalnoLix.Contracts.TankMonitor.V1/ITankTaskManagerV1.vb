' Adds windowed task queries to the base tank task manager, either for one tank or for one group.
Imports Lorvinix.Contracts.Share

Public Interface ITankTaskManagerV1
    Inherits DalnoLix.Contracts.TankMonitor.ITankTaskManager


#Region "查询单罐任务数据 "
    '查询单罐任务单数据（主要用于入库管理，同一个收付，修改事由，获取另一个任务单的数据）
    Function getOneTankTaskList(fTankGID As Guid, pBeginTime As Date, pEndTime As Date) As ISuccessFailResult(Of IList(Of IView_TankTask))
    ''' <summary>
    ''' The group variant returns IView_TankTaskB rows, which add amount totals on top of the
    ''' IView_TankTask readings.
    ''' </summary>
    Function getGroupTankTaskList(fGroupGID As Guid, pBeginTime As Date, pEndTime As Date) As ISuccessFailResult(Of IList(Of IView_TankTaskB))

#End Region


End Interface
