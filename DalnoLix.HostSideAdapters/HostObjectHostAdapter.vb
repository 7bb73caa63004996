' Adapters that carry host services across the add-in boundary as contracts. Add-in calls on
' HostObjectViewToContractHostAdapter go straight to the host's view. Its service getters wrap
' each result in a new view-to-contract adapter, so the add-in receives contracts in place of host
' objects. Alarms travel the other way: the host calls a view built over an add-in's alarm manager
' contract, and each alarm is wrapped as a contract on the way in. Snapshot conversion checks for
' an existing adapter in either direction before wrapping. The view-to-contract adapters inherit
' ContractBase, and the contract-to-view adapter holds a ContractHandle.
Imports System.AddIn.Pipeline
Imports System.Runtime.Remoting
Imports DalnoLix.Contract

''' <summary>
''' The host object handed to an add-in in addInInit: each call goes to the host's view, the
''' services it returns (tank farm, users, products, tasks, connection) go out as contracts.
''' </summary>
Public Class HostObjectViewToContractHostAdapter
    Inherits ContractBase
    Implements IHostObjectContract

    ''' <summary>
    ''' The host view set in the constructor and never replaced; every member below reads it at call
    ''' time.
    ''' </summary>
    Private _view As IHostObjectHostView

    Public Sub New(ByVal pView As IHostObjectHostView)
        _view = pView
    End Sub

    ''' <summary>
    ''' Returns the wrapped view unchanged, in the same way TankSnapeDataHostExchange unwraps its
    ''' snapshot adapters.
    ''' </summary>
    Friend Function getSourceView() As IHostObjectHostView
        Return _view
    End Function

    ''' <summary>
    ''' A new adapter is built on every call, so two calls give two distinct contract objects over
    ''' whatever tank farm the view returns.
    ''' </summary>
    Public Function getHostTankFarm() As IHostTankFarmContract Implements IHostObjectContract.getHostTankFarm
        Return New HostTankFarmViewToContractHostAdapter(_view.getHostTankFarm())
    End Function

    Public Function saveConfig(pKeyGID As Guid, pConfigName As String, pConfigJSON As String) As SuccessFailResult Implements IHostObjectContract.saveConfig
        Return _view.saveConfig(pKeyGID, pConfigName, pConfigJSON)
    End Function

    Public Function getConnectionProvider() As IConnectionProviderContract Implements IHostObjectContract.getConnectionProvider
        ' The view member's spelling getConnectioProvider is used as it stands; of the provider,
        ' the contract exposes only connectionString.
        Return New ConnectionProviderViewToContractHostAdapter(_view.getConnectioProvider())
    End Function

    Public Sub saveDebugLog(pSender As Object, exp As Exception, pSourceInfo As String) Implements IHostObjectContract.saveDebugLog
        _view.saveDebugLog(pSender, exp, pSourceInfo)
    End Sub

    ''' <summary>
    ''' The overload is chosen by the second argument: an Exception goes to the overload above,
    ''' plain text comes here.
    ''' </summary>
    Public Sub saveDebugLog(pSender As Object, pInfo As String, pSourceInfo As String) Implements IHostObjectContract.saveDebugLog
        _view.saveDebugLog(pSender, pInfo, pSourceInfo)
    End Sub

    Public Sub updateControl(pKeyName As String, pControlName As String, pValue As String) Implements IHostObjectContract.updateControl
        _view.updateControl(pKeyName, pControlName, pValue)
    End Sub

    Public Function getGlobalProperty(pPropertyName As String) As String Implements IHostObjectContract.getGlobalProperty
        Return _view.getGlobalProperty(pPropertyName)
    End Function

    Public Function isHalt() As Boolean Implements IHostObjectContract.isHalt
        Return _view.isHalt()
    End Function

    Public Sub addUserLog(pType As Integer, pModule As Integer, pLogTitle As String) Implements IHostObjectContract.addUserLog
        _view.addUserLog(pType, pModule, pLogTitle)
    End Sub

    Public Sub addSystemLog(pType As Integer, pModule As Integer, pLogTitle As String) Implements IHostObjectContract.addSystemLog
        _view.addSystemLog(pType, pModule, pLogTitle)
    End Sub

    Public Function getUserManager() As IUserManagerContract Implements IHostObjectContract.getUserManager
        Return New UserManagerViewToContractHostAdapter(_view.getUserManager())
    End Function

    ''' <summary>
    ''' The 30-second default applies only when the add-in leaves the argument out; any value given
    ''' is passed on unchanged.
    ''' </summary>
    Public Sub addMessage(pMessage As String, pClassGID As Guid, pType As Integer, pShowType As Integer, Optional pAutoCloseSecond As Integer = 30) Implements IHostObjectContract.addMessage
        _view.addMessage(pMessage, pClassGID, pType, pShowType, pAutoCloseSecond)
    End Sub

    ''' <summary>
    ''' This overload has no class GID; AddInManager fills in Guid.Empty for it.
    ''' </summary>
    Public Sub addMessage(pMessage As String, pType As Integer, pShowType As Integer, Optional pAutoCloseSecond As Integer = 30) Implements IHostObjectContract.addMessage
        _view.addMessage(pMessage, pType, pShowType, pAutoCloseSecond)
    End Sub

    Public Sub addBoxMessage(pMessage As String, pType As Integer, Optional pAutoCloseSecond As Integer = 30) Implements IHostObjectContract.addBoxMessage
        _view.addBoxMessage(pMessage, pType, pAutoCloseSecond)
    End Sub

    Public Function getProductList() As System.AddIn.Contract.IListContract(Of IProductContract) Implements IHostObjectContract.getProductList
        ' The host's product list is wrapped, not rebuilt. Items are converted by
        ' ProductHostExchange as they cross: view to contract going out, contract to view coming
        ' back in.
        Return CollectionAdapters.ToIListContract(Of IProductEntity, IProductContract)(_view.getProductList(),
                                                                                      AddressOf ProductHostExchange.viewToContractAdapter,
                                                                                      AddressOf ProductHostExchange.contractToViewAdapter)
    End Function

    ''' <summary>
    ''' Like the other service getters, this builds a fresh adapter over the view's task manager on
    ''' each call.
    ''' </summary>
    Public Function getTankTaskManager() As ITankTaskManagerContract Implements IHostObjectContract.getTankTaskManager
        Return New TankTaskManagerViewToContractHostAdapter(_view.getTankTaskManager())
    End Function
End Class

''' <summary>
''' The host's database connection provider, as far as add-ins use it: the connection string.
''' </summary>
Public Class ConnectionProviderViewToContractHostAdapter
    Inherits ContractBase
    Implements IConnectionProviderContract

    Private _view As IConnectionProvider

    Public Sub New(ByVal pView As IConnectionProvider)
        _view = pView
    End Sub

    Public ReadOnly Property connectionString As String Implements IConnectionProviderContract.connectionString
        Get
            ' Read from the view on every access, so a connection string changed in the host is
            ' seen by the next read.
            Return _view.ConnectionString
        End Get
    End Property
