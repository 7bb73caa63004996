' Wraps the host's tank farm contract so add-in code can call it through the view interface. Each
' call goes to the held contract, and any returned contract or contract list is turned into view
' objects by the tank exchange and adapter classes. History results keep the contract result's
' status while their list value is converted. The contract handle taken at construction keeps the
' contract alive for as long as this adapter lives.
Imports Lorvinix.ShareModuleV200
Imports DalnoLix.Contract
Imports System.AddIn.Pipeline
''' <summary>
''' 插件客户端用到的罐区接口
''' </summary>
''' <remarks></remarks>
Public Class HostTankFarmContractToViewAddInAdapter
    Implements DalnoLix.AddView.IHostTankFarmAddInView
    Private _contract As DalnoLix.Contract.IHostTankFarmContract
    ''' <summary>
    ''' Holds a lifetime token on the contract; without this field the contract could be released
    ''' while the add-in still uses the adapter.
    ''' </summary>
    Private _handle As System.AddIn.Pipeline.ContractHandle

    Public Sub New(ByVal pContract As DalnoLix.Contract.IHostTankFarmContract)
        _contract = pContract
        _handle = New System.AddIn.Pipeline.ContractHandle(_contract)
    End Sub

    ''' <summary>
    ''' Gives Friend code the wrapped contract itself, so it can be passed back across the boundary
    ''' without another adapter layer.
    ''' </summary>
    Friend Function getSourceContract() As DalnoLix.Contract.IHostTankFarmContract
        Return _contract
    End Function

    Function getTankConfigList() As IList(Of DalnoLix.AddView.ITankConfigInfoAddInView) Implements AddView.IHostTankFarmAddInView.getTankConfigList
        ' The returned list is not a copy; it converts items with the two adapter delegates as
        ' they are read or written.
        Return CollectionAdapters.ToIList(_contract.getTankConfigList, AddressOf TankConfigInfoAddInExchange.contractToViewAdapter, AddressOf TankConfigInfoAddInExchange.viewToContractAdapter)
    End Function

    Function getTankDataList() As IList(Of DalnoLix.AddView.ITankDataInfoAddInView) Implements AddView.IHostTankFarmAddInView.getTankDataList
        Return CollectionAdapters.ToIList(_contract.getTankDataList, AddressOf TankDataInfoAddInExchange.contractToViewAdapter, AddressOf TankDataInfoAddInExchange.viewToContractAdapter)
    End Function

    Function getTankInfoList() As IList(Of DalnoLix.AddView.ITankInfoAddInView) Implements AddView.IHostTankFarmAddInView.getTankInfoList
        Return CollectionAdapters.ToIList(_contract.getTankInfoList, AddressOf TankInfoAddInAdapter.contractToViewAdapter, AddressOf TankInfoAddInAdapter.viewToContractAdapter)
    End Function

    Function getTankInfoByGID(ByVal pObjectGID As Guid) As DalnoLix.AddView.ITankInfoAddInView Implements AddView.IHostTankFarmAddInView.getTankInfoByGID
        Return TankInfoAddInAdapter.contractToViewAdapter(_contract.getTankInfoByGID(pObjectGID))
    End Function


    Function getNewTankByGID(ByVal pObjectGID As Guid) As AddView.ITankInfoAddInView Implements AddView.IHostTankFarmAddInView.getNewTankByGID
        Return TankInfoAddInAdapter.contractToViewAdapter(_contract.getNewTankByGID(pObjectGID))
    End Function

    Sub saveHistoryDataForApp(pAppGID As Guid, pUserData1 As String, pUserData2 As String, pUserData3 As String) Implements AddView.IHostTankFarmAddInView.saveHistoryDataForApp
        _contract.saveHistoryDataForApp(pAppGID, pUserData1, pUserData2, pUserData3)
    End Sub

    Function getHistoryList(pAppGID As Guid, pTankGIDList As List(Of Guid), pBeginTime As Date, pEndTime As Date) As SuccessFailResult(Of IList(Of AddView.ITankHistoryAddInView)) Implements AddView.IHostTankFarmAddInView.getHistoryList
        Dim tResult = _contract.getHistoryList(pAppGID, pTankGIDList, pBeginTime, pEndTime)
        ' The list value is converted first and then handed to the contract result's own
        ' toSuccessFailResult to build the view-side result.
        Return tResult.toSuccessFailResult(System.AddIn.Pipeline.CollectionAdapters.ToIList(tResult.mValue, AddressOf TankHistoryAddInExchange.contractToViewAdapter, AddressOf TankHistoryAddInExchange.viewToContractAdapter))
    End Function
End Class
