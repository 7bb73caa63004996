' Lets a tank data view object from the add-in side be handed across the add-in pipeline as the
' tank data contract. The class keeps no copy of any value: each contract getter reads the wrapped
' view and each setter writes straight into it, so both sides always see the same live state. The
' only conversion is the run status, which crosses the boundary as an Integer and is turned back
' into the shared enum on the way in. ContractBase supplies the IContract lifetime handling that
' pipeline callers use.
Imports System.AddIn.Pipeline

Imports DalnoLix.Contract

Imports ShareModule = DalnoLix.ShareModuleV201

Imports MB = DalnoLix.AddView

Public Class TankDataInfoViewToContractAddInAdapter
    Inherits System.AddIn.Pipeline.ContractBase
    Implements ITankDataInfoContract

    ''' <summary>
    ''' The one wrapped view. All property calls go to it, so it must be set by the constructor
    ''' before any property is touched.
    ''' </summary>
    Private _view As MB.ITankDataInfoAddInView

    ''' <summary>
    ''' Gives other adapter code in this assembly the original view back, so an object that comes
    ''' back across the pipeline can be unwrapped rather than wrapped a second time.
    ''' </summary>
    Friend Function getSourceView() As MB.ITankDataInfoAddInView
        Return _view
    End Function

    ''' <summary>
    ''' The view is stored as given, with no Nothing check here. A Nothing view is only noticed at
    ''' the first property access, which then fails.
    ''' </summary>
    Public Sub New(pView As MB.ITankDataInfoAddInView)
        _view = pView
    End Sub

    ''' <summary>
    ''' Each nullable Decimal property follows this pattern: the value passes through unchanged in
    ''' both directions, and Nothing stays Nothing, so "no reading" is kept distinct from zero.
    ''' </summary>
    Public Property fMoistrue() As Decimal? Implements ITankDataInfoContract.fMoistrue
        Get
            Return _view.fMoistrue
        End Get
        Set(ByVal value As Decimal?)
            _view.fMoistrue = value
        End Set
    End Property

    Public Property mAvaiableProduct() As Decimal? Implements ITankDataInfoContract.mAvaiableProduct
        Get
            Return _view.mAvaiableProduct
        End Get
        Set(ByVal value As Decimal?)
            _view.mAvaiableProduct = value
        End Set
    End Property

    Public Property mAvaiableRoom() As Decimal? Implements ITankDataInfoContract.mAvaiableRoom
        Get
            Return _view.mAvaiableRoom
        End Get
        Set(ByVal value As Decimal?)
            _view.mAvaiableRoom = value
        End Set
    End Property

    Public Property mGOV() As Decimal? Implements ITankDataInfoContract.mGOV
        Get
            Return _view.mGOV
        End Get
        Set(ByVal value As Decimal?)
            _view.mGOV = value
        End Set
    End Property

    Public Property mGSV() As Decimal? Implements ITankDataInfoContract.mGSV
        Get
            Return _view.mGSV
        End Get
        Set(ByVal value As Decimal?)
            _view.mGSV = value
        End Set
    End Property

    Public Property mLevel() As Decimal? Implements ITankDataInfoContract.mLevel
        Get
            Return _view.mLevel
        End Get
        Set(ByVal value As Decimal?)
            _view.mLevel = value
        End Set
    End Property

    Public Property mNSV() As Decimal? Implements ITankDataInfoContract.mNSV
        Get
            Return _view.mNSV
        End Get
        Set(ByVal value As Decimal?)
            _view.mNSV = value
        End Set
    End Property

    Public Property mObsDensity() As Decimal? Implements ITankDataInfoContract.mObsDensity
        Get
            Return _view.mObsDensity
        End Get
        Set(ByVal value As Decimal?)
            _view.mObsDensity = value
        End Set
    End Property

    Public Property mObsTemperature() As Decimal? Implements ITankDataInfoContract.mObsTemperature
        Get
            Return _view.mObsTemperature
        End Get
        Set(ByVal value As Decimal?)
            _view.mObsTemperature = value
        End Set
    End Property

    Public Property mP1() As Decimal? Implements ITankDataInfoContract.mP1
        Get
            Return _view.mP1
        End Get
        Set(ByVal value As Decimal?)
            _view.mP1 = value
        End Set
    End Property

    Public Property mP2() As Decimal? Implements ITankDataInfoContract.mP2
        Get
            Return _view.mP2
        End Get
        Set(ByVal value As Decimal?)
            _view.mP2 = value
        End Set
    End Property

    Public Property mP3() As Decimal? Implements ITankDataInfoContract.mP3
        Get
            Return _view.mP3
        End Get
        Set(ByVal value As Decimal?)
            _view.mP3 = value
        End Set
    End Property

    ''' <summary>
    ''' Unlike most members this is a plain Integer, so the contract cannot express "unset".
    ''' Whatever default the view holds, such as 0, is passed on as a real value.
    ''' </summary>
    Public Property mProductIndex() As Integer Implements ITankDataInfoContract.mProductIndex
        Get
            Return _view.mProductIndex
        End Get
        Set(ByVal value As Integer)
            _view.mProductIndex = value
        End Set
    End Property

    ''' <summary>
    ''' Strings are handed over as the same value the view returns. Nothing and empty strings both
    ''' pass through without any change.
    ''' </summary>
    Public Property mProductName() As String Implements ITankDataInfoContract.mProductName
        Get
            Return _view.mProductName
        End Get
        Set(ByVal value As String)
            _view.mProductName = value
        End Set
    End Property

    Public Property mRefDensity() As Decimal? Implements ITankDataInfoContract.mRefDensity
        Get
            Return _view.mRefDensity
        End Get
        Set(ByVal value As Decimal?)
            _view.mRefDensity = value
        End Set
    End Property

    ''' <summary>
    ''' The view holds this as a ShareModule.EnumTankWorkState value, but the contract exposes only
    ''' its underlying Integer. Neither side therefore needs to share the enum type itself.
    ''' </summary>
    Public Property mRunStatus() As Integer Implements ITankDataInfoContract.mRunStatus
        Get
            ' CInt gives the enum's numeric value. A member whose underlying value is 2 is read by
            ' the contract side as 2.
            Return CInt(_view.mRunStatus)
        End Get
        Set(ByVal value As Integer)
            ' CType on an enum does not check membership. An integer that matches no named member
            ' is still stored, and a later read returns that same number unchanged.
            _view.mRunStatus = CType(value, ShareModule.EnumTankWorkState)
        End Set
    End Property

    ''' <summary>
    ''' The Guid is a value type, so the caller gets its own copy of the identifier. Setting it
    ''' replaces the view's value outright.
    ''' </summary>
    Public Property mTankGID() As Guid Implements ITankDataInfoContract.mTankGID
        Get
            Return _view.mTankGID
        End Get
        Set(ByVal value As Guid)
            _view.mTankGID = value
        End Set
    End Property

    Public Property mTankName() As String Implements ITankDataInfoContract.mTankName
        Get
            Return _view.mTankName
        End Get
        Set(ByVal value As String)
            _view.mTankName = value
        End Set
    End Property

    Public Property mTemperature() As Decimal? Implements ITankDataInfoContract.mTemperature
        Get
            Return _view.mTemperature
        End Get
        Set(ByVal value As Decimal?)
            _view.mTemperature = value
        End Set
    End Property

    Public Property mTGSV() As Decimal? Implements ITankDataInfoContract.mTGSV
        Get
            Return _view.mTGSV
        End Get
        Set(ByVal value As Decimal?)
            _view.mTGSV = value
        End Set
    End Property

    Public Property mTOV() As Decimal? Implements ITankDataInfoContract.mTOV
        Get
            Return _view.mTOV
        End Get
        Set(ByVal value As Decimal?)
            _view.mTOV = value
        End Set
    End Property

    ''' <summary>
    ''' Date is passed unchanged, including its Kind, so no time-zone conversion happens in this
    ''' adapter.
    ''' </summary>
    Public Property mUpdateTime() As Date Implements ITankDataInfoContract.mUpdateTime
        Get
            Return _view.mUpdateTime
        End Get
        Set(ByVal value As Date)
            _view.mUpdateTime = value
        End Set
    End Property

    Public Property mVCF() As Decimal? Implements ITankDataInfoContract.mVCF
        Get
            Return _view.mVCF
        End Get
        Set(ByVal value As Decimal?)
            _view.mVCF = value
        End Set
    End Property

    Public Property mWaterLevel() As Decimal? Implements ITankDataInfoContract.mWaterLevel
        Get
            Return _view.mWaterLevel
        End Get
        Set(ByVal value As Decimal?)
            _view.mWaterLevel = value
        End Set
    End Property

    Public Property mWaterVolume() As Decimal? Implements ITankDataInfoContract.mWaterVolume
        Get
            Return _view.mWaterVolume
        End Get
        Set(ByVal value As Decimal?)
            _view.mWaterVolume = value
        End Set
    End Property

    Public Property mWeightInAir() As Decimal? Implements ITankDataInfoContract.mWeightInAir
        Get
            Return _view.mWeightInAir
        End Get
        Set(ByVal value As Decimal?)
            _view.mWeightInAir = value
        End Set
    End Property

    Public Property mWeightInVacuo() As Decimal? Implements ITankDataInfoContract.mWeightInVacuo
        Get
            Return _view.mWeightInVacuo
        End Get
        Set(ByVal value As Decimal?)
            _view.mWeightInVacuo = value
        End Set
    End Property

    ''' <summary>
    ''' The f-prefixed nullable Decimal members below are plain pass-throughs, the same as the
    ''' m-prefixed ones above.
    ''' </summary>
    Public Property fVapourTem() As Decimal? Implements ITankDataInfoContract.fVapourTem
        Get
            Return _view.fVapourTem
        End Get
        Set(ByVal value As Decimal?)
            _view.fVapourTem = value
        End Set
    End Property

    Public Property fGTOV() As Decimal? Implements ITankDataInfoContract.fGTOV
        Get
            Return _view.fGTOV
        End Get
        Set(ByVal value As Decimal?)
            _view.fGTOV = value
        End Set
    End Property

    Public Property fHYCorrectionVol() As Decimal? Implements ITankDataInfoContract.fHYCorrectionVol
        Get
            Return _view.fHYCorrectionVol
        End Get
        Set(ByVal value As Decimal?)
            _view.fHYCorrectionVol = value
        End Set
    End Property

    ''' <summary>
    ''' The three user data strings are stored on the view just as they arrive, with no trimming or
    ''' length check here.
    ''' </summary>
    Public Property fUserData1() As String Implements ITankDataInfoContract.fUserData1
        Get
            Return _view.fUserData1
        End Get
        Set(ByVal value As String)
            _view.fUserData1 = value
        End Set
    End Property

    Public Property fUserData2() As String Implements ITankDataInfoContract.fUserData2
        Get
            Return _view.fUserData2
        End Get
        Set(ByVal value As String)
            _view.fUserData2 = value
        End Set
    End Property

    Public Property fUserData3() As String Implements ITankDataInfoContract.fUserData3
        Get
            Return _view.fUserData3
        End Get
        Set(ByVal value As String)
            _view.fUserData3 = value
        End Set
    End Property

    ''' <summary>
    ''' The last pass-through member. A new contract member needs a matching property here for the
    ''' class to compile against ITankDataInfoContract.
    ''' </summary>
    Public Property fTambient() As Decimal? Implements ITankDataInfoContract.fTambient
        Get
            Return _view.fTambient
        End Get
        Set(ByVal value As Decimal?)
            _view.fTambient = value
        End Set
    End Property
End Class