End Class

''' <summary>
''' Turns an add-in's alarm manager contract into the host view the host sends alarms to.
''' </summary>
Public Class AlarmManagerHostAdapter
    ''' <summary>
    ''' Nothing (an add-in without an alarm manager) stays Nothing.
    ''' </summary>
    Friend Shared Function contractToViewAdapter(ByVal pContract As IAlarmManagerContract) As IAlarmManagerHostView
        If pContract Is Nothing Then Return Nothing
        ' Each call makes a new view, and each new view takes its own ContractHandle on the
        ' contract.
        Return New AlarmManagerContractToViewHostAdapter(pContract)
    End Function
End Class

''' <summary>
''' Hands each alarm to the add-in's alarm manager contract, the alarm as a contract over the host's
''' alarm view.
''' </summary>
Public Class AlarmManagerContractToViewHostAdapter
    Implements IAlarmManagerHostView

    Private _contract As IAlarmManagerContract
    ''' <summary>
    ''' Never read; it keeps the add-in's alarm contract alive for as long as the host holds this
    ''' view.
    ''' </summary>
    Private _handle As ContractHandle

    Public Sub New(ByVal pContract As IAlarmManagerContract)
        _contract = pContract
        _handle = New ContractHandle(_contract)
    End Sub

    Public Sub NewAlert(pAlarmData As IAlarmDataHostView) Implements IAlarmManagerHostView.NewAlert
        ' A new alarm contract is made per call, so NewAlert, UpdateAlert and RemoveAlert for one
        ' alarm reach the add-in as different objects. The add-in can match them only by values
        ' such as fGID.
        _contract.NewAlert(New AlarmDataViewToContractHostAdapter(pAlarmData))
    End Sub

    Public Sub RemoveAlert(pAlarmData As IAlarmDataHostView) Implements IAlarmManagerHostView.RemoveAlert
        _contract.RemoveAlert(New AlarmDataViewToContractHostAdapter(pAlarmData))
    End Sub

    Public Sub UpdateAlert(pAlarmData As IAlarmDataHostView) Implements IAlarmManagerHostView.UpdateAlert
        _contract.UpdateAlert(New AlarmDataViewToContractHostAdapter(pAlarmData))
    End Sub
