Imports System.AddIn.Pipeline
Imports System.AddIn
Imports DalnoLix.Contract
Imports DalnoLix.AddView
Imports DalnoLix.ShareModuleV201

''' <summary>
''' Deriving from ContractBase supplies the IContract lifetime plumbing that the pipeline needs for
''' objects passed between app domains. ITankSnapeDataContract is the shape the host side sees.
''' </summary>
Public Class TankSnapeDataViewToContractAddInAdapter
    Inherits ContractBase
    Implements ITankSnapeDataContract
    ''' <summary>
    ''' This is the single source of every property value; it is set only in the constructor and
    ''' never replaced.
    ''' </summary>
    Private _view As ITankSnapeDataAddInView

    ''' <summary>
    ''' No null check is made here: a Nothing view is accepted, and it then fails with
    ''' NullReferenceException on the first property access or Clone call.
    ''' </summary>
    Public Sub New(ByVal pView As ITankSnapeDataAddInView)
        _view = pView
    End Sub

    ''' <summary>
    ''' Friend, so only this add-in-side assembly can unwrap.
    ''' TankTaskDataAddInExchange.contractToViewAdapter uses the matching getSourceView of its own
    ''' adapter pair to return the original view when a contract comes back to the side it came
    ''' from, rather than stacking adapter on adapter.
    ''' </summary>
    Friend Function getSourceView() As ITankSnapeDataAddInView
        Return _view
    End Function
    ''' <summary>
    ''' Guid is a value type, so the caller gets a copy. Guid.Empty is stored like any other value,
    ''' with no check.
    ''' </summary>
    Property fAppGID As Guid Implements ITankSnapeDataContract.fAppGID
        Get
            Return _view.fAppGID
        End Get
        Set(value As Guid)
            _view.fAppGID = value
        End Set
    End Property

    ''' <summary>
    ''' Nullable decimals cross in both directions unchanged, so Nothing from the view comes back as
    ''' Nothing, not as zero.
    ''' </summary>
    Property fGTOV As Decimal? Implements ITankSnapeDataContract.fGTOV
        Get
            Return _view.fGTOV
        End Get
        Set(value As Decimal?)
            _view.fGTOV = value
        End Set
    End Property

    Property fHYCorrectionVol As Decimal? Implements ITankSnapeDataContract.fHYCorrectionVol
        Get
            Return _view.fHYCorrectionVol
        End Get
        Set(value As Decimal?)
            _view.fHYCorrectionVol = value
        End Set
    End Property

    ''' <summary>
    ''' Read-only on the contract, so the host can only observe the status message the view
    ''' provides; there is no setter to forward.
    ''' </summary>
    ReadOnly Property fLevelStatusMessage As String Implements ITankSnapeDataContract.fLevelStatusMessage
        Get
            Return _view.fLevelStatusMessage
        End Get
    End Property

    ''' <summary>
    ''' fMainGID, fSnapeGID and fAppGID map to distinct view properties, and the adapter neither
    ''' relates nor validates them.
    ''' </summary>
    Property fMainGID As Guid Implements ITankSnapeDataContract.fMainGID
        Get
            Return _view.fMainGID
        End Get
        Set(value As Guid)
            _view.fMainGID = value
        End Set
    End Property

    Property fManualEntry As Boolean Implements ITankSnapeDataContract.fManualEntry
        Get
            Return _view.fManualEntry
        End Get
        Set(value As Boolean)
            _view.fManualEntry = value
        End Set
    End Property

    Property fMoistrue As Decimal? Implements ITankSnapeDataContract.fMoistrue
        Get
            Return _view.fMoistrue
        End Get
        Set(value As Decimal?)
            _view.fMoistrue = value
        End Set
    End Property

    Property fSaveTime As Date Implements ITankSnapeDataContract.fSaveTime
        Get
            Return _view.fSaveTime
        End Get
        Set(value As Date)
            _view.fSaveTime = value
        End Set
    End Property

    ''' <summary>
    ''' The contract carries the save type as a plain Integer. The getter widens the view's enum to
    ''' its underlying number, and the setter casts the number back. CType to an enum does no range
    ''' check, so for example 7 is stored as EMHistorySaveType value 7 even if no member has that
    ''' number.
    ''' </summary>
    Property fSaveType As Integer Implements ITankSnapeDataContract.fSaveType
        Get
            Return _view.fSaveType
        End Get
        Set(value As Integer)
            _view.fSaveType = CType(value, EMHistorySaveType)
        End Set
    End Property

    Property fSnapeGID As Guid Implements ITankSnapeDataContract.fSnapeGID
        Get
            Return _view.fSnapeGID
        End Get
        Set(value As Guid)
            _view.fSnapeGID = value
        End Set
    End Property

    Property fTankGID As Guid Implements ITankSnapeDataContract.fTankGID
        Get
            Return _view.fTankGID
        End Get
        Set(value As Guid)
            _view.fTankGID = value
        End Set
    End Property
    Property fVapourTem As Decimal? Implements ITankSnapeDataContract.fVapourTem
        Get
            Return _view.fVapourTem
        End Get
        Set(value As Decimal?)
            _view.fVapourTem = value
        End Set
    End Property

    Property mAvaiableProduct As Decimal? Implements ITankSnapeDataContract.mAvaiableProduct
        Get
            Return _view.mAvaiableProduct
        End Get
        Set(value As Decimal?)
            _view.mAvaiableProduct = value
        End Set
    End Property

    Property mAvaiableRoom As Decimal? Implements ITankSnapeDataContract.mAvaiableRoom
        Get
            Return _view.mAvaiableRoom
        End Get
        Set(value As Decimal?)
            _view.mAvaiableRoom = value
        End Set
    End Property

    Property mGOV As Decimal? Implements ITankSnapeDataContract.mGOV
        Get
            Return _view.mGOV
        End Get
        Set(value As Decimal?)
            _view.mGOV = value
        End Set
    End Property

    Property mGSV As Decimal? Implements ITankSnapeDataContract.mGSV
        Get
            Return _view.mGSV
        End Get
        Set(value As Decimal?)
            _view.mGSV = value
        End Set
    End Property

    Property mLevel As Decimal? Implements ITankSnapeDataContract.mLevel
        Get
            Return _view.mLevel
        End Get
        Set(value As Decimal?)
            _view.mLevel = value
        End Set
    End Property

    Property mNSV As Decimal? Implements ITankSnapeDataContract.mNSV
        Get
            Return _view.mNSV
        End Get
        Set(value As Decimal?)
            _view.mNSV = value
        End Set
    End Property

    Property mObsDensity As Decimal? Implements ITankSnapeDataContract.mObsDensity
        Get
            Return _view.mObsDensity
        End Get
        Set(value As Decimal?)
            _view.mObsDensity = value
        End Set
    End Property

    Property mObsTemperature As Decimal? Implements ITankSnapeDataContract.mObsTemperature
        Get
            Return _view.mObsTemperature
        End Get
        Set(value As Decimal?)
            _view.mObsTemperature = value
        End Set
    End Property

    Property mP1 As Decimal? Implements ITankSnapeDataContract.mP1
        Get
            Return _view.mP1
        End Get
        Set(value As Decimal?)
            _view.mP1 = value
        End Set
    End Property

    Property mP2 As Decimal? Implements ITankSnapeDataContract.mP2
        Get
            Return _view.mP2
        End Get
        Set(value As Decimal?)
            _view.mP2 = value
        End Set
    End Property

    Property mP3 As Decimal? Implements ITankSnapeDataContract.mP3
        Get
            Return _view.mP3
        End Get
        Set(value As Decimal?)
            _view.mP3 = value
        End Set
    End Property

    ''' <summary>
    ''' Unlike the two enum-backed properties, this index is a plain Integer on both sides and is
    ''' forwarded without conversion.
    ''' </summary>
    Property mProductIndex As Integer Implements ITankSnapeDataContract.mProductIndex
        Get
            Return _view.mProductIndex
        End Get
        Set(value As Integer)
            _view.mProductIndex = value
        End Set
    End Property

    ''' <summary>
    ''' Strings, including Nothing and empty strings, are forwarded without trimming or validation.
    ''' </summary>
    Property mProductName As String Implements ITankSnapeDataContract.mProductName
        Get
            Return _view.mProductName
        End Get
        Set(value As String)
            _view.mProductName = value
        End Set
    End Property

    Property mRefDensity As Decimal? Implements ITankSnapeDataContract.mRefDensity
        Get
            Return _view.mRefDensity
        End Get
        Set(value As Decimal?)
            _view.mRefDensity = value
        End Set
    End Property

    ''' <summary>
    ''' Uses the same Integer-to-enum pattern as fSaveType, with EnumTankWorkState: the host writes
    ''' a number, the view stores it as the enum, and a read returns the numeric value.
    ''' </summary>
    Property mRunStatus As Integer Implements ITankSnapeDataContract.mRunStatus
        Get
            Return _view.mRunStatus
        End Get
        Set(value As Integer)
            _view.mRunStatus = CType(value, EnumTankWorkState)
        End Set
    End Property

    ''' <summary>
    ''' This is separate from fTankGID. Each one is forwarded to its own view property, and the
    ''' adapter does not keep them in step.
    ''' </summary>
    Property mTankGID As Guid Implements ITankSnapeDataContract.mTankGID
        Get
            Return _view.mTankGID
        End Get
        Set(value As Guid)
            _view.mTankGID = value
        End Set
    End Property

    Property mTankName As String Implements ITankSnapeDataContract.mTankName
        Get
            Return _view.mTankName
        End Get
        Set(value As String)
            _view.mTankName = value
        End Set
    End Property

    Property mTemperature As Decimal? Implements ITankSnapeDataContract.mTemperature
        Get
            Return _view.mTemperature
        End Get
        Set(value As Decimal?)
            _view.mTemperature = value
        End Set
    End Property

    Property mTGSV As Decimal? Implements ITankSnapeDataContract.mTGSV
        Get
            Return _view.mTGSV
        End Get
        Set(value As Decimal?)
            _view.mTGSV = value
        End Set
    End Property

    Property mTOV As Decimal? Implements ITankSnapeDataContract.mTOV
        Get
            Return _view.mTOV
        End Get
        Set(value As Decimal?)
            _view.mTOV = value
        End Set
    End Property

    ''' <summary>
    ''' Date values are forwarded unchanged; no time-zone or Kind conversion happens here.
    ''' </summary>
    Property mUpdateTime As Date Implements ITankSnapeDataContract.mUpdateTime
        Get
            Return _view.mUpdateTime
        End Get
        Set(value As Date)
            _view.mUpdateTime = value
        End Set
    End Property

    Property mVCF As Decimal? Implements ITankSnapeDataContract.mVCF
        Get
            Return _view.mVCF
        End Get
        Set(value As Decimal?)
            _view.mVCF = value
        End Set
    End Property

    Property mWaterLevel As Decimal? Implements ITankSnapeDataContract.mWaterLevel
        Get
            Return _view.mWaterLevel
        End Get
        Set(value As Decimal?)
            _view.mWaterLevel = value
        End Set
    End Property

    Property mWaterVolume As Decimal? Implements ITankSnapeDataContract.mWaterVolume
        Get
            Return _view.mWaterVolume
        End Get
        Set(value As Decimal?)
            _view.mWaterVolume = value
        End Set
    End Property

    Property mWeightInAir As Decimal? Implements ITankSnapeDataContract.mWeightInAir
        Get
            Return _view.mWeightInAir
        End Get
        Set(value As Decimal?)
            _view.mWeightInAir = value
        End Set
    End Property

    Property mWeightInVacuo As Decimal? Implements ITankSnapeDataContract.mWeightInVacuo
        Get
            Return _view.mWeightInVacuo
        End Get
        Set(value As Decimal?)
            _view.mWeightInVacuo = value
        End Set
    End Property

    ''' <summary>
    ''' These are free-form user text slots, and the adapter imposes no length or format rule on
    ''' them.
    ''' </summary>
    Property fUserData1 As String Implements ITankSnapeDataContract.fUserData1
        Get
            Return _view.fUserData1
        End Get
        Set(value As String)
            _view.fUserData1 = value
        End Set
    End Property

    Property fUserData2 As String Implements ITankSnapeDataContract.fUserData2
        Get
            Return _view.fUserData2
        End Get
        Set(value As String)
            _view.fUserData2 = value
        End Set
    End Property

    Property fUserData3 As String Implements ITankSnapeDataContract.fUserData3
        Get
            Return _view.fUserData3
        End Get
        Set(value As String)
            _view.fUserData3 = value
        End Set
    End Property

    ''' <summary>
    ''' Delegates to the view's Clone and returns that object as it is, without wrapping it in a new
    ''' adapter, so the caller receives whatever type the view produces.
    ''' </summary>
    Public Function Clone() As Object Implements ITankSnapeDataContract.Clone
        Return _view.Clone
    End Function

    ''' <summary>
    ''' Although it is declared after Clone, it behaves like the other nullable decimals: reads and
    ''' writes go straight to the view.
    ''' </summary>
    Property fTambient As Decimal? Implements ITankSnapeDataContract.fTambient
        Get
            Return _view.fTambient
        End Get
        Set(value As Decimal?)
            _view.fTambient = value
        End Set
    End Property
End Class
