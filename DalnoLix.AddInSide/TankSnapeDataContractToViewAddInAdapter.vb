' Exposes a tank snapshot record that arrives as a contract object from across the add-in pipeline
' boundary, as the view interface that add-in code works with. The adapter keeps no copy of the
' data. Every property getter reads straight from the wrapped contract, and every setter writes
' straight to it, so reads and writes always see the contract's current state. The contract is
' held together with a lifetime handle for as long as the adapter lives. The add-in code can then
' use the contract without it being torn down underneath.
Imports System.AddIn.Pipeline
Imports DalnoLix.AddView
Imports DalnoLix.Contract
Imports DalnoLix.Interface

''' <summary>
''' Contract-to-view adapter. It relies only on the contract passed to its constructor, and has no
''' setter that swaps that contract, so every member call on one adapter reaches the same underlying
''' contract.
''' </summary>
Public Class TankSnapeDataContractToViewAddInAdapter
    Inherits ContractBase
    Implements DalnoLix.AddView.ITankSnapeDataAddInView

    ''' <summary>
    ''' The single backing store for every property below. It is assigned once in the constructor
    ''' and never reassigned, and no member checks it for Nothing.
    ''' </summary>
    Private _contract As DalnoLix.Contract.ITankSnapeDataContract
    ''' <summary>
    ''' Holds a ContractHandle, from System.AddIn.Pipeline, on the contract so that its lifetime
    ''' token stays acquired while this adapter is reachable. The field is never read, but dropping
    ''' it would let the handle be collected and the token released early.
    ''' </summary>
    Private _handle As ContractHandle

    ''' <summary>
    ''' Lets code in this assembly get back the exact contract instance this adapter wraps, rather
    ''' than a new wrapper. It returns the same reference stored by the constructor.
    ''' </summary>
    Friend Function getSourceContract() As DalnoLix.Contract.ITankSnapeDataContract
        Return _contract
    End Function

    ''' <summary>
    ''' The contract must be assigned before the handle is built, because the handle takes the
    ''' stored field rather than the parameter.
    ''' </summary>
    Public Sub New(ByVal pContract As DalnoLix.Contract.ITankSnapeDataContract)
        _contract = pContract
        _handle = New ContractHandle(_contract)
    End Sub


    ''' <summary>
    ''' Identifier properties such as this one are plain Guid values. A Guid.Empty set here is
    ''' passed on unchanged, since the adapter does no validation.
    ''' </summary>
    Public Property fAppGID As Guid Implements DalnoLix.AddView.ITankSnapeDataAddInView.fAppGID
        Get
            Return _contract.fAppGID
        End Get
        Set(value As Guid)
            _contract.fAppGID = value
        End Set
    End Property

    ''' <summary>
    ''' Nullable measurements pass Nothing through in both directions. A snapshot with no gross
    ''' total observed volume reads back as Nothing, not zero, so callers must handle HasValue
    ''' themselves.
    ''' </summary>
    Public Property fGTOV As Decimal? Implements DalnoLix.AddView.ITankSnapeDataAddInView.fGTOV
        Get
            Return _contract.fGTOV
        End Get
        Set(value As Decimal?)
            _contract.fGTOV = value
        End Set
    End Property

    Public Property fHYCorrectionVol As Decimal? Implements DalnoLix.AddView.ITankSnapeDataAddInView.fHYCorrectionVol
        Get
            Return _contract.fHYCorrectionVol
        End Get
        Set(value As Decimal?)
            _contract.fHYCorrectionVol = value
        End Set
    End Property

    ''' <summary>
    ''' Only a getter exists, matching the view interface. The status message can be changed only on
    ''' the contract side, and the adapter re-reads it on every access.
    ''' </summary>
    Public ReadOnly Property fLevelStatusMessage As String Implements DalnoLix.AddView.ITankSnapeDataAddInView.fLevelStatusMessage
        Get
            Return _contract.fLevelStatusMessage
        End Get
    End Property

    Public Property fMainGID As Guid Implements DalnoLix.AddView.ITankSnapeDataAddInView.fMainGID
        Get
            Return _contract.fMainGID
        End Get
        Set(value As Guid)
            _contract.fMainGID = value
        End Set
    End Property

    ''' <summary>
    ''' A Boolean flag forwarded as is. Because there is no local field, setting it and then reading
    ''' it back makes two separate calls on the contract.
    ''' </summary>
    Public Property fManualEntry As Boolean Implements DalnoLix.AddView.ITankSnapeDataAddInView.fManualEntry
        Get
            Return _contract.fManualEntry
        End Get
        Set(value As Boolean)
            _contract.fManualEntry = value
        End Set
    End Property

    Public Property fMoistrue As Decimal? Implements DalnoLix.AddView.ITankSnapeDataAddInView.fMoistrue
        Get
            Return _contract.fMoistrue
        End Get
        Set(value As Decimal?)
            _contract.fMoistrue = value
        End Set
    End Property

    Public Property fSaveTime As Date Implements DalnoLix.AddView.ITankSnapeDataAddInView.fSaveTime
        Get
            Return _contract.fSaveTime
        End Get
        Set(value As Date)
            _contract.fSaveTime = value
        End Set
    End Property

    ''' <summary>
    ''' The enum value crosses unchanged, because the view and the contract use the same
    ''' EMHistorySaveType type. No mapping table is needed between them.
    ''' </summary>
    Public Property fSaveType As EMHistorySaveType Implements DalnoLix.AddView.ITankSnapeDataAddInView.fSaveType
        Get
            Return _contract.fSaveType
        End Get
        Set(value As EMHistorySaveType)
            _contract.fSaveType = value
        End Set
    End Property

    Public Property fSnapeGID As Guid Implements DalnoLix.AddView.ITankSnapeDataAddInView.fSnapeGID
        Get
            Return _contract.fSnapeGID
        End Get
        Set(value As Guid)
            _contract.fSnapeGID = value
        End Set
    End Property

    Public Property fTankGID As Guid Implements DalnoLix.AddView.ITankSnapeDataAddInView.fTankGID
        Get
            Return _contract.fTankGID
        End Get
        Set(value As Guid)
            _contract.fTankGID = value
        End Set
    End Property

    Public Property fVapourTem As Decimal? Implements DalnoLix.AddView.ITankSnapeDataAddInView.fVapourTem
        Get
            Return _contract.fVapourTem
        End Get
        Set(value As Decimal?)
            _contract.fVapourTem = value
        End Set
    End Property

    ''' <summary>
    ''' The available product and available room values are independent properties. The adapter does
    ''' not derive one from the other or from the level.
    ''' </summary>
    Public Property mAvaiableProduct As Decimal? Implements DalnoLix.AddView.ITankSnapeDataAddInView.mAvaiableProduct
        Get
            Return _contract.mAvaiableProduct
        End Get
        Set(value As Decimal?)
            _contract.mAvaiableProduct = value
        End Set
    End Property

    Public Property mAvaiableRoom As Decimal? Implements DalnoLix.AddView.ITankSnapeDataAddInView.mAvaiableRoom
        Get
            Return _contract.mAvaiableRoom
        End Get
        Set(value As Decimal?)
            _contract.mAvaiableRoom = value
        End Set
    End Property

    Public Property mGOV As Decimal? Implements DalnoLix.AddView.ITankSnapeDataAddInView.mGOV
        Get
            Return _contract.mGOV
        End Get
        Set(value As Decimal?)
            _contract.mGOV = value
        End Set
    End Property

    Public Property mGSV As Decimal? Implements DalnoLix.AddView.ITankSnapeDataAddInView.mGSV
        Get
            Return _contract.mGSV
        End Get
        Set(value As Decimal?)
            _contract.mGSV = value
        End Set
    End Property

    Public Property mLevel As Decimal? Implements DalnoLix.AddView.ITankSnapeDataAddInView.mLevel
        Get
            Return _contract.mLevel
        End Get
        Set(value As Decimal?)
            _contract.mLevel = value
        End Set
    End Property

    Public Property mNSV As Decimal? Implements DalnoLix.AddView.ITankSnapeDataAddInView.mNSV
        Get
            Return _contract.mNSV
        End Get
        Set(value As Decimal?)
            _contract.mNSV = value
        End Set
    End Property

    Public Property mObsDensity As Decimal? Implements DalnoLix.AddView.ITankSnapeDataAddInView.mObsDensity
        Get
            Return _contract.mObsDensity
        End Get
        Set(value As Decimal?)
            _contract.mObsDensity = value
        End Set
    End Property

    Public Property mObsTemperature As Decimal? Implements DalnoLix.AddView.ITankSnapeDataAddInView.mObsTemperature
        Get
            Return _contract.mObsTemperature
        End Get
        Set(value As Decimal?)
            _contract.mObsTemperature = value
        End Set
    End Property

    ''' <summary>
    ''' The three numbered values mP1 to mP3 are separate nullable properties, each forwarded on its
    ''' own. Setting one has no effect on the others here.
    ''' </summary>
    Public Property mP1 As Decimal? Implements DalnoLix.AddView.ITankSnapeDataAddInView.mP1
        Get
            Return _contract.mP1
        End Get
        Set(value As Decimal?)
            _contract.mP1 = value
        End Set
    End Property

    Public Property mP2 As Decimal? Implements DalnoLix.AddView.ITankSnapeDataAddInView.mP2
        Get
            Return _contract.mP2
        End Get
        Set(value As Decimal?)
            _contract.mP2 = value
        End Set
    End Property

    Public Property mP3 As Decimal? Implements DalnoLix.AddView.ITankSnapeDataAddInView.mP3
        Get
            Return _contract.mP3
        End Get
        Set(value As Decimal?)
            _contract.mP3 = value
        End Set
    End Property

    ''' <summary>
    ''' A non-nullable Integer, unlike most numeric members. An unset index on the contract reads as
    ''' whatever value the contract holds, typically 0 for a default Integer.
    ''' </summary>
    Public Property mProductIndex As Integer Implements DalnoLix.AddView.ITankSnapeDataAddInView.mProductIndex
        Get
            Return _contract.mProductIndex
        End Get
        Set(value As Integer)
            _contract.mProductIndex = value
        End Set
    End Property

    ''' <summary>
    ''' String members such as this one forward Nothing and empty strings unchanged. No trimming or
    ''' length check happens in the adapter.
    ''' </summary>
    Public Property mProductName As String Implements DalnoLix.AddView.ITankSnapeDataAddInView.mProductName
        Get
            Return _contract.mProductName
        End Get
        Set(value As String)
            _contract.mProductName = value
        End Set
    End Property

    Public Property mRefDensity As Decimal? Implements DalnoLix.AddView.ITankSnapeDataAddInView.mRefDensity
        Get
            Return _contract.mRefDensity
        End Get
        Set(value As Decimal?)
            _contract.mRefDensity = value
        End Set
    End Property

    ''' <summary>
    ''' The run state uses EnumTankWorkState on both sides, so it is returned directly without
    ''' conversion.
    ''' </summary>
    Public Property mRunStatus As EnumTankWorkState Implements DalnoLix.AddView.ITankSnapeDataAddInView.mRunStatus
        Get
            Return _contract.mRunStatus
        End Get
        Set(value As EnumTankWorkState)
            _contract.mRunStatus = value
        End Set
    End Property

    Public Property mTankGID As Guid Implements DalnoLix.AddView.ITankSnapeDataAddInView.mTankGID
        Get
            Return _contract.mTankGID
        End Get
        Set(value As Guid)
            _contract.mTankGID = value
        End Set
    End Property

    Public Property mTankName As String Implements DalnoLix.AddView.ITankSnapeDataAddInView.mTankName
        Get
            Return _contract.mTankName
        End Get
        Set(value As String)
            _contract.mTankName = value
        End Set
    End Property

    Public Property mTemperature As Decimal? Implements DalnoLix.AddView.ITankSnapeDataAddInView.mTemperature
        Get
            Return _contract.mTemperature
        End Get
        Set(value As Decimal?)
            _contract.mTemperature = value
        End Set
    End Property

    Public Property mTGSV As Decimal? Implements DalnoLix.AddView.ITankSnapeDataAddInView.mTGSV
        Get
            Return _contract.mTGSV
        End Get
        Set(value As Decimal?)
            _contract.mTGSV = value
        End Set
    End Property

    Public Property mTOV As Decimal? Implements DalnoLix.AddView.ITankSnapeDataAddInView.mTOV
        Get
            Return _contract.mTOV
        End Get
        Set(value As Decimal?)
            _contract.mTOV = value
        End Set
    End Property

    ''' <summary>
    ''' A Date, not Date?, so a snapshot without an update time still yields a value. That value is
    ''' whatever the contract supplies, for example Date.MinValue if it was never set.
    ''' </summary>
    Public Property mUpdateTime As Date Implements DalnoLix.AddView.ITankSnapeDataAddInView.mUpdateTime
        Get
            Return _contract.mUpdateTime
        End Get
        Set(value As Date)
            _contract.mUpdateTime = value
        End Set
    End Property

    Public Property mVCF As Decimal? Implements DalnoLix.AddView.ITankSnapeDataAddInView.mVCF
        Get
            Return _contract.mVCF
        End Get
        Set(value As Decimal?)
            _contract.mVCF = value
        End Set
    End Property

    Public Property mWaterLevel As Decimal? Implements DalnoLix.AddView.ITankSnapeDataAddInView.mWaterLevel
        Get
            Return _contract.mWaterLevel
        End Get
        Set(value As Decimal?)
            _contract.mWaterLevel = value
        End Set
    End Property

    Public Property mWaterVolume As Decimal? Implements DalnoLix.AddView.ITankSnapeDataAddInView.mWaterVolume
        Get
            Return _contract.mWaterVolume
        End Get
        Set(value As Decimal?)
            _contract.mWaterVolume = value
        End Set
    End Property

    Public Property mWeightInAir As Decimal? Implements DalnoLix.AddView.ITankSnapeDataAddInView.mWeightInAir
        Get
            Return _contract.mWeightInAir
        End Get
        Set(value As Decimal?)
            _contract.mWeightInAir = value
        End Set
    End Property

    Public Property mWeightInVacuo As Decimal? Implements DalnoLix.AddView.ITankSnapeDataAddInView.mWeightInVacuo
        Get
            Return _contract.mWeightInVacuo
        End Get
        Set(value As Decimal?)
            _contract.mWeightInVacuo = value
        End Set
    End Property

    ''' <summary>
    ''' The three user data fields are free-form strings. They are forwarded like the other strings,
    ''' and this adapter gives them no structure.
    ''' </summary>
    Public Property fUserData1 As String Implements ITankSnapeDataAddInView.fUserData1
        Get
            Return _contract.fUserData1
        End Get
        Set(value As String)
            _contract.fUserData1 = value
        End Set
    End Property

    Public Property fUserData2 As String Implements ITankSnapeDataAddInView.fUserData2
        Get
            Return _contract.fUserData2
        End Get
        Set(value As String)
            _contract.fUserData2 = value
        End Set
    End Property

    Public Property fUserData3 As String Implements ITankSnapeDataAddInView.fUserData3
        Get
            Return _contract.fUserData3
        End Get
        Set(value As String)
            _contract.fUserData3 = value
        End Set
    End Property

    ''' <summary>
    ''' fTambient is a nullable Decimal forwarded without unit conversion. Whatever scale the
    ''' contract uses is what the add-in sees.
    ''' </summary>
    Public Property fTambient As Decimal? Implements ITankSnapeDataAddInView.fTambient
        Get
            Return _contract.fTambient
        End Get
        Set(value As Decimal?)
            _contract.fTambient = value
        End Set
    End Property


    ''' <summary>
    ''' Clone is delegated to the contract, and the result is returned as is. The caller receives
    ''' the contract's clone object, not a new adapter around it, so it does not expose the view
    ''' interface unless the contract's clone does.
    ''' </summary>
    Public Function Clone() As Object Implements System.ICloneable.Clone
        Return _contract.Clone
    End Function

End Class
