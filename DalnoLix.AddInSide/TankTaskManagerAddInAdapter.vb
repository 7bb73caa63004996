' Lets add-in code run the host's tank task operations through the view interface. The task,
' snapshot and tank data exchange classes turn view arguments into contracts, the held contract
' does the work, and any returned contract is turned back into a view. Results that carry a value
' keep the contract result's status and receive the converted value through toSuccessFailResult.
Imports System.AddIn.Pipeline
Imports System.AddIn.Contract
Imports Lorvinix.ShareModuleV200

Imports DalnoLix.Contract
Public Class TankTaskManagerAddInAdapter
    Inherits ContractBase
    Implements DalnoLix.AddView.ITankTaskManagerAddInView
    Private _contract As DalnoLix.Contract.ITankTaskManagerContract
    Private _handle As ContractHandle

    Public Sub New(ByVal pContract As DalnoLix.Contract.ITankTaskManagerContract)
        _contract = pContract
        _handle = New ContractHandle(_contract)
    End Sub

    Function addTaskByRealData(pAppGID As Guid, pTaskData As AddView.ITankTaskDataAddInView, pSnapeDataBefore As AddView.ITankSnapeDataAddInView) As SuccessFailResult Implements AddView.ITankTaskManagerAddInView.addTaskByRealData
        ' The task data and the snapshot taken before the task are both converted to contracts
        ' first. The returned status comes back from the contract unchanged.
        Return _contract.addTaskByRealData(pAppGID, TankTaskDataAddInExchange.viewToContractAdapter(pTaskData), TankSnapeDataAddInExchange.viewToContractAdapter(pSnapeDataBefore))
    End Function

    Function calcChange(pTaskData As AddView.ITankTaskDataAddInView) As SuccessFailResult Implements AddView.ITankTaskManagerAddInView.calcChange
        Return _contract.calcChange(TankTaskDataAddInExchange.viewToContractAdapter(pTaskData))
    End Function

    Function createNewTaskData(pAppGID As Guid, pTankGID As Guid) As SuccessFailResult(Of AddView.ITankTaskDataAddInView) Implements AddView.ITankTaskManagerAddInView.createNewTaskData
        Dim tResult = _contract.createNewTaskData(pAppGID, pTankGID)
        ' The value is converted before its status is looked at; status handling is left to
        ' toSuccessFailResult.
        Return tResult.toSuccessFailResult(Of AddView.ITankTaskDataAddInView)(TankTaskDataAddInExchange.contractToViewAdapter(tResult.mValue))
    End Function

    Function createSnapeFromTankData(pTankData As AddView.ITankDataInfoAddInView) As AddView.ITankSnapeDataAddInView Implements AddView.ITankTaskManagerAddInView.createSnapeFromTankData
        ' This call makes two conversions: the tank data view becomes a contract for the host, and
        ' the snapshot contract the host returns becomes a view.
        Return TankSnapeDataAddInExchange.contractToViewAdapter(_contract.createSnapeFromTankData(TankDataInfoAddInExchange.viewToContractAdapter(pTankData)))
    End Function

    Function endTaskByRealData(pAppGID As Guid, pTaskData As AddView.ITankTaskDataAddInView, pSnapeDataAfter As AddView.ITankSnapeDataAddInView) As SuccessFailResult Implements AddView.ITankTaskManagerAddInView.endTaskByRealData
        ' Mirrors addTaskByRealData, but takes the snapshot after the task instead of the one
        ' before.
        Return _contract.endTaskByRealData(pAppGID, TankTaskDataAddInExchange.viewToContractAdapter(pTaskData), TankSnapeDataAddInExchange.viewToContractAdapter(pSnapeDataAfter))
    End Function

    Function getLastTaskFromDB(pAppGID As Guid, pTankGID As Guid) As SuccessFailResult(Of AddView.ITankTaskDataAddInView) Implements AddView.ITankTaskManagerAddInView.getLastTaskFromDB
        Dim tResult = _contract.getLastTaskFromDB(pAppGID, pTankGID)
        Return tResult.toSuccessFailResult(Of AddView.ITankTaskDataAddInView)(TankTaskDataAddInExchange.contractToViewAdapter(tResult.mValue))
    End Function

    Function getSnapeFromDB(pSnapeGID As Guid) As SuccessFailResult(Of AddView.ITankSnapeDataAddInView) Implements AddView.ITankTaskManagerAddInView.getSnapeFromDB
        Dim tResult = _contract.getSnapeFromDB(pSnapeGID)
        Return tResult.toSuccessFailResult(Of AddView.ITankSnapeDataAddInView)(TankSnapeDataAddInExchange.contractToViewAdapter(tResult.mValue))
    End Function

    Function getTaskListFromDB(pAppGID As Guid, pTankGIDList As List(Of Guid), pBeginTime As Date, pEndTime As Date, Optional pReadLastWhenNotExist As Boolean = False) As SuccessFailResult(Of IList(Of AddView.ITankTaskDataAddInView)) Implements AddView.ITankTaskManagerAddInView.getTaskListFromDB
        ' pReadLastWhenNotExist is passed on as given; what it changes is decided by the contract.
        Dim tResult = _contract.getTaskListFromDB(pAppGID, pTankGIDList, pBeginTime, pEndTime, pReadLastWhenNotExist)
        ' The task list stays a wrapped contract list, with items converted through the task data
        ' exchange as they are read.
        Return tResult.toSuccessFailResult(System.AddIn.Pipeline.CollectionAdapters.ToIList(tResult.mValue, AddressOf TankTaskDataAddInExchange.contractToViewAdapter, AddressOf TankTaskDataAddInExchange.viewToContractAdapter))
    End Function

    Function saveTask(pTaskData As AddView.ITankTaskDataAddInView) As SuccessFailResult Implements AddView.ITankTaskManagerAddInView.saveTask
        ' The converted task data goes to the contract for saving, and the returned status is
        ' forwarded unchanged.
        Return _contract.saveTask(TankTaskDataAddInExchange.viewToContractAdapter(pTaskData))
    End Function
End Class