End Class

''' <summary>
''' One host alarm as a contract; source, type and status leave as their integers.
''' </summary>
Public Class AlarmDataViewToContractHostAdapter
    Inherits ContractBase
    Implements IAlarmDataContract

    Private _view As IAlarmDataHostView

    Public Sub New(ByVal pView As IAlarmDataHostView)
        _view = pView
    End Sub

    ''' <summary>
    ''' Each getter asks the view again on every call, so the add-in sees the alarm's current
    ''' values, not a copy taken when the adapter was made.
    ''' </summary>
    Public Function fGID() As Guid Implements IAlarmDataContract.fGID
        Return _view.fGID()
    End Function
    Public Function mAlertCode() As String Implements IAlarmDataContract.mAlertCode
        Return _view.mAlertCode()
    End Function
    Public Function fAlertSource() As Integer Implements IAlarmDataContract.fAlertSource
        Return _view.fAlertSource()
    End Function
    Public Function fClassGID() As Guid Implements IAlarmDataContract.fClassGID
        Return _view.fClassGID()
    End Function
    Public Function fObjectName() As String Implements IAlarmDataContract.fObjectName
        Return _view.fObjectName()
    End Function
    Public Function fObjGID() As Guid Implements IAlarmDataContract.fObjGID
        Return _view.fObjGID()
    End Function
    Public Function fAlertEntity() As String Implements IAlarmDataContract.fAlertEntity
        Return _view.fAlertEntity()
    End Function
    Public Function fAlertType() As Integer Implements IAlarmDataContract.fAlertType
        Return _view.fAlertType()
    End Function
    Public Function fAlertSubject() As String Implements IAlarmDataContract.fAlertSubject
        Return _view.fAlertSubject()
    End Function
    Public Function fAlertContent() As String Implements IAlarmDataContract.fAlertContent
        Return _view.fAlertContent()
    End Function
    Public Function fAlertValue() As String Implements IAlarmDataContract.fAlertValue
        Return _view.fAlertValue()
    End Function
    Public Function fAlertTime() As Date Implements IAlarmDataContract.fAlertTime
        Return _view.fAlertTime()
    End Function
    Public Function fAlertUpdateTime() As Date Implements IAlarmDataContract.fAlertUpdateTime
        Return _view.fAlertUpdateTime()
    End Function
    Public Function fCurrentUser() As String Implements IAlarmDataContract.fCurrentUser
        Return _view.fCurrentUser()
    End Function
    Public Function fReplyUser() As String Implements IAlarmDataContract.fReplyUser
        Return _view.fReplyUser()
    End Function
    Public Function freplyTime() As Date Implements IAlarmDataContract.freplyTime
        Return _view.freplyTime()
    End Function
    Public Function fReplyContent() As String Implements IAlarmDataContract.fReplyContent
        Return _view.fReplyContent()
    End Function
    Public Function fStatus() As Integer Implements IAlarmDataContract.fStatus
        Return _view.fStatus()
    End Function
End Class

''' <summary>
''' Converts snapshots between host view and contract; an adapter made by the other direction is
''' unwrapped, so a snapshot that goes out and comes back is the host's own object again.
''' </summary>
Public Class TankSnapeDataHostExchange

    Friend Shared Function contractToViewAdapter(ByVal pContract As ITankSnapeDataContract) As ITankSnapeDataHostView
        If pContract Is Nothing Then
            Return Nothing
        ElseIf Not RemotingServices.IsObjectOutOfAppDomain(pContract) AndAlso pContract.GetType.Equals(GetType(TankSnapeDataViewToContractHostAdapter)) Then
            Return DirectCast(pContract, TankSnapeDataViewToContractHostAdapter).getSourceView()
        Else
            ' Any other contract, including one created by an add-in, gets a new view adapter on
            ' each call.
            Return New TankSnapeDataContractToViewHostAdapter(pContract)
        End If
    End Function

    Friend Shared Function viewToContractAdapter(ByVal pView As ITankSnapeDataHostView) As ITankSnapeDataContract
        If pView Is Nothing Then
            Return Nothing
        ElseIf Not RemotingServices.IsObjectOutOfAppDomain(pView) AndAlso pView.GetType.Equals(GetType(TankSnapeDataContractToViewHostAdapter)) Then
            Return DirectCast(pView, TankSnapeDataContractToViewHostAdapter).getSourceContract()
        Else
            ' A host view seen for the first time is wrapped in a new contract adapter, so
            ' repeated calls with the same view give distinct contracts.
            Return New TankSnapeDataViewToContractHostAdapter(pView)
        End If
    End Function

End Class
