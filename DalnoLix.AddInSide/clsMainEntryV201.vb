Imports DalnoLix
Imports DalnoLix.ShareModuleV201
Imports DalnoLix.Contract
Imports System.AddIn.Contract
Imports System.AddIn.Pipeline
Imports DalnoLix.AddView

''' <summary>
''' Read-only view over a tank configuration contract from the host. It stores no values of its own,
''' so each property read is a call through the contract, and it reflects whatever the other side
''' reports at that moment.
''' </summary>
Public Class TankConfigInfoContractToViewAddInAdapter
    Inherits ContractBase
    Implements ITankConfigInfoAddInView

    ''' <summary>
    ''' The wrapped contract. It is set once in the constructor and is the only source for every
    ''' property below.
    ''' </summary>
    Private _contract As ITankConfigInfoContract
    ''' <summary>
    ''' Holding the ContractHandle keeps a lifetime token on the contract for as long as this
    ''' adapter is reachable, so the contract is not released across the boundary while the add-in
    ''' still uses the view.
    ''' </summary>
    Private _handle As ContractHandle


    ''' <summary>
    ''' The handle must be created right after storing the contract, so that the lifetime token is
    ''' taken before any property is read.
    ''' </summary>
    Public Sub New(ByVal pContract As ITankConfigInfoContract)
        _contract = pContract
        _handle = New ContractHandle(_contract)
    End Sub


    ''' <summary>
    ''' Lets the exchange logic recover the underlying contract instead of wrapping this adapter
    ''' again when the view is passed back toward the host.
    ''' </summary>
    Friend Function getSourceContract() As ITankConfigInfoContract
        Return _contract
    End Function
    Public ReadOnly Property emptyLock As Boolean Implements ITankConfigInfoAddInView.emptyLock
        Get
            Return _contract.emptyLock
        End Get
    End Property
    Public ReadOnly Property mHeightAll As Decimal Implements ITankConfigInfoAddInView.mHeightAll
        Get
            Return _contract.mHeightAll
        End Get
    End Property
    Public ReadOnly Property mHeightHSafe As Decimal Implements ITankConfigInfoAddInView.mHeightHSafe
        Get
            Return _contract.mHeightHSafe
        End Get
    End Property
    Public ReadOnly Property mHeightLSafe As Decimal Implements ITankConfigInfoAddInView.mHeightLSafe
        Get
            Return _contract.mHeightLSafe
        End Get
    End Property
    Public ReadOnly Property mProductGID As Guid Implements ITankConfigInfoAddInView.mProductGID
        Get
            Return _contract.mProductGID
        End Get
    End Property
    Public ReadOnly Property mTankGID As Guid Implements ITankConfigInfoAddInView.mTankGID
        Get
            Return _contract.mTankGID
        End Get
    End Property
    Public ReadOnly Property mTankIndex As Integer Implements ITankConfigInfoAddInView.mTankIndex
        Get
            Return _contract.mTankIndex
        End Get
    End Property
    Public ReadOnly Property mTankName As String Implements ITankConfigInfoAddInView.mTankName
        Get
            Return _contract.mTankName
        End Get
    End Property
    ''' <summary>
    ''' The contract carries the status as an Integer, and this getter converts it to StatusEnum.
    ''' For example, 2 becomes the StatusEnum member whose value is 2. CType to an enum does not
    ''' validate, so a number with no matching member still comes through unchanged.
    ''' </summary>
    Public ReadOnly Property mTankStatus As StatusEnum Implements ITankConfigInfoAddInView.mTankStatus
        Get
            Return CType(_contract.mTankStatus, StatusEnum)
        End Get
    End Property
    Public ReadOnly Property mVolumeAll As Decimal Implements ITankConfigInfoAddInView.mVolumeAll
        Get
            Return _contract.mVolumeAll
        End Get
    End Property
    Public ReadOnly Property mVolumeHSafe As Decimal Implements ITankConfigInfoAddInView.mVolumeHSafe
        Get
            Return _contract.mVolumeHSafe
        End Get
    End Property
    Public ReadOnly Property mVolumeLSafe As Decimal Implements ITankConfigInfoAddInView.mVolumeLSafe
        Get
            Return _contract.mVolumeLSafe
        End Get
    End Property
    Public ReadOnly Property mVolumeTableVersion As String Implements ITankConfigInfoAddInView.mVolumeTableVersion
        Get
            Return _contract.mVolumeTableVersion
        End Get
    End Property
    Public ReadOnly Property mVolumeZeroLevel As Decimal Implements ITankConfigInfoAddInView.mVolumeZeroLevel
        Get
            Return _contract.mVolumeZeroLevel
        End Get
    End Property

End Class
''' <summary>
''' The reverse direction: it exposes a local tank configuration view as a contract. ContractBase
''' supplies the lifetime-token handling that the contract side needs, so no ContractHandle is kept
''' here.
''' </summary>
Public Class TankConfigInfoViewToContractAddInAdapter
    Inherits ContractBase
    Implements ITankConfigInfoContract

    Private _view As DalnoLix.AddView.ITankConfigInfoAddInView


    ''' <summary>
    ''' Only stores the view. Nothing is read or copied at construction, so later changes in the
    ''' view show up through the contract.
    ''' </summary>
    Public Sub New(ByVal pView As DalnoLix.AddView.ITankConfigInfoAddInView)
        _view = pView

    End Sub


    ''' <summary>
    ''' Used by TankConfigInfoAddInExchange.contractToViewAdapter to hand back the original view
    ''' when this adapter returns to the add-in side within the same app domain.
    ''' </summary>
    Friend Function getSourceView() As DalnoLix.AddView.ITankConfigInfoAddInView
        Return _view
    End Function

    Public ReadOnly Property emptyLock As Boolean Implements ITankConfigInfoContract.emptyLock
        Get
            Return _view.emptyLock
        End Get
    End Property
    Public ReadOnly Property mHeightAll As Decimal Implements ITankConfigInfoContract.mHeightAll
        Get
            Return _view.mHeightAll
        End Get
    End Property
    Public ReadOnly Property mHeightHSafe As Decimal Implements ITankConfigInfoContract.mHeightHSafe
        Get
            Return _view.mHeightHSafe
        End Get
    End Property
    Public ReadOnly Property mHeightLSafe As Decimal Implements ITankConfigInfoContract.mHeightLSafe
        Get
            Return _view.mHeightLSafe
        End Get
    End Property
    Public ReadOnly Property mProductGID As Guid Implements ITankConfigInfoContract.mProductGID
        Get
            Return _view.mProductGID
        End Get
    End Property
    Public ReadOnly Property mTankGID As Guid Implements ITankConfigInfoContract.mTankGID
        Get
            Return _view.mTankGID
        End Get
    End Property
    Public ReadOnly Property mTankIndex As Integer Implements ITankConfigInfoContract.mTankIndex
        Get
            Return _view.mTankIndex
        End Get
    End Property
    Public ReadOnly Property mTankName As String Implements ITankConfigInfoContract.mTankName
        Get
            Return _view.mTankName
        End Get
    End Property
    ''' <summary>
    ''' The status is converted back to its underlying Integer because the contract declares it as
    ''' Integer. This is the inverse of the StatusEnum cast in the opposite adapter, so a round trip
    ''' keeps the numeric value.
    ''' </summary>
    Public ReadOnly Property mTankStatus As Integer Implements ITankConfigInfoContract.mTankStatus
        Get
            Return CType(_view.mTankStatus, Integer)

        End Get
    End Property
    Public ReadOnly Property mVolumeAll As Decimal Implements ITankConfigInfoContract.mVolumeAll
        Get
            Return _view.mVolumeAll
        End Get
    End Property
    Public ReadOnly Property mVolumeHSafe As Decimal Implements ITankConfigInfoContract.mVolumeHSafe
        Get
            Return _view.mVolumeHSafe
        End Get
    End Property
    Public ReadOnly Property mVolumeLSafe As Decimal Implements ITankConfigInfoContract.mVolumeLSafe
        Get
            Return _view.mVolumeLSafe
        End Get
    End Property
    Public ReadOnly Property mVolumeTableVersion As String Implements ITankConfigInfoContract.mVolumeTableVersion
        Get
            Return _view.mVolumeTableVersion
        End Get
    End Property
    Public ReadOnly Property mVolumeZeroLevel As Decimal Implements ITankConfigInfoContract.mVolumeZeroLevel
        Get
            Return _view.mVolumeZeroLevel
        End Get
    End Property
End Class
''' <summary>
''' Chooses how a tank configuration contract becomes a view on the add-in side.
''' </summary>
Public Class TankConfigInfoAddInExchange
    ''' <summary>
    ''' The result is either the original view, when the contract is a local wrapper around one, or
    ''' a new TankConfigInfoContractToViewAddInAdapter.
    ''' </summary>
    Friend Shared Function contractToViewAdapter(ByVal pContract As ITankConfigInfoContract) As ITankConfigInfoAddInView

        ' A proxy from another app domain cannot be one of this assembly's local adapter objects,
        ' so the type test is only attempted for objects in the current domain.
        If (System.Runtime.Remoting.RemotingServices.IsObjectOutOfAppDomain(pContract) = False) Then
            ' The test is an exact type match, not an inheritance check, so only a
            ' TankConfigInfoViewToContractAddInAdapter itself is unwrapped. Unwrapping it gives
            ' back the add-in's own view instead of a view over a contract over that view.
            If pContract.GetType.Equals(GetType(TankConfigInfoViewToContractAddInAdapter)) Then
                Return (TryCast(pContract, TankConfigInfoViewToContractAddInAdapter)).getSourceView
            End If
        End If

        ' Reached for remote proxies and for any local contract of another type. Each call builds
        ' a new adapter, so two calls with the same contract give two distinct view objects.
        Return New TankConfigInfoContractToViewAddInAdapter(pContract)
    End Function

    Friend Shared Function viewToContractAdapter(ByVal pView As ITankConfigInfoAddInView) As ITankConfigInfoContract

        Return Nothing
    End Function

