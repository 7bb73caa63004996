Imports System.AddIn.Pipeline
Imports DalnoLix.Contract
Imports Lorvinix.ShareModuleV103
Imports DalnoLixHostView
Imports DalnoLix.ShareModuleV104
Imports System.AddIn.Contract

<HostAdapter()> Public Class AddInMainContractToViewHostAdapter
    Implements IAddInMainHostView

    Private _contract As IAddInMainContract
    ''' <summary>
    ''' Kept only so the lifetime token it acquires stays held for as long as this adapter is
    ''' reachable.
    ''' </summary>
    Private _handle As ContractHandle
    Public Sub New(pContract As IAddInMainContract)
        _contract = pContract
        _handle = New ContractHandle(_contract)
    End Sub
    Public Function getMainFormPartDefine() As String Implements DalnoLixHostView.IAddInMainHostView.getMainFormPartDefine
        Return _contract.getMainFormPartDefine
    End Function

    Public Function getAddInKey() As Lorvinix.ShareModuleV103.TwoParameter(Of Guid, String) Implements DalnoLixHostView.IAddInMainHostView.getAddInKey
        Return _contract.getAddInKey
    End Function

    Public Function exportConfig(pConfigJSON As String) As Lorvinix.ShareModuleV103.SuccessFailResult Implements DalnoLixHostView.IAddInMainHostView.exportConfig
        Return _contract.exportConfig(pConfigJSON)
    End Function

    Public Function addInInit(pHost As DalnoLixHostView.IHostObjectHostView) As Lorvinix.ShareModuleV103.SuccessFailResult Implements DalnoLixHostView.IAddInMainHostView.addInInit
        ' The host view is wrapped in a contract adapter so the add-in receives a contract, not a
        ' host-side type.
        Return _contract.addInInit(New HostObjectViewToContractHostAdapter(pHost))
    End Function

    Public Function addInStart() As Lorvinix.ShareModuleV103.SuccessFailResult Implements DalnoLixHostView.IAddInMainHostView.addInStart
        Return _contract.addInStart
    End Function

    Public Sub commandHandle(pCommandName As String, pCommandParameter As String) Implements DalnoLixHostView.IAddInMainHostView.commandHandle
        _contract.commandHandle(pCommandName, pCommandParameter)
    End Sub

    Public Function getConfigValueOrDefault(pConfigName As String, pDefaultValue As String) As String Implements DalnoLixHostView.IAddInMainHostView.getConfigValueOrDefault
        Return _contract.getConfigValueOrDefault(pConfigName, pDefaultValue)
    End Function

    Public Function canClose() As Lorvinix.ShareModuleV103.OKCancelResult Implements DalnoLixHostView.IAddInMainHostView.canClose
        Return _contract.canClose
    End Function

    Public Sub disposeMe() Implements DalnoLixHostView.IAddInMainHostView.disposeMe
        _contract.disposeMe()
    End Sub
    Public Function getAlarmManager() As DalnoLixHostView.IAlarmManagerHostView Implements DalnoLixHostView.IAddInMainHostView.getAlarmManager
        ' Turning the returned contract into a host view is left to AlarmManagerHostAdapter rather
        ' than done here.
        Return AlarmManagerHostAdapter.contractToViewAdapter(_contract.getAlarmManager)
    End Function
End Class
