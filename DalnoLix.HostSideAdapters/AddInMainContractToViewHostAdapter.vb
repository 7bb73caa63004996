' Lets the host drive an add-in through IAddInMainHostView by forwarding every call to the
' add-in's IAddInMainContract. Arguments and results pass through unchanged with two exceptions:
' the host object given to addInInit is wrapped so the add-in can call back, and the contract's
' alarm manager is turned into a host view. The ContractHandle taken in the constructor keeps the
' add-in's contract alive for as long as this adapter exists.
Imports Lorvinix.ShareModuleV200
Imports System.AddIn.Pipeline

<HostAdapter()> Public Class AddInMainContractToViewHostAdapter
    Implements IAddInMainHostView

    Private _contract As DalnoLix.Contract.IAddInMainContract
    ''' <summary>
    ''' Kept in a field so the contract's lifetime token is held for this adapter's whole life.
    ''' Letting it go would allow the contract to be released while the host still calls it.
    ''' </summary>
    Private _handle As ContractHandle

    Public Sub New(pContract As DalnoLix.Contract.IAddInMainContract)
        _contract = pContract
        _handle = New ContractHandle(pContract)
    End Sub

    Public Function getMainFormPartDefine() As String Implements IAddInMainHostView.getMainFormPartDefine
        Return _contract.getMainFormPartDefine
    End Function

    Public Function getAddInKey() As TwoParameter(Of System.Guid, String) Implements IAddInMainHostView.getAddInKey
        Return _contract.getAddInKey()
    End Function

    Public Function exportConfig(pConfigJSON As String) As SuccessFailResult Implements IAddInMainHostView.exportConfig
        Return _contract.exportConfig(pConfigJSON)
    End Function

    ''' <summary>
    ''' A new HostObjectViewToContractHostAdapter is made on each call, so calling addInInit twice
    ''' hands the add-in two distinct wrappers over the same host object.
    ''' </summary>
    Public Function addInInit(pHost As IHostObjectHostView) As SuccessFailResult Implements IAddInMainHostView.addInInit
        Return _contract.addInInit(New HostObjectViewToContractHostAdapter(pHost))
    End Function

    Public Function addInStart() As SuccessFailResult Implements IAddInMainHostView.addInStart
        Return _contract.addInStart
    End Function

    Public Sub commandHandle(pCommandName As String, pCommandParameter As String) Implements IAddInMainHostView.commandHandle
        _contract.commandHandle(pCommandName, pCommandParameter)
    End Sub

    Public Function getConfigValueOrDefault(pConfigName As String, pDefaultValue As String) As String Implements IAddInMainHostView.getConfigValueOrDefault
        Return _contract.getConfigValueOrDefault(pConfigName, pDefaultValue)
    End Function

    Public Function canClose() As OKCancelResult Implements IAddInMainHostView.canClose
        Return _contract.canClose()
    End Function

    Public Sub disposeMe() Implements IAddInMainHostView.disposeMe
        _contract.disposeMe()
    End Sub

    ''' <summary>
    ''' Goes through AlarmManagerHostAdapter.contractToViewAdapter rather than a constructor, so
    ''' whatever that function does with Nothing or with its own adapters applies here too.
    ''' </summary>
    Public Function getAlarmManager() As IAlarmManagerHostView Implements IAddInMainHostView.getAlarmManager
        Return AlarmManagerHostAdapter.contractToViewAdapter(_contract.getAlarmManager())
    End Function

End Class