End Class

''' <summary>
''' Add-in view of the host object. Each call forwards directly to the host contract, and methods
''' that return further host services wrap the result in the matching contract-to-view adapter.
''' </summary>
Public Class HostObjectContractToViewAddInAdapter
    Implements IHostObjectAddInView

    ''' <summary>
    ''' The host contract that every method here delegates to. It is set once in the constructor.
    ''' </summary>
    Private _contract As IHostObjectContract
    ''' <summary>
    ''' Keeps the host contract alive across the boundary for the lifetime of this adapter. Without
    ''' it, the host side could release the contract while the add-in still holds the view.
    ''' </summary>
    Private _handle As ContractHandle


    Public Sub New(ByVal pContract As IHostObjectContract)
        _contract = pContract
        _handle = New ContractHandle(_contract)
    End Sub


    Friend Function getSourceContract() As IHostObjectContract
        Return _contract
    End Function

    ''' <summary>
    ''' A new adapter is built on every call, so callers that compare results by reference will see
    ''' different objects. Each adapter holds its own handle on the returned contract.
    ''' </summary>
    Public Function getHostTankFarm() As IHostTankFarmAddInView Implements IHostObjectAddInView.getHostTankFarm
        Return New HostTankFarmContractToViewAddInAdapter(_contract.getHostTankFarm)
    End Function

    ''' <summary>
    ''' Forwards the key, name and JSON text unchanged and returns the host's SuccessFailResult as
    ''' is. No parsing or validation of the JSON happens on this side.
    ''' </summary>
    Public Function saveConfig(ByVal pKeyGID As Guid, ByVal pConfigName As String, ByVal pConfigJSON As String) As SuccessFailResult Implements IHostObjectAddInView.saveConfig
        Return _contract.saveConfig(pKeyGID, pConfigName, pConfigJSON)
    End Function

    ''' <summary>
    ''' Like getHostTankFarm, this wraps a fresh adapter around the contract that the host returns
    ''' on each call.
    ''' </summary>
    Public Function getConnectionProvider() As IConnectionProviderAddInView Implements IHostObjectAddInView.getConnectionProvider
        Return New ConnectionProviderContractToViewAddInAdapter(_contract.getConnectionProvider)
    End Function

    ''' <summary>
    ''' Two overloads share the name saveDebugLog. This one sends an exception, and the next one
    ''' sends a text message. Both pass the sender and source description straight through to the
    ''' matching contract overload.
    ''' </summary>
    Public Sub saveDebugLog(pSender As Object, ByVal exp As System.Exception, ByVal pSourceInfo As String) Implements IHostObjectAddInView.saveDebugLog
        _contract.saveDebugLog(pSender, exp, pSourceInfo)
    End Sub

    Public Sub saveDebugLog(pSender As Object, ByVal pInfo As String, ByVal pSourceInfo As String) Implements IHostObjectAddInView.saveDebugLog
        _contract.saveDebugLog(pSender, pInfo, pSourceInfo)
    End Sub

    ''' <summary>
    ''' Passes key name, control name and value as strings. Any interpretation of these values
    ''' belongs to the host.
    ''' </summary>
    Public Sub updateControl(ByVal pKeyName As String, ByVal pControlName As String, ByVal pValue As String) Implements IHostObjectAddInView.updateControl
        _contract.updateControl(pKeyName, pControlName, pValue)
    End Sub


    Public Function getGlobalProperty(ByVal pPropertyName As String) As String Implements IHostObjectAddInView.getGlobalProperty
        Return _contract.getGlobalProperty(pPropertyName)
    End Function

    ''' <summary>
    ''' Each call asks the host again and nothing is cached, so polling this reflects the host's
    ''' current state.
    ''' </summary>
    Public Function isHalt() As Boolean Implements IHostObjectAddInView.isHalt
        Return _contract.isHalt
    End Function

    Public Sub addUserLog(ByVal pType As EMLogType, ByVal pModule As ExtendModuleEnum, ByVal pLogTitle As String) Implements IHostObjectAddInView.addUserLog
        _contract.addUserLog(pType, pModule, pLogTitle)
    End Sub

    Public Sub addSystemLog(ByVal pType As EMLogType, ByVal pModule As ExtendModuleEnum, ByVal pLogTitle As String) Implements IHostObjectAddInView.addSystemLog
        _contract.addSystemLog(pType, pModule, pLogTitle)
    End Sub

    ''' <summary>
    ''' Returns a new UserManagerContractToViewAddInAdapter on each call, following the same pattern
    ''' as the other service getters.
    ''' </summary>
    Public Function getUserManager() As IUserManagerAddInView Implements IHostObjectAddInView.getUserManager
        Return New UserManagerContractToViewAddInAdapter(_contract.getUserManager)
    End Function


    ''' <summary>
    ''' The default of 30 for pAutoCloseSecond is applied here and then passed on explicitly, so the
    ''' contract always receives a value. This overload also carries a class Guid, while the next
    ''' one does not.
    ''' </summary>
    Public Sub addMessage(ByVal pMessage As String, ByVal pClassGID As Guid, ByVal pType As EMMessageStatus, ByVal pShowType As EMGlobalMessageShowLocation, Optional pAutoCloseSecond As Integer = 30) Implements IHostObjectAddInView.addMessage
        _contract.addMessage(pMessage, pClassGID, pType, pShowType, pAutoCloseSecond)
    End Sub

    ''' <summary>
    ''' The same as the overload above without pClassGID. It maps to the contract's own overload
    ''' without that Guid.
    ''' </summary>
    Public Sub addMessage(ByVal pMessage As String, ByVal pType As EMMessageStatus, ByVal pShowType As EMGlobalMessageShowLocation, Optional pAutoCloseSecond As Integer = 30) Implements IHostObjectAddInView.addMessage
        _contract.addMessage(pMessage, pType, pShowType, pAutoCloseSecond)
    End Sub

    ''' <summary>
    ''' As with addMessage, the optional auto-close seconds default to 30 on this side before they
    ''' are forwarded.
    ''' </summary>
    Public Sub addBoxMessage(ByVal pMessage As String, ByVal pType As EMMessageStatus, Optional pAutoCloseSecond As Integer = 30) Implements IHostObjectAddInView.addBoxMessage
        _contract.addBoxMessage(pMessage, pType, pAutoCloseSecond)
    End Sub

    ''' <summary>
    ''' Returns a list adapter over the host's product list contract, not a copy. Items read from it
    ''' are converted to views through ProductExchangeAddInAdapter.contractToViewAdapter. Items
    ''' written to it are turned back into contracts through viewToContractAdapter.
    ''' </summary>
    Public Function getProductList() As IList(Of IProductAddInView) Implements IHostObjectAddInView.getProductList
        Return CollectionAdapters.ToIList(Of IProductContract, IProductAddInView)(
          _contract.getProductList,
          New Converter(Of IProductContract, IProductAddInView)(AddressOf ProductExchangeAddInAdapter.contractToViewAdapter),
          New Converter(Of IProductAddInView, IProductContract)(AddressOf ProductExchangeAddInAdapter.viewToContractAdapter))
    End Function

    ''' <summary>
    ''' Wraps the host's tank task manager contract in a new TankTaskManagerAddInAdapter on each
    ''' call.
    ''' </summary>
    Public Function getTankTaskManager() As ITankTaskManagerAddInView Implements IHostObjectAddInView.getTankTaskManager
        Return New TankTaskManagerAddInAdapter(_contract.getTankTaskManager)
    End Function


