' Exposes a host-side ITankTaskManager as an ITankTaskManagerContract by wrapping it and
' forwarding each contract call to it. Contract arguments on the way in become host views through
' the exchange helpers for task, snapshot and tank data. Host views in results become contracts
' again on the way out. Results of type SuccessFailResult(Of T) are rebuilt from the view-side
' result with toSuccessFailResult, and only mValue is converted. List results are wrapped by
' CollectionAdapters.ToIListContract, so items are converted as they are accessed rather than all
' at once.
Imports System.AddIn.Pipeline
Imports Lorvinix.ShareModuleV200

''' <summary>
''' Inheriting ContractBase supplies the IContract lifetime-token handling, so this object stays
''' alive while the other side holds tokens on it.
''' </summary>
Public Class TankTaskManagerViewToContractHostAdapter
    Inherits ContractBase
    Implements DalnoLix.Contract.ITankTaskManagerContract
    ''' <summary>
    ''' Set once in New and never replaced. Every contract method forwards to it, so a Nothing view
    ''' would fail on the first call.
    ''' </summary>
    Private _view As ITankTaskManager
    Friend Function getSourceView() As ITankTaskManager
        Return _view
    End Function
    Public Sub New(ByVal pView As ITankTaskManager)
        _view = pView
    End Sub

    'caculation use RealData
    Public Function addTaskByRealData(ByVal pAppGID As System.Guid, ByVal pTaskData As Contract.ITankTaskDataContract, ByVal pSnapeDataBefore As Contract.ITankSnapeDataContract) As SuccessFailResult Implements Contract.ITankTaskManagerContract.addTaskByRealData
        'context begin to add task init begin snap
        Return _view.addTaskByRealData(pAppGID, TankTaskDataHostExchange.contractToViewAdapter(pTaskData), TankSnapeDataHostExchange.contractToViewAdapter(pSnapeDataBefore))
    End Function
    Public Function endTaskByRealData(ByVal pAppGID As System.Guid, ByVal pTaskData As Contract.ITankTaskDataContract, ByVal pSnapeDataAfter As Contract.ITankSnapeDataContract) As SuccessFailResult Implements Contract.ITankTaskManagerContract.endTaskByRealData
        'context ends task  init begin snap
        Return _view.endTaskByRealData(pAppGID, TankTaskDataHostExchange.contractToViewAdapter(pTaskData), TankSnapeDataHostExchange.contractToViewAdapter(pSnapeDataAfter))
    End Function

    'get prevois Task info;
    Public Function getLastTaskFromDB(ByVal pAppGID As System.Guid, ByVal pTankGID As System.Guid) As SuccessFailResult(Of Contract.ITankTaskDataContract) Implements Contract.ITankTaskManagerContract.getLastTaskFromDB
        ' The view-side result is kept whole so its outcome carries over unchanged. Only the task
        ' view in mValue is swapped for a contract.
        Dim tResult1 As SuccessFailResult(Of ITankTaskDataHostView) = _view.getLastTaskFromDB(pAppGID, pTankGID)
        Return tResult1.toSuccessFailResult(Of Contract.ITankTaskDataContract)(TankTaskDataHostExchange.viewToContractAdapter(tResult1.mValue))
    End Function
    Public Function getSnapeFromDB(ByVal pSnapeGID As System.Guid) As SuccessFailResult(Of Contract.ITankSnapeDataContract) Implements Contract.ITankTaskManagerContract.getSnapeFromDB
        Dim tResult1 As SuccessFailResult(Of ITankSnapeDataHostView) = _view.getSnapeFromDB(pSnapeGID)
        Return tResult1.toSuccessFailResult(Of Contract.ITankSnapeDataContract)(TankSnapeDataHostExchange.viewToContractAdapter(tResult1.mValue))
    End Function
    ''' <summary>
    ''' Converts in both directions within one call. The incoming tank-data contract becomes a view
    ''' for the host manager, and the snapshot view it returns becomes a contract for the caller.
    ''' </summary>
    Public Function createSnapeFromTankData(ByVal pTankData As Contract.ITankDataInfoContract) As Contract.ITankSnapeDataContract Implements Contract.ITankTaskManagerContract.createSnapeFromTankData
        Return TankSnapeDataHostExchange.viewToContractAdapter(_view.createSnapeFromTankData(TankDataInfoHostExchange.contractToViewAdapter(pTankData)))
    End Function
    Public Function saveTask(pTaskData As Contract.ITankTaskDataContract) As SuccessFailResult Implements Contract.ITankTaskManagerContract.saveTask
        Return _view.saveTask(TankTaskDataHostExchange.contractToViewAdapter(pTaskData))
    End Function

    Public Function createNewTaskData(ByVal pAppGID As System.Guid, ByVal pTankGID As System.Guid) As SuccessFailResult(Of Contract.ITankTaskDataContract) Implements Contract.ITankTaskManagerContract.createNewTaskData
        Dim tResult1 As SuccessFailResult(Of ITankTaskDataHostView) = _view.createNewTaskData(pAppGID, pTankGID)
        Return tResult1.toSuccessFailResult(Of Contract.ITankTaskDataContract)(TankTaskDataHostExchange.viewToContractAdapter(tResult1.mValue))
    End Function

    Public Function calcChange(ByVal pTaskData As Contract.ITankTaskDataContract) As SuccessFailResult Implements Contract.ITankTaskManagerContract.calcChange
        Return _view.calcChange(TankTaskDataHostExchange.contractToViewAdapter(pTaskData))
    End Function

    Public Function getTaskListFromDB(ByVal pAppGID As System.Guid, ByVal pTankGIDList As System.Collections.Generic.List(Of System.Guid), ByVal pBeginTime As Date, ByVal pEndTime As Date, ByVal pReadLastWhenNotExist As Boolean) As SuccessFailResult(Of System.AddIn.Contract.IListContract(Of Contract.ITankTaskDataContract)) Implements Contract.ITankTaskManagerContract.getTaskListFromDB
        ' pTankGIDList is a plain List of Guid rather than a list contract, and it is forwarded
        ' unchanged.
        Dim tResult1 As SuccessFailResult(Of IList(Of ITankTaskDataHostView)) = _view.getTaskListFromDB(pAppGID, pTankGIDList, pBeginTime, pEndTime, pReadLastWhenNotExist)
        ' Both delegates are supplied because the returned list contract converts each view to a
        ' contract when an item is read, and each contract back to a view when an item is written
        ' into it.
        Return tResult1.toSuccessFailResult(Of System.AddIn.Contract.IListContract(Of Contract.ITankTaskDataContract))(CollectionAdapters.ToIListContract(tResult1.mValue, AddressOf TankTaskDataHostExchange.viewToContractAdapter, AddressOf TankTaskDataHostExchange.contractToViewAdapter))
    End Function

End Class
