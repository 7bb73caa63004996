' Carries a tank's read-only configuration across the boundary between host and add-in.
' TankConfigInfoContractToViewHostAdapter presents an add-in contract to the host as
' ITankConfigInfoHostView and keeps the contract alive with a ContractHandle.
' TankConfigInfoViewToContractHostAdapter presents a host view to the add-in as
' ITankConfigInfoContract, with lifetime support from ContractBase. Each property forwards to the
' wrapped object on every read, and each class exposes its wrapped object through a Friend
' accessor so round trips can be undone. The tank status travels as an Integer and is converted to
' and from StatusEnum at the edges.
Imports Lorvinix.ShareModuleV200
Imports DalnoLix.ShareModuleV201
Imports System.AddIn.Pipeline

''' <summary>
''' There are no setters, so the host can read the add-in's configuration but cannot change it
''' through this wrapper. Nothing is cached, so each read reflects the contract at that moment.
''' </summary>
Public Class TankConfigInfoContractToViewHostAdapter
    Implements ITankConfigInfoHostView

    Private _contract As DalnoLix.Contract.ITankConfigInfoContract
    ''' <summary>
    ''' Stored in a field so the contract's lifetime token lasts as long as this wrapper and is not
    ''' dropped while the properties still call _contract.
    ''' </summary>
    Private _handle As ContractHandle

    Public Sub New(pContract As DalnoLix.Contract.ITankConfigInfoContract)
        _contract = pContract
        _handle = New ContractHandle(pContract)
    End Sub

    ReadOnly Property emptyLock() As Boolean Implements ITankConfigInfoHostView.emptyLock
        Get
            Return _contract.emptyLock
        End Get
    End Property
    ReadOnly Property mHeightAll() As Decimal Implements ITankConfigInfoHostView.mHeightAll
        Get
            Return _contract.mHeightAll
        End Get
    End Property
    ReadOnly Property mHeightHSafe() As Decimal Implements ITankConfigInfoHostView.mHeightHSafe
        Get
            Return _contract.mHeightHSafe
        End Get
    End Property
    ReadOnly Property mHeightLSafe() As Decimal Implements ITankConfigInfoHostView.mHeightLSafe
        Get
            Return _contract.mHeightLSafe
        End Get
    End Property
    ReadOnly Property mProductGID() As System.Guid Implements ITankConfigInfoHostView.mProductGID
        Get
            Return _contract.mProductGID
        End Get
    End Property
    ReadOnly Property mTankGID() As System.Guid Implements ITankConfigInfoHostView.mTankGID
        Get
            Return _contract.mTankGID
        End Get
    End Property
    ReadOnly Property mTankIndex() As Integer Implements ITankConfigInfoHostView.mTankIndex
        Get
            Return _contract.mTankIndex
        End Get
    End Property
    ReadOnly Property mTankName() As String Implements ITankConfigInfoHostView.mTankName
        Get
            Return _contract.mTankName
        End Get
    End Property
    ''' <summary>
    ''' The contract gives the status as an Integer, and the get converts it implicitly to
    ''' StatusEnum. No membership check is made, so an Integer with no matching member comes through
    ''' as that raw value.
    ''' </summary>
    ReadOnly Property mTankStatus() As StatusEnum Implements ITankConfigInfoHostView.mTankStatus
        Get
            Return _contract.mTankStatus
        End Get
    End Property
    ReadOnly Property mVolumeAll() As Decimal Implements ITankConfigInfoHostView.mVolumeAll
        Get
            Return _contract.mVolumeAll
        End Get
    End Property
    ReadOnly Property mVolumeHSafe() As Decimal Implements ITankConfigInfoHostView.mVolumeHSafe
        Get
            Return _contract.mVolumeHSafe
        End Get
    End Property
    ReadOnly Property mVolumeLSafe() As Decimal Implements ITankConfigInfoHostView.mVolumeLSafe
        Get
            Return _contract.mVolumeLSafe
        End Get
    End Property
    ReadOnly Property mVolumeTableVersion() As String Implements ITankConfigInfoHostView.mVolumeTableVersion
        Get
            Return _contract.mVolumeTableVersion
        End Get
    End Property
    ReadOnly Property mVolumeZeroLevel() As Decimal Implements ITankConfigInfoHostView.mVolumeZeroLevel
        Get
            Return _contract.mVolumeZeroLevel
        End Get
    End Property

    ''' <summary>
    ''' Lets code in this assembly recover the original contract when the configuration goes back to
    ''' the add-in, instead of wrapping this wrapper a second time.
    ''' </summary>
    Friend Function getSourceContract() As DalnoLix.Contract.ITankConfigInfoContract
        Return _contract
    End Function
End Class

''' <summary>
''' There are no setters on this side either, so the add-in can only read the host's configuration.
''' ContractBase supplies the IContract lifetime members, and no ContractHandle is held because the
''' wrapped object is a local host view, not a contract.
''' </summary>
Public Class TankConfigInfoViewToContractHostAdapter
    Inherits ContractBase
    Implements DalnoLix.Contract.ITankConfigInfoContract

    Private _view As ITankConfigInfoHostView

    ''' <summary>
    ''' Nothing is not checked here, so a wrapper can be built with no view behind its properties.
    ''' </summary>
    Public Sub New(pView As ITankConfigInfoHostView)
        _view = pView
    End Sub


    ReadOnly Property emptyLock() As Boolean Implements DalnoLix.Contract.ITankConfigInfoContract.emptyLock
        Get
            Return _view.emptyLock
        End Get
    End Property
    ReadOnly Property mHeightAll() As Decimal Implements DalnoLix.Contract.ITankConfigInfoContract.mHeightAll
        Get
            Return _view.mHeightAll
        End Get
    End Property
    ReadOnly Property mHeightHSafe() As Decimal Implements DalnoLix.Contract.ITankConfigInfoContract.mHeightHSafe
        Get
            Return _view.mHeightHSafe
        End Get
    End Property
    ReadOnly Property mHeightLSafe() As Decimal Implements DalnoLix.Contract.ITankConfigInfoContract.mHeightLSafe
        Get
            Return _view.mHeightLSafe
        End Get
    End Property
    ReadOnly Property mProductGID() As System.Guid Implements DalnoLix.Contract.ITankConfigInfoContract.mProductGID
        Get
            Return _view.mProductGID
        End Get
    End Property
    ReadOnly Property mTankGID() As System.Guid Implements DalnoLix.Contract.ITankConfigInfoContract.mTankGID
        Get
            Return _view.mTankGID
        End Get
    End Property
    ReadOnly Property mTankIndex() As Integer Implements DalnoLix.Contract.ITankConfigInfoContract.mTankIndex
        Get
            Return _view.mTankIndex
        End Get
    End Property
    ReadOnly Property mTankName() As String Implements DalnoLix.Contract.ITankConfigInfoContract.mTankName
        Get
            Return _view.mTankName
        End Get
    End Property
    ''' <summary>
    ''' The view's StatusEnum is converted implicitly to Integer for the add-in side.
    ''' </summary>
    ReadOnly Property mTankStatus() As Integer Implements DalnoLix.Contract.ITankConfigInfoContract.mTankStatus
        Get
            Return _view.mTankStatus
        End Get
    End Property
    ReadOnly Property mVolumeAll() As Decimal Implements DalnoLix.Contract.ITankConfigInfoContract.mVolumeAll
        Get
            Return _view.mVolumeAll
        End Get
    End Property
    ReadOnly Property mVolumeHSafe() As Decimal Implements DalnoLix.Contract.ITankConfigInfoContract.mVolumeHSafe
        Get
            Return _view.mVolumeHSafe
        End Get
    End Property
    ReadOnly Property mVolumeLSafe() As Decimal Implements DalnoLix.Contract.ITankConfigInfoContract.mVolumeLSafe
        Get
            Return _view.mVolumeLSafe
        End Get
    End Property
    ReadOnly Property mVolumeTableVersion() As String Implements DalnoLix.Contract.ITankConfigInfoContract.mVolumeTableVersion
        Get
            Return _view.mVolumeTableVersion
        End Get
    End Property
    ReadOnly Property mVolumeZeroLevel() As Decimal Implements DalnoLix.Contract.ITankConfigInfoContract.mVolumeZeroLevel
        Get
            Return _view.mVolumeZeroLevel
        End Get
    End Property

    ''' <summary>
    ''' Counterpart of getSourceContract: it returns the host view so that a round trip can end at
    ''' the original object.
    ''' </summary>
    Friend Function getSourceView() As ITankConfigInfoHostView
        Return _view
    End Function
End Class