End Class

''' <summary>
''' Two-way exchange for tank data. Both directions return Nothing for Nothing, and both unwrap an
''' adapter of the opposite direction instead of stacking a new one.
''' </summary>
Public Class TankDataInfoAddInExchange
    Friend Shared Function contractToViewAdapter(ByVal pContract As DalnoLix.Contract.ITankDataInfoContract) As DalnoLix.AddView.ITankDataInfoAddInView
        ' A missing contract maps to a missing view, so callers get Nothing rather than an adapter
        ' wrapped around Nothing.
        If pContract Is Nothing Then Return Nothing
        ' The type test is only meaningful for objects in the local domain, because a cross-domain
        ' proxy never has the local adapter type.
        If (System.Runtime.Remoting.RemotingServices.IsObjectOutOfAppDomain(pContract) = False) Then
            ' If the contract is exactly a TankDataInfoViewToContractAddInAdapter, the add-in's
            ' original view is returned. A view that went out as a contract and came back is
            ' therefore the same object.
            If pContract.GetType.Equals(GetType(TankDataInfoViewToContractAddInAdapter)) Then
                Return (TryCast(pContract, TankDataInfoViewToContractAddInAdapter)).getSourceView
            End If
        End If

        ' Remote proxies and other contract types get a new view adapter, which holds its own
        ' lifetime handle.
        Return New TankDataInfoContractToViewAddInAdapter(pContract)
    End Function

    ''' <summary>
    ''' The mirror of contractToViewAdapter. It turns an add-in view into a contract that can be
    ''' passed to the host.
    ''' </summary>
    Friend Shared Function viewToContractAdapter(ByVal pView As DalnoLix.AddView.ITankDataInfoAddInView) As DalnoLix.Contract.ITankDataInfoContract
        If pView Is Nothing Then Return Nothing
        If (System.Runtime.Remoting.RemotingServices.IsObjectOutOfAppDomain(pView) = False) Then
            ' A view that is exactly a TankDataInfoContractToViewAddInAdapter already sits over a
            ' host contract. That contract is returned directly, so the host receives its own
            ' object back without an extra adapter.
            If pView.GetType.Equals(GetType(TankDataInfoContractToViewAddInAdapter)) Then
                Return (TryCast(pView, TankDataInfoContractToViewAddInAdapter)).getSourceContract
            End If
        End If

        ' Any other view, such as one the add-in created itself, is exposed through a new
        ' TankDataInfoViewToContractAddInAdapter.
        Return New TankDataInfoViewToContractAddInAdapter(pView)

    End Function

