Imports System.AddIn.Pipeline
Imports System.Runtime.Remoting
Imports DalnoLix.AddView
Imports DalnoLix.Contract

''' <summary>
''' The add-in's entry: wraps the add-in's main object (its IAddInMainAddInView) as the entry
''' contract that the host-side adapter turns into the host's IAddInMainHostView.
''' </summary>
<AddInAdapter()>
Public Class AddInMainViewToContractAddInAdapter
    Inherits ContractBase
    Implements IAddInMainContract

    Private _view As IAddInMainAddInView

    Public Sub New(ByVal pView As IAddInMainAddInView)
        _view = pView
    End Sub

    Public Function getMainFormPartDefine() As String Implements IAddInMainContract.getMainFormPartDefine
        Return _view.getMainFormPartDefine()
    End Function

    Public Sub commandHandle(pCommandName As String, pCommandParameter As String) Implements IAddInMainContract.commandHandle
        _view.commandHandle(pCommandName, pCommandParameter)
    End Sub

    Public Function getAddInKey() As TwoParameter(Of Guid, String) Implements IAddInMainContract.getAddInKey
        Return _view.getAddInKey()
    End Function

    ''' <summary>
    ''' The add-in view has no alarm manager: the host gets Nothing.
    ''' </summary>
    Public Function getAlarmManager() As IAlarmManagerContract Implements IAddInMainContract.getAlarmManager
        Return Nothing
    End Function

    Public Function exportConfig(pConfigJSON As String) As SuccessFailResult Implements IAddInMainContract.exportConfig
        Return _view.exportConfig(pConfigJSON)
    End Function

    Public Function getConfigValueOrDefault(pConfigName As String, pDefaultValue As String) As String Implements IAddInMainContract.getConfigValueOrDefault
        Return _view.getConfigValueOrDefault(pConfigName, pDefaultValue)
    End Function

    Public Function addInInit(pHost As IHostObjectContract) As SuccessFailResult Implements IAddInMainContract.addInInit
        Return _view.addInInit(New HostObjectContractToViewAddInAdapter(pHost))
    End Function

    Public Function addInStart() As SuccessFailResult Implements IAddInMainContract.addInStart
        Return _view.addInStart()
    End Function

    Public Function canClose() As OKCancelResult Implements IAddInMainContract.canClose
        Return _view.canClose()
    End Function

    Public Sub disposeMe() Implements IAddInMainContract.disposeMe
        _view.disposeMe()
    End Sub
End Class

''' <summary>
''' The host's connection provider as the add-in sees it.
''' </summary>
Public Class ConnectionProviderContractToViewAddInAdapter
    Implements IConnectionProviderAddInView

    Private _contract As IConnectionProviderContract
    Private _handle As ContractHandle

    Public Sub New(ByVal pContract As IConnectionProviderContract)
        _contract = pContract
        _handle = New ContractHandle(_contract)
    End Sub

    Public ReadOnly Property connectionString As String Implements IConnectionProviderAddInView.connectionString
        Get
            Return _contract.connectionString
        End Get
    End Property
End Class

''' <summary>
''' Converts snapshots between contract and add-in view; an adapter made by the other direction is
''' unwrapped, so a snapshot that came from the host goes back as the host's own contract.
''' </summary>
Public Class TankSnapeDataAddInExchange
    Friend Shared Function contractToViewAdapter(ByVal pContract As ITankSnapeDataContract) As ITankSnapeDataAddInView
        If pContract Is Nothing Then Return Nothing
        If Not RemotingServices.IsObjectOutOfAppDomain(pContract) AndAlso pContract.GetType.Equals(GetType(TankSnapeDataViewToContractAddInAdapter)) Then
            Return DirectCast(pContract, TankSnapeDataViewToContractAddInAdapter).getSourceView()
        End If
        Return New TankSnapeDataContractToViewAddInAdapter(pContract)
    End Function

    Friend Shared Function viewToContractAdapter(ByVal pView As ITankSnapeDataAddInView) As ITankSnapeDataContract
        If pView Is Nothing Then Return Nothing
        If Not RemotingServices.IsObjectOutOfAppDomain(pView) AndAlso pView.GetType.Equals(GetType(TankSnapeDataContractToViewAddInAdapter)) Then
            Return DirectCast(pView, TankSnapeDataContractToViewAddInAdapter).getSourceContract()
        End If
        Return New TankSnapeDataViewToContractAddInAdapter(pView)
    End Function
End Class

''' <summary>
''' The host's product list as add-in views. Products only go from the host to the add-in.
''' </summary>
Public Class ProductExchangeAddInAdapter
    Friend Shared Function contractToViewAdapter(ByVal pContract As IProductContract) As IProductAddInView
        If pContract Is Nothing Then Return Nothing
        Return New ProductContractToViewAddInAdapter(pContract)
    End Function

    Friend Shared Function viewToContractAdapter(ByVal pView As IProductAddInView) As IProductContract
        If pView Is Nothing Then Return Nothing
        Throw New NotSupportedException("The host's product list is read-only for add-ins.")
    End Function
End Class
