' Adapts tank history records between the contract type that crosses the add-in isolation boundary
' and the view interface that add-in code uses, in both directions. The contract-to-view class
' wraps an ITankHistoryContract and gives add-in code an ITankHistoryAddInView. The
' view-to-contract class does the reverse, so an add-in's view object can be handed back across
' the boundary as a contract. Neither class copies or caches any value: every getter and setter
' forwards straight to the wrapped object. A read therefore always shows that object's current
' state, and a write lands there at once. The two enumeration-typed properties cross the boundary
' as Integer, and the adapters convert between the enum and the number on each access.
Imports System.AddIn.Pipeline
Imports AddInViewsV201
Imports DalnoLix.Contract
''' <summary>
''' Presents a contract received from across the boundary as an add-in view. Its only state is the
''' wrapped contract and the lifetime handle on it, and both are set once in the constructor.
''' </summary>
Public Class TankHistoryContractToViewAddInAdapter
    Inherits ContractBase
    Implements AddView.ITankHistoryAddInView
    ''' <summary>
    ''' The one backing object for every property in this class. Each property is read and written
    ''' here, so two adapters built on the same contract see each other's writes.
    ''' </summary>
    Dim _contract As ITankHistoryContract
    ''' <summary>
    ''' The ContractHandle acquires a lifetime token on the contract. This keeps the remote side
    ''' from releasing the contract while this adapter can still forward calls to it. The token is
    ''' revoked when the handle is disposed or finalized.
    ''' </summary>
    Dim _handle As System.AddIn.Pipeline.ContractHandle
    ''' <summary>
    ''' Friend, so only code in this assembly can reach the wrapped contract. It returns the exact
    ''' instance given to the constructor, which lets such code unwrap an adapter instead of
    ''' wrapping it a second time.
    ''' </summary>
    Friend Function getSourceContract() As ITankHistoryContract
        Return _contract
    End Function
    ''' <summary>
    ''' The contract must be stored before the handle is built from it, because the handle
    ''' constructor takes the stored field rather than the parameter.
    ''' </summary>
    Public Sub New(ByVal pContract As ITankHistoryContract)
        _contract = pContract
        _handle = New System.AddIn.Pipeline.ContractHandle(_contract)
    End Sub

    ''' <summary>
    ''' Read directly through ITankHistoryContract without a cast. The history-specific members
    ''' fAppGID, fSaveTime and fSaveType are all handled this way.
    ''' </summary>
    Public Property fAppGID As Guid Implements AddView.ITankHistoryAddInView.fAppGID
        Get
            Return _contract.fAppGID
        End Get
        Set(ByVal value As Guid)
            _contract.fAppGID = value
        End Set
    End Property

    ''' <summary>
    ''' The tank measurement values are reached by casting the contract to ITankDataInfoContract on
    ''' every get and every set. The object behind _contract must therefore also implement that
    ''' interface, or each access raises InvalidCastException at run time. A Nothing value passes
    ''' through unchanged in both directions.
    ''' </summary>
    Public Property fGTOV As Decimal? Implements AddView.ITankHistoryAddInView.fGTOV
        Get
            Return CType(_contract, ITankDataInfoContract).fGTOV
        End Get
        Set(ByVal value As Decimal?)
            CType(_contract, ITankDataInfoContract).fGTOV = value
        End Set
    End Property

    Public Property fHYCorrectionVol As Decimal? Implements AddView.ITankHistoryAddInView.fHYCorrectionVol
        Get
            Return CType(_contract, ITankDataInfoContract).fHYCorrectionVol
        End Get
        Set(ByVal value As Decimal?)
            CType(_contract, ITankDataInfoContract).fHYCorrectionVol = value
        End Set
    End Property

    Public Property fMoistrue As Decimal? Implements AddView.ITankHistoryAddInView.fMoistrue
        Get
            Return CType(_contract, ITankDataInfoContract).fMoistrue
        End Get
        Set(ByVal value As Decimal?)
            CType(_contract, ITankDataInfoContract).fMoistrue = value
        End Set
    End Property

    ''' <summary>
    ''' Date is not nullable here, so a value is always returned. A contract that never set it
    ''' yields Date.MinValue rather than Nothing.
    ''' </summary>
    Public Property fSaveTime As Date Implements AddView.ITankHistoryAddInView.fSaveTime
        Get
            Return _contract.fSaveTime
        End Get
        Set(ByVal value As Date)
            _contract.fSaveTime = value
        End Set
    End Property

    ''' <summary>
    ''' The contract carries this value as Integer, and the view exposes it as EMHistorySaveType.
    ''' The getter converts the number to the enum and the setter converts it back. For example, a
    ''' contract value of 3 reads as the member whose underlying value is 3, and writing that member
    ''' stores 3 again. The conversion is numeric only: it does not check that the number names a
    ''' defined member.
    ''' </summary>
    Public Property fSaveType As EMHistorySaveType Implements AddView.ITankHistoryAddInView.fSaveType
        Get
            Return _contract.fSaveType
        End Get
        Set(ByVal value As EMHistorySaveType)
            _contract.fSaveType = value
        End Set
    End Property

    Public Property fVapourTem As Decimal? Implements AddView.ITankHistoryAddInView.fVapourTem
        Get
            Return CType(_contract, ITankDataInfoContract).fVapourTem
        End Get
        Set(ByVal value As Decimal?)
            CType(_contract, ITankDataInfoContract).fVapourTem = value
        End Set
    End Property

    Public Property mAvaiableProduct As Decimal? Implements AddView.ITankHistoryAddInView.mAvaiableProduct
        Get
            Return CType(_contract, ITankDataInfoContract).mAvaiableProduct
        End Get
        Set(ByVal value As Decimal?)
            CType(_contract, ITankDataInfoContract).mAvaiableProduct = value
        End Set
    End Property

    Public Property mAvaiableRoom As Decimal? Implements AddView.ITankHistoryAddInView.mAvaiableRoom
        Get
            Return CType(_contract, ITankDataInfoContract).mAvaiableRoom
        End Get
        Set(ByVal value As Decimal?)
            CType(_contract, ITankDataInfoContract).mAvaiableRoom = value
        End Set
    End Property

    Public Property mGOV As Decimal? Implements AddView.ITankHistoryAddInView.mGOV
        Get
            Return CType(_contract, ITankDataInfoContract).mGOV
        End Get
        Set(ByVal value As Decimal?)
            CType(_contract, ITankDataInfoContract).mGOV = value
        End Set
    End Property

    Public Property mGSV As Decimal? Implements AddView.ITankHistoryAddInView.mGSV
        Get
            Return CType(_contract, ITankDataInfoContract).mGSV
        End Get
        Set(ByVal value As Decimal?)
            CType(_contract, ITankDataInfoContract).mGSV = value
        End Set
    End Property

    Public Property mLevel As Decimal? Implements AddView.ITankHistoryAddInView.mLevel
        Get
            Return CType(_contract, ITankDataInfoContract).mLevel
        End Get
        Set(ByVal value As Decimal?)
            CType(_contract, ITankDataInfoContract).mLevel = value
        End Set
    End Property

    Public Property mNSV As Decimal? Implements AddView.ITankHistoryAddInView.mNSV
        Get
            Return CType(_contract, ITankDataInfoContract).mNSV
        End Get
        Set(ByVal value As Decimal?)
            CType(_contract, ITankDataInfoContract).mNSV = value
        End Set
    End Property

    Public Property mObsDensity As Decimal? Implements AddView.ITankHistoryAddInView.mObsDensity
        Get
            Return CType(_contract, ITankDataInfoContract).mObsDensity
        End Get
        Set(ByVal value As Decimal?)
            CType(_contract, ITankDataInfoContract).mObsDensity = value
        End Set
    End Property

    Public Property mObsTemperature As Decimal? Implements AddView.ITankHistoryAddInView.mObsTemperature
        Get
            Return CType(_contract, ITankDataInfoContract).mObsTemperature
        End Get
        Set(ByVal value As Decimal?)
            CType(_contract, ITankDataInfoContract).mObsTemperature = value
        End Set
    End Property

    Public Property mP1 As Decimal? Implements AddView.ITankHistoryAddInView.mP1
        Get
            Return CType(_contract, ITankDataInfoContract).mP1
        End Get
        Set(ByVal value As Decimal?)
            CType(_contract, ITankDataInfoContract).mP1 = value
        End Set
    End Property

    Public Property mP2 As Decimal? Implements AddView.ITankHistoryAddInView.mP2
        Get
            Return CType(_contract, ITankDataInfoContract).mP2
        End Get
        Set(ByVal value As Decimal?)
            CType(_contract, ITankDataInfoContract).mP2 = value
        End Set
    End Property

    Public Property mP3 As Decimal? Implements AddView.ITankHistoryAddInView.mP3
        Get
            Return CType(_contract, ITankDataInfoContract).mP3
        End Get
        Set(ByVal value As Decimal?)
            CType(_contract, ITankDataInfoContract).mP3 = value
        End Set
    End Property

    ''' <summary>
    ''' A plain Integer on both sides, so no conversion happens, unlike mRunStatus and fSaveType.
    ''' </summary>
    Public Property mProductIndex As Integer Implements AddView.ITankHistoryAddInView.mProductIndex
        Get
            Return CType(_contract, ITankDataInfoContract).mProductIndex
        End Get
        Set(ByVal value As Integer)
            CType(_contract, ITankDataInfoContract).mProductIndex = value
        End Set
    End Property

    ''' <summary>
    ''' Strings are forwarded as given: Nothing, an empty string and untrimmed text all reach the
    ''' contract unchanged.
    ''' </summary>
    Public Property mProductName As String Implements AddView.ITankHistoryAddInView.mProductName
        Get
            Return CType(_contract, ITankDataInfoContract).mProductName
        End Get
        Set(ByVal value As String)
            CType(_contract, ITankDataInfoContract).mProductName = value
        End Set
    End Property

    Public Property mRefDensity As Decimal? Implements AddView.ITankHistoryAddInView.mRefDensity
        Get
            Return CType(_contract, ITankDataInfoContract).mRefDensity
        End Get
        Set(ByVal value As Decimal?)
            CType(_contract, ITankDataInfoContract).mRefDensity = value
        End Set
    End Property

    ''' <summary>
    ''' Like fSaveType, this crosses the boundary as Integer. The getter turns the stored number
    ''' into EnumTankWorkState, and the setter turns the member back into its underlying number. An
    ''' out-of-range number is not rejected by this conversion.
    ''' </summary>
    Public Property mRunStatus As EnumTankWorkState Implements AddView.ITankHistoryAddInView.mRunStatus
        Get
            Return CType(_contract, ITankDataInfoContract).mRunStatus
        End Get
        Set(ByVal value As EnumTankWorkState)
            CType(_contract, ITankDataInfoContract).mRunStatus = value
        End Set
    End Property

    ''' <summary>
    ''' Both GUIDs travel as Guid with no conversion. This one goes through the tank-data interface
    ''' cast, whereas fAppGID does not.
    ''' </summary>
    Public Property mTankGID As Guid Implements AddView.ITankHistoryAddInView.mTankGID
        Get
            Return CType(_contract, ITankDataInfoContract).mTankGID
        End Get
        Set(ByVal value As Guid)
            CType(_contract, ITankDataInfoContract).mTankGID = value
        End Set
    End Property

    Public Property mTankName As String Implements AddView.ITankHistoryAddInView.mTankName
        Get
            Return CType(_contract, ITankDataInfoContract).mTankName
        End Get
        Set(ByVal value As String)
            CType(_contract, ITankDataInfoContract).mTankName = value
        End Set
    End Property

    Public Property mTemperature As Decimal? Implements AddView.ITankHistoryAddInView.mTemperature
        Get
            Return CType(_contract, ITankDataInfoContract).mTemperature
        End Get
        Set(ByVal value As Decimal?)
            CType(_contract, ITankDataInfoContract).mTemperature = value
        End Set
    End Property

    Public Property mTGSV As Decimal? Implements AddView.ITankHistoryAddInView.mTGSV
        Get
            Return CType(_contract, ITankDataInfoContract).mTGSV
        End Get
        Set(ByVal value As Decimal?)
            CType(_contract, ITankDataInfoContract).mTGSV = value
        End Set
    End Property

    Public Property mTOV As Decimal? Implements AddView.ITankHistoryAddInView.mTOV
        Get
            Return CType(_contract, ITankDataInfoContract).mTOV
        End Get
        Set(ByVal value As Decimal?)
            CType(_contract, ITankDataInfoContract).mTOV = value
        End Set
    End Property

    ''' <summary>
    ''' Unlike fSaveTime, this timestamp is read through the ITankDataInfoContract cast, so it is
    ''' subject to the same run-time cast requirement as the other measurement values.
    ''' </summary>
    Public Property mUpdateTime As Date Implements AddView.ITankHistoryAddInView.mUpdateTime
        Get
            Return CType(_contract, ITankDataInfoContract).mUpdateTime
        End Get
        Set(ByVal value As Date)
            CType(_contract, ITankDataInfoContract).mUpdateTime = value
        End Set
    End Property

    Public Property mVCF As Decimal? Implements AddView.ITankHistoryAddInView.mVCF
        Get
            Return CType(_contract, ITankDataInfoContract).mVCF
        End Get
        Set(ByVal value As Decimal?)
            CType(_contract, ITankDataInfoContract).mVCF = value
        End Set
    End Property

    Public Property mWaterLevel As Decimal? Implements AddView.ITankHistoryAddInView.mWaterLevel
        Get
            Return CType(_contract, ITankDataInfoContract).mWaterLevel
        End Get
        Set(ByVal value As Decimal?)
            CType(_contract, ITankDataInfoContract).mWaterLevel = value
        End Set
    End Property

    Public Property mWaterVolume As Decimal? Implements AddView.ITankHistoryAddInView.mWaterVolume
        Get
            Return CType(_contract, ITankDataInfoContract).mWaterVolume
        End Get
        Set(ByVal value As Decimal?)
            CType(_contract, ITankDataInfoContract).mWaterVolume = value
        End Set
    End Property

    Public Property mWeightInAir As Decimal? Implements AddView.ITankHistoryAddInView.mWeightInAir
        Get
            Return CType(_contract, ITankDataInfoContract).mWeightInAir
        End Get
        Set(ByVal value As Decimal?)
            CType(_contract, ITankDataInfoContract).mWeightInAir = value
        End Set
    End Property

    Public Property mWeightInVacuo As Decimal? Implements AddView.ITankHistoryAddInView.mWeightInVacuo
        Get
            Return CType(_contract, ITankDataInfoContract).mWeightInVacuo
        End Get
        Set(ByVal value As Decimal?)
            CType(_contract, ITankDataInfoContract).mWeightInVacuo = value
        End Set
    End Property

    ''' <summary>
    ''' The three user data fields are free text forwarded without checks on length or content. Each
    ''' one maps to the member of the same number on the contract.
    ''' </summary>
    Public Property fUserData1() As String Implements AddView.ITankHistoryAddInView.fUserData1
        Get
            Return CType(_contract, ITankDataInfoContract).fUserData1
        End Get
        Set(ByVal value As String)
            CType(_contract, ITankDataInfoContract).fUserData1 = value
        End Set
    End Property

    Public Property fUserData2() As String Implements AddView.ITankHistoryAddInView.fUserData2
        Get
            Return CType(_contract, ITankDataInfoContract).fUserData2
        End Get
        Set(ByVal value As String)
            CType(_contract, ITankDataInfoContract).fUserData2 = value
        End Set
    End Property

    Public Property fUserData3() As String Implements AddView.ITankHistoryAddInView.fUserData3
        Get
            Return CType(_contract, ITankDataInfoContract).fUserData3
        End Get
        Set(ByVal value As String)
            CType(_contract, ITankDataInfoContract).fUserData3 = value
        End Set
    End Property

    ''' <summary>
    ''' Nullable(Of Decimal) is the same type as Decimal?, so this behaves exactly like the other
    ''' nullable measurement properties, including passing Nothing through.
    ''' </summary>
    Public Property fTambient() As System.Nullable(Of [Decimal]) Implements AddView.ITankHistoryAddInView.fTambient
        Get
            Return CType(_contract, ITankDataInfoContract).fTambient
        End Get
        Set(ByVal value As System.Nullable(Of [Decimal]))
            CType(_contract, ITankDataInfoContract).fTambient = value
        End Set
    End Property
End Class
''' <summary>
''' The reverse adapter: it wraps an add-in's view object so it can be passed across the boundary as
''' an ITankHistoryContract. It holds no ContractHandle, because this object is itself the contract
''' that the other side will hold a lifetime token on through ContractBase.
''' </summary>
Public Class TankHistoryViewToContractAddInAdapter
    Inherits ContractBase
    Implements ITankHistoryContract
    ''' <summary>
    ''' The sole backing object. Every contract property reads and writes this view with no copy
    ''' kept here.
    ''' </summary>
    Dim _view As AddView.ITankHistoryAddInView
    ''' <summary>
    ''' The view is stored without a check. If Nothing is passed, construction succeeds, but the
    ''' first property access raises NullReferenceException.
    ''' </summary>
    Public Sub New(ByVal pView As AddView.ITankHistoryAddInView)
        _view = pView
    End Sub
    ''' <summary>
    ''' Friend accessor returning the same view instance passed in. It lets code in this assembly
    ''' recover the original view from the adapter instead of wrapping it again.
    ''' </summary>
    Friend Function getSourceView() As AddView.ITankHistoryAddInView
        Return _view
    End Function

    Public Property fAppGID As Guid Implements ITankHistoryContract.fAppGID
        Get
            Return _view.fAppGID
        End Get
        Set(ByVal value As Guid)
            _view.fAppGID = value
        End Set
    End Property

    ''' <summary>
    ''' Measurement values are reached by casting the view to AddView.ITankDataInfoAddInView on
    ''' every access. The object given to the constructor must implement that interface, or
    ''' InvalidCastException is raised at the first such get or set.
    ''' </summary>
    Public Property fGTOV As Decimal? Implements ITankHistoryContract.fGTOV
        Get
            Return CType(_view, AddView.ITankDataInfoAddInView).fGTOV
        End Get
        Set(ByVal value As Decimal?)
            CType(_view, AddView.ITankDataInfoAddInView).fGTOV = value
        End Set
    End Property

    Public Property fHYCorrectionVol As Decimal? Implements ITankHistoryContract.fHYCorrectionVol
        Get
            Return CType(_view, AddView.ITankDataInfoAddInView).fHYCorrectionVol
        End Get
        Set(ByVal value As Decimal?)
            CType(_view, AddView.ITankDataInfoAddInView).fHYCorrectionVol = value
        End Set
    End Property

    Public Property fMoistrue As Decimal? Implements ITankHistoryContract.fMoistrue
        Get
            Return CType(_view, AddView.ITankDataInfoAddInView).fMoistrue
        End Get
        Set(ByVal value As Decimal?)
            CType(_view, AddView.ITankDataInfoAddInView).fMoistrue = value
        End Set
    End Property

    Public Property fSaveTime As Date Implements ITankHistoryContract.fSaveTime
        Get
            Return _view.fSaveTime
        End Get
        Set(ByVal value As Date)
            _view.fSaveTime = value
        End Set
    End Property

    ''' <summary>
    ''' The view exposes an EMHistorySaveType, and the contract publishes it as Integer. Reading
    ''' yields the enum's underlying number; for example, a member with value 2 is sent as 2. On
    ''' set, the incoming Integer is converted back to the enum without checking that it names a
    ''' defined member.
    ''' </summary>
    Public Property fSaveType As Integer Implements ITankHistoryContract.fSaveType
        Get
            Return _view.fSaveType
        End Get
        Set(ByVal value As Integer)
            _view.fSaveType = value
        End Set
    End Property

    Public Property fVapourTem As Decimal? Implements ITankHistoryContract.fVapourTem
        Get
            Return CType(_view, AddView.ITankDataInfoAddInView).fVapourTem
        End Get
        Set(ByVal value As Decimal?)
            CType(_view, AddView.ITankDataInfoAddInView).fVapourTem = value
        End Set
    End Property

    Public Property mAvaiableProduct As Decimal? Implements ITankHistoryContract.mAvaiableProduct
        Get
            Return CType(_view, AddView.ITankDataInfoAddInView).mAvaiableProduct
        End Get
        Set(ByVal value As Decimal?)
            CType(_view, AddView.ITankDataInfoAddInView).mAvaiableProduct = value
        End Set
    End Property

    Public Property mAvaiableRoom As Decimal? Implements ITankHistoryContract.mAvaiableRoom
        Get
            Return CType(_view, AddView.ITankDataInfoAddInView).mAvaiableRoom
        End Get
        Set(ByVal value As Decimal?)
            CType(_view, AddView.ITankDataInfoAddInView).mAvaiableRoom = value
        End Set
    End Property

    Public Property mGOV As Decimal? Implements ITankHistoryContract.mGOV
        Get
            Return CType(_view, AddView.ITankDataInfoAddInView).mGOV
        End Get
        Set(ByVal value As Decimal?)
            CType(_view, AddView.ITankDataInfoAddInView).mGOV = value
        End Set
    End Property

    Public Property mGSV As Decimal? Implements ITankHistoryContract.mGSV
        Get
            Return CType(_view, AddView.ITankDataInfoAddInView).mGSV
        End Get
        Set(ByVal value As Decimal?)
            CType(_view, AddView.ITankDataInfoAddInView).mGSV = value
        End Set
    End Property

    Public Property mLevel As Decimal? Implements ITankHistoryContract.mLevel
        Get
            Return CType(_view, AddView.ITankDataInfoAddInView).mLevel
        End Get
        Set(ByVal value As Decimal?)
            CType(_view, AddView.ITankDataInfoAddInView).mLevel = value
        End Set
    End Property

    Public Property mNSV As Decimal? Implements ITankHistoryContract.mNSV
        Get
            Return CType(_view, AddView.ITankDataInfoAddInView).mNSV
        End Get
        Set(ByVal value As Decimal?)
            CType(_view, AddView.ITankDataInfoAddInView).mNSV = value
        End Set
    End Property

    Public Property mObsDensity As Decimal? Implements ITankHistoryContract.mObsDensity
        Get
            Return CType(_view, AddView.ITankDataInfoAddInView).mObsDensity
        End Get
        Set(ByVal value As Decimal?)
            CType(_view, AddView.ITankDataInfoAddInView).mObsDensity = value
        End Set
    End Property

    Public Property mObsTemperature As Decimal? Implements ITankHistoryContract.mObsTemperature
        Get
            Return CType(_view, AddView.ITankDataInfoAddInView).mObsTemperature
        End Get
        Set(ByVal value As Decimal?)
            CType(_view, AddView.ITankDataInfoAddInView).mObsTemperature = value
        End Set
    End Property

    Public Property mP1 As Decimal? Implements ITankHistoryContract.mP1
        Get
            Return CType(_view, AddView.ITankDataInfoAddInView).mP1
        End Get
        Set(ByVal value As Decimal?)
            CType(_view, AddView.ITankDataInfoAddInView).mP1 = value
        End Set
    End Property

    Public Property mP2 As Decimal? Implements ITankHistoryContract.mP2
        Get
            Return CType(_view, AddView.ITankDataInfoAddInView).mP2
        End Get
        Set(ByVal value As Decimal?)
            CType(_view, AddView.ITankDataInfoAddInView).mP2 = value
        End Set
    End Property

    Public Property mP3 As Decimal? Implements ITankHistoryContract.mP3
        Get
            Return CType(_view, AddView.ITankDataInfoAddInView).mP3
        End Get
        Set(ByVal value As Decimal?)
            CType(_view, AddView.ITankDataInfoAddInView).mP3 = value
        End Set
    End Property

    Public Property mProductIndex As Integer Implements ITankHistoryContract.mProductIndex
        Get
            Return CType(_view, AddView.ITankDataInfoAddInView).mProductIndex
        End Get
        Set(ByVal value As Integer)
            CType(_view, AddView.ITankDataInfoAddInView).mProductIndex = value
        End Set
    End Property

    Public Property mProductName As String Implements ITankHistoryContract.mProductName
        Get
            Return CType(_view, AddView.ITankDataInfoAddInView).mProductName
        End Get
        Set(ByVal value As String)
            CType(_view, AddView.ITankDataInfoAddInView).mProductName = value
        End Set
    End Property

    Public Property mRefDensity As Decimal? Implements ITankHistoryContract.mRefDensity
        Get
            Return CType(_view, AddView.ITankDataInfoAddInView).mRefDensity
        End Get
        Set(ByVal value As Decimal?)
            CType(_view, AddView.ITankDataInfoAddInView).mRefDensity = value
        End Set
    End Property

    ''' <summary>
    ''' Converted the same way as fSaveType. The EnumTankWorkState value leaves as its underlying
    ''' number, and any incoming Integer becomes that enum value unchecked.
    ''' </summary>
    Public Property mRunStatus As Integer Implements ITankHistoryContract.mRunStatus
        Get
            Return CType(_view, AddView.ITankDataInfoAddInView).mRunStatus
        End Get
        Set(ByVal value As Integer)
            CType(_view, AddView.ITankDataInfoAddInView).mRunStatus = value
        End Set
    End Property

    Public Property mTankGID As Guid Implements ITankHistoryContract.mTankGID
        Get
            Return CType(_view, AddView.ITankDataInfoAddInView).mTankGID
        End Get
        Set(ByVal value As Guid)
            CType(_view, AddView.ITankDataInfoAddInView).mTankGID = value
        End Set
    End Property

    Public Property mTankName As String Implements ITankHistoryContract.mTankName
        Get
            Return CType(_view, AddView.ITankDataInfoAddInView).mTankName
        End Get
        Set(ByVal value As String)
            CType(_view, AddView.ITankDataInfoAddInView).mTankName = value
        End Set
    End Property

    Public Property mTemperature As Decimal? Implements ITankHistoryContract.mTemperature
        Get
            Return CType(_view, AddView.ITankDataInfoAddInView).mTemperature
        End Get
        Set(ByVal value As Decimal?)
            CType(_view, AddView.ITankDataInfoAddInView).mTemperature = value
        End Set
    End Property

    Public Property mTGSV As Decimal? Implements ITankHistoryContract.mTGSV
        Get
            Return CType(_view, AddView.ITankDataInfoAddInView).mTGSV
        End Get
        Set(ByVal value As Decimal?)
            CType(_view, AddView.ITankDataInfoAddInView).mTGSV = value
        End Set
    End Property

    Public Property mTOV As Decimal? Implements ITankHistoryContract.mTOV
        Get
            Return CType(_view, AddView.ITankDataInfoAddInView).mTOV
        End Get
        Set(ByVal value As Decimal?)
            CType(_view, AddView.ITankDataInfoAddInView).mTOV = value
        End Set
    End Property

    ''' <summary>
    ''' Forwarded as a non-nullable Date through the tank-data cast, so the view's value, including
    ''' Date.MinValue, is returned as it is.
    ''' </summary>
    Public Property mUpdateTime As Date Implements ITankHistoryContract.mUpdateTime
        Get
            Return CType(_view, AddView.ITankDataInfoAddInView).mUpdateTime
        End Get
        Set(ByVal value As Date)
            CType(_view, AddView.ITankDataInfoAddInView).mUpdateTime = value
        End Set
    End Property

    Public Property mVCF As Decimal? Implements ITankHistoryContract.mVCF
        Get
            Return CType(_view, AddView.ITankDataInfoAddInView).mVCF
        End Get
        Set(ByVal value As Decimal?)
            CType(_view, AddView.ITankDataInfoAddInView).mVCF = value
        End Set
    End Property

    Public Property mWaterLevel As Decimal? Implements ITankHistoryContract.mWaterLevel
        Get
            Return CType(_view, AddView.ITankDataInfoAddInView).mWaterLevel
        End Get
        Set(ByVal value As Decimal?)
            CType(_view, AddView.ITankDataInfoAddInView).mWaterLevel = value
        End Set
    End Property

    Public Property mWaterVolume As Decimal? Implements ITankHistoryContract.mWaterVolume
        Get
            Return CType(_view, AddView.ITankDataInfoAddInView).mWaterVolume
        End Get
        Set(ByVal value As Decimal?)
            CType(_view, AddView.ITankDataInfoAddInView).mWaterVolume = value
        End Set
    End Property

    Public Property mWeightInAir As Decimal? Implements ITankHistoryContract.mWeightInAir
        Get
            Return CType(_view, AddView.ITankDataInfoAddInView).mWeightInAir
        End Get
        Set(ByVal value As Decimal?)
            CType(_view, AddView.ITankDataInfoAddInView).mWeightInAir = value
        End Set
    End Property

    Public Property mWeightInVacuo As Decimal? Implements ITankHistoryContract.mWeightInVacuo
        Get
            Return CType(_view, AddView.ITankDataInfoAddInView).mWeightInVacuo
        End Get
        Set(ByVal value As Decimal?)
            CType(_view, AddView.ITankDataInfoAddInView).mWeightInVacuo = value
        End Set
    End Property

    ''' <summary>
    ''' The user data strings pass straight to the view. Whatever the view stores is what the other
    ''' side reads back, including Nothing.
    ''' </summary>
    Public Property fUserData1() As String Implements ITankHistoryContract.fUserData1
        Get
            Return CType(_view, AddView.ITankDataInfoAddInView).fUserData1
        End Get
        Set(ByVal value As String)
            CType(_view, AddView.ITankDataInfoAddInView).fUserData1 = value
        End Set
    End Property

    Public Property fUserData2() As String Implements ITankHistoryContract.fUserData2
        Get
            Return CType(_view, AddView.ITankDataInfoAddInView).fUserData2
        End Get
        Set(ByVal value As String)
            CType(_view, AddView.ITankDataInfoAddInView).fUserData2 = value
        End Set
    End Property

    Public Property fUserData3() As String Implements ITankHistoryContract.fUserData3
        Get
            Return CType(_view, AddView.ITankDataInfoAddInView).fUserData3
        End Get
        Set(ByVal value As String)
            CType(_view, AddView.ITankDataInfoAddInView).fUserData3 = value
        End Set
    End Property

    ''' <summary>
    ''' Same nullable Decimal type as the other measurement properties. A missing ambient value
    ''' stays Nothing on the way through and is not replaced by zero.
    ''' </summary>
    Public Property fTambient() As System.Nullable(Of [Decimal]) Implements ITankHistoryContract.fTambient
        Get
            Return CType(_view, AddView.ITankDataInfoAddInView).fTambient
        End Get
        Set(ByVal value As System.Nullable(Of [Decimal]))
            CType(_view, AddView.ITankDataInfoAddInView).fTambient = value
        End Set
    End Property
End Class