End Class
#Region "localize -> remote contract "

''' <summary>
''' Read-write view over a tank data contract. Getters and setters both forward to the contract
''' without caching, so an assignment here is applied to the contract's object straight away, and a
''' following read returns whatever the contract then reports.
''' </summary>
Public Class TankDataInfoContractToViewAddInAdapter
    Inherits ContractBase
    Implements DalnoLix.AddView.ITankDataInfoAddInView

    ''' <summary>
    ''' The wrapped tank data contract. It is the only storage behind every property in this class.
    ''' </summary>
    Private _contract As DalnoLix.Contract.ITankDataInfoContract
    Private _handle As ContractHandle

    ''' <summary>
    ''' Used by TankDataInfoAddInExchange.viewToContractAdapter to return the original contract
    ''' rather than wrapping this view again.
    ''' </summary>
    Public Function getSourceContract() As Contract.ITankDataInfoContract
        Return _contract
    End Function

    Public Sub New(ByVal pContract As DalnoLix.Contract.ITankDataInfoContract)

        _contract = pContract
        ' The lifetime token is taken as soon as the contract is stored, so it stays valid for
        ' every later property get or set made through this adapter.
        _handle = New ContractHandle(_contract)
    End Sub

    ''' <summary>
    ''' Most numeric fields are Decimal?. Nothing passes through in both directions, which lets an
    ''' unmeasured or unset value stay distinct from zero.
    ''' </summary>
    Public Property fGTOV As Decimal? Implements DalnoLix.AddView.ITankDataInfoAddInView.fGTOV
        Get
            Return _contract.fGTOV
        End Get
        Set(ByVal value As Decimal?)
            _contract.fGTOV = value

        End Set
    End Property

    Public Property fHYCorrectionVol As Decimal? Implements DalnoLix.AddView.ITankDataInfoAddInView.fHYCorrectionVol
        Get
            Return _contract.fHYCorrectionVol
        End Get
        Set(ByVal value As Decimal?)
            _contract.fHYCorrectionVol = value

        End Set
    End Property

    Public Property fMoistrue As Decimal? Implements DalnoLix.AddView.ITankDataInfoAddInView.fMoistrue
        Get
            Return _contract.fMoistrue
        End Get
        Set(ByVal value As Decimal?)
            _contract.fMoistrue = value

        End Set
    End Property


    Public Property fVapourTem As Decimal? Implements DalnoLix.AddView.ITankDataInfoAddInView.fVapourTem
        Get
            Return _contract.fVapourTem
        End Get
        Set(ByVal value As Decimal?)
            _contract.fVapourTem = value
        End Set
    End Property

    Public Property mAvaiableProduct As Decimal? Implements DalnoLix.AddView.ITankDataInfoAddInView.mAvaiableProduct
        Get
            Return _contract.mAvaiableProduct

        End Get
        Set(ByVal value As Decimal?)
            _contract.mAvaiableProduct = value

        End Set
    End Property

    Public Property mAvaiableRoom As Decimal? Implements DalnoLix.AddView.ITankDataInfoAddInView.mAvaiableRoom
        Get
            Return _contract.mAvaiableRoom
        End Get
        Set(ByVal value As Decimal?)
            _contract.mAvaiableRoom = value
        End Set
    End Property

    Public Property mGOV As Decimal? Implements DalnoLix.AddView.ITankDataInfoAddInView.mGOV
        Get
            Return _contract.mGOV
        End Get
        Set(ByVal value As Decimal?)
            _contract.mGOV = value
        End Set
    End Property

    Public Property mGSV As Decimal? Implements DalnoLix.AddView.ITankDataInfoAddInView.mGSV
        Get
            Return _contract.mGSV
        End Get
        Set(ByVal value As Decimal?)
            _contract.mGSV = value
        End Set
    End Property

    Public Property mLevel As Decimal? Implements DalnoLix.AddView.ITankDataInfoAddInView.mLevel
        Get
            Return _contract.mLevel
        End Get
        Set(ByVal value As Decimal?)
            _contract.mLevel = value
        End Set
    End Property

    Public Property mNSV As Decimal? Implements DalnoLix.AddView.ITankDataInfoAddInView.mNSV
        Get
            Return _contract.mNSV
        End Get
        Set(ByVal value As Decimal?)
            _contract.mNSV = value
        End Set
    End Property

    Public Property mObsDensity As Decimal? Implements DalnoLix.AddView.ITankDataInfoAddInView.mObsDensity
        Get
            Return _contract.mObsDensity
        End Get
        Set(ByVal value As Decimal?)
            _contract.mObsDensity = value
        End Set
    End Property

    Public Property mObsTemperature As Decimal? Implements DalnoLix.AddView.ITankDataInfoAddInView.mObsTemperature
        Get
            Return _contract.mObsTemperature
        End Get
        Set(ByVal value As Decimal?)
            _contract.mObsTemperature = value
        End Set
    End Property

    Public Property mP1 As Decimal? Implements DalnoLix.AddView.ITankDataInfoAddInView.mP1
        Get

            Return _contract.mP1
        End Get
        Set(ByVal value As Decimal?)
            _contract.mP1 = value

        End Set
    End Property

    Public Property mP2 As Decimal? Implements DalnoLix.AddView.ITankDataInfoAddInView.mP2
        Get

            Return _contract.mP2
        End Get
        Set(ByVal value As Decimal?)
            _contract.mP2 = value

        End Set
    End Property

    Public Property mP3 As Decimal? Implements DalnoLix.AddView.ITankDataInfoAddInView.mP3
        Get

            Return _contract.mP3
        End Get
        Set(ByVal value As Decimal?)
            _contract.mP3 = value

        End Set
    End Property

    ''' <summary>
    ''' Unlike most of the numeric fields, the product index is a plain Integer and cannot be
    ''' Nothing. An unset value reads as whatever the contract returns, for example 0.
    ''' </summary>
    Public Property mProductIndex As Integer Implements DalnoLix.AddView.ITankDataInfoAddInView.mProductIndex
        Get
            Return _contract.mProductIndex
        End Get
        Set(ByVal value As Integer)
            _contract.mProductIndex = value
        End Set
    End Property

    Public Property mProductName As String Implements DalnoLix.AddView.ITankDataInfoAddInView.mProductName
        Get
            Return _contract.mProductName
        End Get
        Set(ByVal value As String)
            _contract.mProductName = value
        End Set
    End Property

    Public Property mRefDensity As Decimal? Implements DalnoLix.AddView.ITankDataInfoAddInView.mRefDensity
        Get
            Return _contract.mRefDensity
        End Get
        Set(ByVal value As Decimal?)
            _contract.mRefDensity = value
        End Set
    End Property

    ''' <summary>
    ''' The getter casts the contract value to EnumTankWorkState. As with any CType to an enum, a
    ''' number that matches no member is kept as that number.
    ''' </summary>
    Public Property mRunStatus As EnumTankWorkState Implements DalnoLix.AddView.ITankDataInfoAddInView.mRunStatus
        Get
            Return CType(_contract.mRunStatus, EnumTankWorkState)
        End Get
        Set(ByVal value As EnumTankWorkState)
            ' The enum is assigned straight to the contract property, and its underlying number is
            ' what the contract receives.
            _contract.mRunStatus = value
        End Set
    End Property

    Public Property mTankGID As Guid Implements DalnoLix.AddView.ITankDataInfoAddInView.mTankGID
        Get
            Return _contract.mTankGID
        End Get
        Set(ByVal value As Guid)
            _contract.mTankGID = value
        End Set
    End Property

    Public Property mTankName As String Implements DalnoLix.AddView.ITankDataInfoAddInView.mTankName
        Get
            Return _contract.mTankName
        End Get
        Set(ByVal value As String)
            _contract.mTankName = value
        End Set
    End Property

    Public Property mTemperature As Decimal? Implements DalnoLix.AddView.ITankDataInfoAddInView.mTemperature
        Get
            Return _contract.mTemperature
        End Get
        Set(ByVal value As Decimal?)
            _contract.mTemperature = value
        End Set
    End Property

    Public Property mTGSV As Decimal? Implements DalnoLix.AddView.ITankDataInfoAddInView.mTGSV
        Get
            Return _contract.mTGSV
        End Get
        Set(ByVal value As Decimal?)
            _contract.mTGSV = value
        End Set
    End Property

    Public Property mTOV As Decimal? Implements DalnoLix.AddView.ITankDataInfoAddInView.mTOV
        Get
            Return _contract.mTOV
        End Get
        Set(ByVal value As Decimal?)
            _contract.mTOV = value
        End Set
    End Property

    ''' <summary>
    ''' The update time is a non-nullable Date, so it always has a value. An unset time comes
    ''' through as Date's default value rather than as Nothing.
    ''' </summary>
    Public Property mUpdateTime As Date Implements DalnoLix.AddView.ITankDataInfoAddInView.mUpdateTime
        Get
            Return _contract.mUpdateTime
        End Get
        Set(ByVal value As Date)
            _contract.mUpdateTime = value
        End Set
    End Property

    Public Property mVCF As Decimal? Implements DalnoLix.AddView.ITankDataInfoAddInView.mVCF
        Get
            Return _contract.mVCF
        End Get
        Set(ByVal value As Decimal?)
            _contract.mVCF = value
        End Set
    End Property

    Public Property mWaterLevel As Decimal? Implements DalnoLix.AddView.ITankDataInfoAddInView.mWaterLevel
        Get
            Return _contract.mWaterLevel
        End Get
        Set(ByVal value As Decimal?)
            _contract.mWaterLevel = value
        End Set
    End Property

    Public Property mWaterVolume As Decimal? Implements DalnoLix.AddView.ITankDataInfoAddInView.mWaterVolume
        Get
            Return _contract.mWaterVolume
        End Get
        Set(ByVal value As Decimal?)
            _contract.mWaterVolume = value
        End Set
    End Property

    Public Property mWeightInAir As Decimal? Implements DalnoLix.AddView.ITankDataInfoAddInView.mWeightInAir
        Get
            Return _contract.mWeightInAir

        End Get
        Set(ByVal value As Decimal?)
            _contract.mWeightInAir = value

        End Set
    End Property

    Public Property mWeightInVacuo As Decimal? Implements DalnoLix.AddView.ITankDataInfoAddInView.mWeightInVacuo
        Get
            Return _contract.mWeightInVacuo

        End Get
        Set(ByVal value As Decimal?)
            _contract.mWeightInVacuo = value

        End Set
    End Property

    ''' <summary>
    ''' The three fUserData fields are free strings that are passed through unchanged. Nothing on
    ''' this side defines or checks their content.
    ''' </summary>
    Public Property fUserData1 As String Implements DalnoLix.AddView.ITankDataInfoAddInView.fUserData1
        Get

            Return _contract.fUserData1
        End Get
        Set(ByVal value As String)
            _contract.fUserData1 = value

        End Set
    End Property

    Public Property fUserData2 As String Implements DalnoLix.AddView.ITankDataInfoAddInView.fUserData2
        Get

            Return _contract.fUserData2
        End Get
        Set(ByVal value As String)
            _contract.fUserData2 = value

        End Set
    End Property

    Public Property fUserData3 As String Implements DalnoLix.AddView.ITankDataInfoAddInView.fUserData3
        Get
            Return _contract.fUserData3
        End Get
        Set(ByVal value As String)
            _contract.fUserData3 = value
        End Set
    End Property

    ''' <summary>
    ''' Nullable like the other measured values. A get or set here, as with every property in this
    ''' class, is a separate call through the contract.
    ''' </summary>
    Public Property fTambient As Decimal? Implements DalnoLix.AddView.ITankDataInfoAddInView.fTambient
        Get

            Return _contract.fTambient

        End Get
        Set(ByVal value As Decimal?)
            _contract.fTambient = value
        End Set
    End Property

End Class
#End Region


#Region " remote view -> local contract"
#End Region
