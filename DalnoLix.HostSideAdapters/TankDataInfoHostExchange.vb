' Carries a tank's live data record between the host and an add-in in both directions.
' TankDataInfoHostExchange is the entry point: its two shared functions turn a contract into a
' host view and a view into a contract. They return Nothing for Nothing, and they hand back the
' original object when asked to wrap one of this file's own adapters that lives in the same
' AppDomain. TankDataInfoContractToViewHostAdapter forwards each view member to the add-in's
' contract and keeps that contract alive with a ContractHandle, while
' TankDataInfoViewToContractHostAdapter forwards each contract member to a host view. Neither
' adapter caches values, so every get and set goes straight to the wrapped object.
Imports System.AddIn.Pipeline
Imports System.Runtime.Remoting

''' <summary>
''' Callers should use these functions rather than the constructors, because only the functions undo
''' a wrap. A view that has gone out as a contract and come back is returned as the same view
''' object, not as a wrapper around a wrapper.
''' </summary>
Public Class TankDataInfoHostExchange

    ''' <summary>
    ''' Picks one of three results: Nothing for Nothing, the original host view when the contract is
    ''' a local TankDataInfoViewToContractHostAdapter, and otherwise a new
    ''' TankDataInfoContractToViewHostAdapter around the contract.
    ''' </summary>
    Friend Shared Function contractToViewAdapter(pContract As DalnoLix.Contract.ITankDataInfoContract) As ITankDataInfoHostView
        ' Nothing maps to Nothing, so an absent data record stays absent on the host side instead
        ' of becoming a wrapper with no contract behind it.
        If pContract Is Nothing Then
            Return Nothing
        Else
            ' The AppDomain test runs first, and AndAlso stops there for a remoting proxy, since
            ' an object from another domain can never be this host's own adapter. The type test is
            ' exact equality, so a class derived from TankDataInfoViewToContractHostAdapter is not
            ' unwrapped and gets wrapped again instead.
            If RemotingServices.IsObjectOutOfAppDomain(pContract) = False AndAlso _
               pContract.GetType.Equals(GetType(TankDataInfoViewToContractHostAdapter)) Then
                ' Round-trip example: a host view V passed to viewToContractAdapter becomes
                ' contract C wrapping V. When C later comes back through this function, V itself
                ' is returned, so the host sees the same object and not a second layer that
                ' forwards to C and then on to V.
                Return DirectCast(pContract, TankDataInfoViewToContractHostAdapter).getSourceView
            Else
                ' A new wrapper is built on every call, with no cache. Two calls with the same
                ' contract therefore give two distinct view objects, each holding its own
                ' ContractHandle on that contract.
                Return New TankDataInfoContractToViewHostAdapter(pContract)
            End If
        End If
    End Function

    ''' <summary>
    ''' Mirror of contractToViewAdapter: Nothing gives Nothing, a local
    ''' TankDataInfoContractToViewHostAdapter gives back the contract it wraps, and any other view
    ''' is wrapped in a new TankDataInfoViewToContractHostAdapter.
    ''' </summary>
    Friend Shared Function viewToContractAdapter(pView As ITankDataInfoHostView) As DalnoLix.Contract.ITankDataInfoContract
        If pView Is Nothing Then
            Return Nothing
        Else
            ' Same order as above: a view object from another AppDomain is never unwrapped, and
            ' only the exact adapter type qualifies, not its subclasses.
            If RemotingServices.IsObjectOutOfAppDomain(pView) = False AndAlso _
               pView.GetType.Equals(GetType(TankDataInfoContractToViewHostAdapter)) Then
                ' Example: an add-in contract C that contractToViewAdapter turned into host view
                ' W, when passed back here, yields C again. The add-in therefore receives its own
                ' contract rather than a host-side wrapper forwarding to it.
                Return DirectCast(pView, TankDataInfoContractToViewHostAdapter).getSourceContract
            Else
                ' Each call creates a fresh adapter, so nothing ties repeated calls for one view
                ' to a single contract object.
                Return New TankDataInfoViewToContractHostAdapter(pView)
            End If
        End If
    End Function
End Class

''' <summary>
''' Gives the host a read-write ITankDataInfoHostView backed by an add-in contract. Every get reads
''' from the contract and every set writes to it, so this wrapper holds nothing itself except
''' fGrossWeight. Because contractToViewAdapter builds a fresh wrapper on each call, a gross weight
''' set on one wrapper is not seen through another wrapper over the same contract.
''' </summary>
Public Class TankDataInfoContractToViewHostAdapter
    Implements ITankDataInfoHostView

    ''' <summary>
    ''' The add-in-side object that every forwarded member reads and writes. It is set once in the
    ''' constructor and is also returned by getSourceContract for unwrapping.
    ''' </summary>
    Private _contract As DalnoLix.Contract.ITankDataInfoContract
    ''' <summary>
    ''' Holds the contract's lifetime token for as long as this wrapper exists. It is kept in a
    ''' field so the token is not released while the host still calls through _contract.
    ''' </summary>
    Private _handle As ContractHandle

    ''' <summary>
    ''' Used by TankDataInfoHostExchange.viewToContractAdapter to hand back this exact contract when
    ''' the wrapper returns to the add-in side. Friend keeps it within this assembly.
    ''' </summary>
    Friend Function getSourceContract() As DalnoLix.Contract.ITankDataInfoContract
        Return _contract
    End Function

    ''' <summary>
    ''' TankDataInfoHostExchange.contractToViewAdapter filters out Nothing before it reaches this
    ''' constructor.
    ''' </summary>
    Public Sub New(pContract As DalnoLix.Contract.ITankDataInfoContract)
        _contract = pContract
        _handle = New ContractHandle(pContract)
    End Sub


    ''' <summary>
    ''' The Nullable(Of Decimal) members pass HasValue = False through unchanged in both directions,
    ''' so an unmeasured value stays Nothing and is not turned into 0 here. Each get is a fresh call
    ''' on the contract, so two reads can differ if the add-in changes the value between them.
    ''' </summary>
    Property mAvaiableProduct() As System.Nullable(Of Decimal) Implements ITankDataInfoHostView.mAvaiableProduct
        Get
            Return _contract.mAvaiableProduct
        End Get
        Set(ByVal value As System.Nullable(Of Decimal))
            _contract.mAvaiableProduct = value
        End Set
    End Property
    Property mAvaiableRoom() As System.Nullable(Of Decimal) Implements ITankDataInfoHostView.mAvaiableRoom
        Get
            Return _contract.mAvaiableRoom
        End Get
        Set(ByVal value As System.Nullable(Of Decimal))
            _contract.mAvaiableRoom = value
        End Set
    End Property
    ''' <summary>
    ''' The host view names this member fGOV while the contract names it mGOV. The property keeps
    ''' the contract's name and binds to the view member through its Implements clause, so code
    ''' typed as ITankDataInfoHostView uses fGOV and code typed as this class uses mGOV.
    ''' </summary>
    Property mGOV() As System.Nullable(Of Decimal) Implements ITankDataInfoHostView.fGOV
        Get
            Return _contract.mGOV
        End Get
        Set(ByVal value As System.Nullable(Of Decimal))
            _contract.mGOV = value
        End Set
    End Property
    ''' <summary>
    ''' Same renaming as mGOV: the view's fGSV maps to the contract's mGSV.
    ''' </summary>
    Property mGSV() As System.Nullable(Of Decimal) Implements ITankDataInfoHostView.fGSV
        Get
            Return _contract.mGSV
        End Get
        Set(ByVal value As System.Nullable(Of Decimal))
            _contract.mGSV = value
        End Set
    End Property
    Property mLevel() As System.Nullable(Of Decimal) Implements ITankDataInfoHostView.mLevel
        Get
            Return _contract.mLevel
        End Get
        Set(ByVal value As System.Nullable(Of Decimal))
            _contract.mLevel = value
        End Set
    End Property
    Property mNSV() As System.Nullable(Of Decimal) Implements ITankDataInfoHostView.mNSV
        Get
            Return _contract.mNSV
        End Get
        Set(ByVal value As System.Nullable(Of Decimal))
            _contract.mNSV = value
        End Set
    End Property
    Property mObsDensity() As System.Nullable(Of Decimal) Implements ITankDataInfoHostView.mObsDensity
        Get
            Return _contract.mObsDensity
        End Get
        Set(ByVal value As System.Nullable(Of Decimal))
            _contract.mObsDensity = value
        End Set
    End Property
    Property mObsTemperature() As System.Nullable(Of Decimal) Implements ITankDataInfoHostView.mObsTemperature
        Get
            Return _contract.mObsTemperature
        End Get
        Set(ByVal value As System.Nullable(Of Decimal))
            _contract.mObsTemperature = value
        End Set
    End Property
    Property mP1() As System.Nullable(Of Decimal) Implements ITankDataInfoHostView.mP1
        Get
            Return _contract.mP1
        End Get
        Set(ByVal value As System.Nullable(Of Decimal))
            _contract.mP1 = value
        End Set
    End Property
    Property mP2() As System.Nullable(Of Decimal) Implements ITankDataInfoHostView.mP2
        Get
            Return _contract.mP2
        End Get
        Set(ByVal value As System.Nullable(Of Decimal))
            _contract.mP2 = value
        End Set
    End Property
    Property mP3() As System.Nullable(Of Decimal) Implements ITankDataInfoHostView.mP3
        Get
            Return _contract.mP3
        End Get
        Set(ByVal value As System.Nullable(Of Decimal))
            _contract.mP3 = value
        End Set
    End Property
    ''' <summary>
    ''' Unlike most numeric members here, this is a plain Integer, so it cannot carry Nothing. The
    ''' product index therefore has no way to be marked unknown across this boundary.
    ''' </summary>
    Property mProductIndex() As Integer Implements ITankDataInfoHostView.mProductIndex
        Get
            Return _contract.mProductIndex
        End Get
        Set(ByVal value As Integer)
            _contract.mProductIndex = value
        End Set
    End Property
    ''' <summary>
    ''' Strings pass through exactly as given, Nothing included, with no trimming or checks.
    ''' </summary>
    Property mProductName() As String Implements ITankDataInfoHostView.mProductName
        Get
            Return _contract.mProductName
        End Get
        Set(ByVal value As String)
            _contract.mProductName = value
        End Set
    End Property
    Property mRefDensity() As System.Nullable(Of Decimal) Implements ITankDataInfoHostView.mRefDensity
        Get
            Return _contract.mRefDensity
        End Get
        Set(ByVal value As System.Nullable(Of Decimal))
            _contract.mRefDensity = value
        End Set
    End Property
    ''' <summary>
    ''' The contract carries the run state as an Integer. The get converts it implicitly to
    ''' EnumTankWorkState and the set converts it back to Integer. The conversion does not check
    ''' membership, so a number with no matching EnumTankWorkState member passes through as that
    ''' number.
    ''' </summary>
    Property mRunStatus() As EnumTankWorkState Implements ITankDataInfoHostView.mRunStatus
        Get
            Return _contract.mRunStatus
        End Get
        Set(ByVal value As EnumTankWorkState)
            _contract.mRunStatus = value
        End Set
    End Property
    ''' <summary>
    ''' Guid is a value type, so the tank identifier is copied on each read and a caller cannot
    ''' change it in place. Only the setter writes a new identifier to the contract.
    ''' </summary>
    Property mTankGID() As System.Guid Implements ITankDataInfoHostView.mTankGID
        Get
            Return _contract.mTankGID
        End Get
        Set(ByVal value As System.Guid)
            _contract.mTankGID = value
        End Set
    End Property
    Property mTemperature() As System.Nullable(Of Decimal) Implements ITankDataInfoHostView.mTemperature
        Get
            Return _contract.mTemperature
        End Get
        Set(ByVal value As System.Nullable(Of Decimal))
            _contract.mTemperature = value
        End Set
    End Property
    Property mTGSV() As System.Nullable(Of Decimal) Implements ITankDataInfoHostView.mTGSV
        Get
            Return _contract.mTGSV
        End Get
        Set(ByVal value As System.Nullable(Of Decimal))
            _contract.mTGSV = value
        End Set
    End Property
    Property mTOV() As System.Nullable(Of Decimal) Implements ITankDataInfoHostView.mTOV
        Get
            Return _contract.mTOV
        End Get
        Set(ByVal value As System.Nullable(Of Decimal))
            _contract.mTOV = value
        End Set
    End Property
    ''' <summary>
    ''' Date is not nullable, so an update time always carries a value across this boundary.
    ''' </summary>
    Property mUpdateTime() As Date Implements ITankDataInfoHostView.mUpdateTime
        Get
            Return _contract.mUpdateTime
        End Get
        Set(ByVal value As Date)
            _contract.mUpdateTime = value
        End Set
    End Property
    Property mVCF() As System.Nullable(Of Decimal) Implements ITankDataInfoHostView.mVCF
        Get
            Return _contract.mVCF
        End Get
        Set(ByVal value As System.Nullable(Of Decimal))
            _contract.mVCF = value
        End Set
    End Property
    Property mWaterLevel() As System.Nullable(Of Decimal) Implements ITankDataInfoHostView.mWaterLevel
        Get
            Return _contract.mWaterLevel
        End Get
        Set(ByVal value As System.Nullable(Of Decimal))
            _contract.mWaterLevel = value
        End Set
    End Property
    Property mWaterVolume() As System.Nullable(Of Decimal) Implements ITankDataInfoHostView.mWaterVolume
        Get
            Return _contract.mWaterVolume
        End Get
        Set(ByVal value As System.Nullable(Of Decimal))
            _contract.mWaterVolume = value
        End Set
    End Property
    Property mWeightInAir() As System.Nullable(Of Decimal) Implements ITankDataInfoHostView.mWeightInAir
        Get
            Return _contract.mWeightInAir
        End Get
        Set(ByVal value As System.Nullable(Of Decimal))
            _contract.mWeightInAir = value
        End Set
    End Property
    Property mWeightInVacuo() As System.Nullable(Of Decimal) Implements ITankDataInfoHostView.mWeightInVacuo
        Get
            Return _contract.mWeightInVacuo
        End Get
        Set(ByVal value As System.Nullable(Of Decimal))
            _contract.mWeightInVacuo = value
        End Set
    End Property
    Property mTankName() As String Implements ITankDataInfoHostView.mTankName
        Get
            Return _contract.mTankName
        End Get
        Set(ByVal value As String)
            _contract.mTankName = value
        End Set
    End Property


    ''' <summary>
    ''' The f-prefixed members keep the same name on both sides, unlike fGOV and fGSV, and are
    ''' forwarded exactly like the m-prefixed ones.
    ''' </summary>
    Property fMoistrue() As System.Nullable(Of Decimal) Implements ITankDataInfoHostView.fMoistrue
        Get
            Return _contract.fMoistrue
        End Get
        Set(ByVal value As System.Nullable(Of Decimal))
            _contract.fMoistrue = value
        End Set
    End Property

    Property fVapourTem() As System.Nullable(Of Decimal) Implements ITankDataInfoHostView.fVapourTem
        Get
            Return _contract.fVapourTem
        End Get
        Set(ByVal value As System.Nullable(Of Decimal))
            _contract.fVapourTem = value
        End Set
    End Property

    Property fGTOV() As System.Nullable(Of Decimal) Implements ITankDataInfoHostView.fGTOV
        Get
            Return _contract.fGTOV
        End Get
        Set(ByVal value As System.Nullable(Of Decimal))
            _contract.fGTOV = value
        End Set
    End Property

    Property fHYCorrectionVol() As System.Nullable(Of Decimal) Implements ITankDataInfoHostView.fHYCorrectionVol
        Get
            Return _contract.fHYCorrectionVol
        End Get
        Set(ByVal value As System.Nullable(Of Decimal))
            _contract.fHYCorrectionVol = value
        End Set
    End Property

    ''' <summary>
    ''' The three fUserData strings are forwarded unchanged, and this adapter gives them no format
    ''' or meaning.
    ''' </summary>
    Property fUserData1() As String Implements ITankDataInfoHostView.fUserData1
        Get
            Return _contract.fUserData1
        End Get
        Set(ByVal value As String)
            _contract.fUserData1 = value
        End Set
    End Property

    Property fUserData2() As String Implements ITankDataInfoHostView.fUserData2
        Get
            Return _contract.fUserData2
        End Get
        Set(ByVal value As String)
            _contract.fUserData2 = value
        End Set
    End Property

    Property fUserData3() As String Implements ITankDataInfoHostView.fUserData3
        Get
            Return _contract.fUserData3
        End Get
        Set(ByVal value As String)
            _contract.fUserData3 = value
        End Set
    End Property

    ''' <summary>
    ''' This is the last member backed by the contract; the two members below are answered by this
    ''' adapter alone.
    ''' </summary>
    Property fTambient() As System.Nullable(Of Decimal) Implements ITankDataInfoHostView.fTambient
        Get
            Return _contract.fTambient
        End Get
        Set(ByVal value As System.Nullable(Of Decimal))
            _contract.fTambient = value
        End Set
    End Property
    ''' <summary>
    ''' The contract carries no gross weight and no level status: the weight stays with this view,
    ''' and the level counts as a common reading.
    ''' </summary>
    Property fGrossWeight As Decimal? Implements ITankDataInfoHostView.fGrossWeight
    Function getLevelStatus() As EMDataStatus Implements ITankDataInfoHostView.getLevelStatus
        Return EMDataStatus.commonStatus
    End Function
End Class
''' <summary>
''' Gives the add-in a read-write ITankDataInfoContract backed by a host view, forwarding every get
''' and set to the view at once. ContractBase supplies the IContract lifetime members the pipeline
''' needs. No ContractHandle is held because the wrapped object is a local view, not a contract.
''' </summary>
Public Class TankDataInfoViewToContractHostAdapter
    Inherits ContractBase
    Implements DalnoLix.Contract.ITankDataInfoContract

    ''' <summary>
    ''' The host view behind every member. It is also returned by getSourceView, so a round trip
    ''' ends at this object.
    ''' </summary>
    Private _view As ITankDataInfoHostView

    ''' <summary>
    ''' Called by TankDataInfoHostExchange.contractToViewAdapter to return the original view when
    ''' this adapter comes back to the host.
    ''' </summary>
    Friend Function getSourceView() As ITankDataInfoHostView
        Return _view
    End Function

    ''' <summary>
    ''' TankDataInfoHostExchange.viewToContractAdapter returns Nothing for Nothing before reaching
    ''' this constructor, so no check is made here.
    ''' </summary>
    Public Sub New(pView As ITankDataInfoHostView)
        _view = pView
    End Sub

    ''' <summary>
    ''' Member order differs from the other adapter; only the Implements clauses decide which
    ''' contract member each property fulfils.
    ''' </summary>
    Property fMoistrue() As System.Nullable(Of Decimal) Implements DalnoLix.Contract.ITankDataInfoContract.fMoistrue
        Get
            Return _view.fMoistrue
        End Get
        Set(ByVal value As System.Nullable(Of Decimal))
            _view.fMoistrue = value
        End Set
    End Property
    Property mAvaiableProduct() As System.Nullable(Of Decimal) Implements DalnoLix.Contract.ITankDataInfoContract.mAvaiableProduct
        Get
            Return _view.mAvaiableProduct
        End Get
        Set(ByVal value As System.Nullable(Of Decimal))
            _view.mAvaiableProduct = value
        End Set
    End Property
    Property mAvaiableRoom() As System.Nullable(Of Decimal) Implements DalnoLix.Contract.ITankDataInfoContract.mAvaiableRoom
        Get
            Return _view.mAvaiableRoom
        End Get
        Set(ByVal value As System.Nullable(Of Decimal))
            _view.mAvaiableRoom = value
        End Set
    End Property
    ''' <summary>
    ''' The contract's mGOV reads and writes the view's fGOV, reversing the renaming in
    ''' TankDataInfoContractToViewHostAdapter. A value the add-in sets as mGOV is therefore what
    ''' host code sees as fGOV.
    ''' </summary>
    Property mGOV() As System.Nullable(Of Decimal) Implements DalnoLix.Contract.ITankDataInfoContract.mGOV
        Get
            Return _view.fGOV
        End Get
        Set(ByVal value As System.Nullable(Of Decimal))
            _view.fGOV = value
        End Set
    End Property
    ''' <summary>
    ''' Likewise, mGSV forwards to the view's fGSV.
    ''' </summary>
    Property mGSV() As System.Nullable(Of Decimal) Implements DalnoLix.Contract.ITankDataInfoContract.mGSV
        Get
            Return _view.fGSV
        End Get
        Set(ByVal value As System.Nullable(Of Decimal))
            _view.fGSV = value
        End Set
    End Property
    Property mLevel() As System.Nullable(Of Decimal) Implements DalnoLix.Contract.ITankDataInfoContract.mLevel
        Get
            Return _view.mLevel
        End Get
        Set(ByVal value As System.Nullable(Of Decimal))
            _view.mLevel = value
        End Set
    End Property
    Property mNSV() As System.Nullable(Of Decimal) Implements DalnoLix.Contract.ITankDataInfoContract.mNSV
        Get
            Return _view.mNSV
        End Get
        Set(ByVal value As System.Nullable(Of Decimal))
            _view.mNSV = value
        End Set
    End Property
    Property mObsDensity() As System.Nullable(Of Decimal) Implements DalnoLix.Contract.ITankDataInfoContract.mObsDensity
        Get
            Return _view.mObsDensity
        End Get
        Set(ByVal value As System.Nullable(Of Decimal))
            _view.mObsDensity = value
        End Set
    End Property
    Property mObsTemperature() As System.Nullable(Of Decimal) Implements DalnoLix.Contract.ITankDataInfoContract.mObsTemperature
        Get
            Return _view.mObsTemperature
        End Get
        Set(ByVal value As System.Nullable(Of Decimal))
            _view.mObsTemperature = value
        End Set
    End Property
    Property mP1() As System.Nullable(Of Decimal) Implements DalnoLix.Contract.ITankDataInfoContract.mP1
        Get
            Return _view.mP1
        End Get
        Set(ByVal value As System.Nullable(Of Decimal))
            _view.mP1 = value
        End Set
    End Property
    Property mP2() As System.Nullable(Of Decimal) Implements DalnoLix.Contract.ITankDataInfoContract.mP2
        Get
            Return _view.mP2
        End Get
        Set(ByVal value As System.Nullable(Of Decimal))
            _view.mP2 = value
        End Set
    End Property
    Property mP3() As System.Nullable(Of Decimal) Implements DalnoLix.Contract.ITankDataInfoContract.mP3
        Get
            Return _view.mP3
        End Get
        Set(ByVal value As System.Nullable(Of Decimal))
            _view.mP3 = value
        End Set
    End Property
    Property mProductIndex() As Integer Implements DalnoLix.Contract.ITankDataInfoContract.mProductIndex
        Get
            Return _view.mProductIndex
        End Get
        Set(ByVal value As Integer)
            _view.mProductIndex = value
        End Set
    End Property
    Property mProductName() As String Implements DalnoLix.Contract.ITankDataInfoContract.mProductName
        Get
            Return _view.mProductName
        End Get
        Set(ByVal value As String)
            _view.mProductName = value
        End Set
    End Property
    Property mRefDensity() As System.Nullable(Of Decimal) Implements DalnoLix.Contract.ITankDataInfoContract.mRefDensity
        Get
            Return _view.mRefDensity
        End Get
        Set(ByVal value As System.Nullable(Of Decimal))
            _view.mRefDensity = value
        End Set
    End Property
    ''' <summary>
    ''' The view's EnumTankWorkState becomes an Integer for the add-in. Any Integer the add-in
    ''' writes is converted back without a range check, so a value with no matching member is stored
    ''' as that raw number.
    ''' </summary>
    Property mRunStatus() As Integer Implements DalnoLix.Contract.ITankDataInfoContract.mRunStatus
        Get
            Return _view.mRunStatus
        End Get
        Set(ByVal value As Integer)
            _view.mRunStatus = value
        End Set
    End Property
    Property mTankGID() As System.Guid Implements DalnoLix.Contract.ITankDataInfoContract.mTankGID
        Get
            Return _view.mTankGID
        End Get
        Set(ByVal value As System.Guid)
            _view.mTankGID = value
        End Set
    End Property

    Property mTankName() As String Implements DalnoLix.Contract.ITankDataInfoContract.mTankName
        Get
            Return _view.mTankName
        End Get
        Set(ByVal value As String)
            _view.mTankName = value
        End Set
    End Property
    Property mTemperature() As System.Nullable(Of Decimal) Implements DalnoLix.Contract.ITankDataInfoContract.mTemperature
        Get
            Return _view.mTemperature
        End Get
        Set(ByVal value As System.Nullable(Of Decimal))
            _view.mTemperature = value
        End Set
    End Property
    Property mTGSV() As System.Nullable(Of Decimal) Implements DalnoLix.Contract.ITankDataInfoContract.mTGSV
        Get
            Return _view.mTGSV
        End Get
        Set(ByVal value As System.Nullable(Of Decimal))
            _view.mTGSV = value
        End Set
    End Property
    Property mTOV() As System.Nullable(Of Decimal) Implements DalnoLix.Contract.ITankDataInfoContract.mTOV
        Get
            Return _view.mTOV
        End Get
        Set(ByVal value As System.Nullable(Of Decimal))
            _view.mTOV = value
        End Set
    End Property
    Property mUpdateTime() As Date Implements DalnoLix.Contract.ITankDataInfoContract.mUpdateTime
        Get
            Return _view.mUpdateTime
        End Get
        Set(ByVal value As Date)
            _view.mUpdateTime = value
        End Set
    End Property
    Property mVCF() As System.Nullable(Of Decimal) Implements DalnoLix.Contract.ITankDataInfoContract.mVCF
        Get
            Return _view.mVCF
        End Get
        Set(ByVal value As System.Nullable(Of Decimal))
            _view.mVCF = value
        End Set
    End Property
    Property mWaterLevel() As System.Nullable(Of Decimal) Implements DalnoLix.Contract.ITankDataInfoContract.mWaterLevel
        Get
            Return _view.mWaterLevel
        End Get
        Set(ByVal value As System.Nullable(Of Decimal))
            _view.mWaterLevel = value
        End Set
    End Property
    Property mWaterVolume() As System.Nullable(Of Decimal) Implements DalnoLix.Contract.ITankDataInfoContract.mWaterVolume
        Get
            Return _view.mWaterVolume
        End Get
        Set(ByVal value As System.Nullable(Of Decimal))
            _view.mWaterVolume = value
        End Set
    End Property
    Property mWeightInAir() As System.Nullable(Of Decimal) Implements DalnoLix.Contract.ITankDataInfoContract.mWeightInAir
        Get
            Return _view.mWeightInAir
        End Get
        Set(ByVal value As System.Nullable(Of Decimal))
            _view.mWeightInAir = value
        End Set
    End Property
    Property mWeightInVacuo() As System.Nullable(Of Decimal) Implements DalnoLix.Contract.ITankDataInfoContract.mWeightInVacuo
        Get
            Return _view.mWeightInVacuo
        End Get
        Set(ByVal value As System.Nullable(Of Decimal))
            _view.mWeightInVacuo = value
        End Set
    End Property


    Property fVapourTem() As System.Nullable(Of Decimal) Implements DalnoLix.Contract.ITankDataInfoContract.fVapourTem
        Get
            Return _view.fVapourTem
        End Get
        Set(ByVal value As System.Nullable(Of Decimal))
            _view.fVapourTem = value
        End Set
    End Property

    Property fGTOV() As System.Nullable(Of Decimal) Implements DalnoLix.Contract.ITankDataInfoContract.fGTOV
        Get
            Return _view.fGTOV
        End Get
        Set(ByVal value As System.Nullable(Of Decimal))
            _view.fGTOV = value
        End Set
    End Property

    Property fHYCorrectionVol() As System.Nullable(Of Decimal) Implements DalnoLix.Contract.ITankDataInfoContract.fHYCorrectionVol
        Get
            Return _view.fHYCorrectionVol
        End Get
        Set(ByVal value As System.Nullable(Of Decimal))
            _view.fHYCorrectionVol = value
        End Set
    End Property

    Property fUserData1() As String Implements DalnoLix.Contract.ITankDataInfoContract.fUserData1
        Get
            Return _view.fUserData1
        End Get
        Set(ByVal value As String)
            _view.fUserData1 = value
        End Set
    End Property

    Property fUserData2() As String Implements DalnoLix.Contract.ITankDataInfoContract.fUserData2
        Get
            Return _view.fUserData2
        End Get
        Set(ByVal value As String)
            _view.fUserData2 = value
        End Set
    End Property

    Property fUserData3() As String Implements DalnoLix.Contract.ITankDataInfoContract.fUserData3
        Get
            Return _view.fUserData3
        End Get
        Set(ByVal value As String)
            _view.fUserData3 = value
        End Set
    End Property

    ''' <summary>
    ''' This is the last member: the view's fGrossWeight and getLevelStatus have no counterpart in
    ''' this adapter, so neither value reaches the add-in through it.
    ''' </summary>
    Property fTambient() As System.Nullable(Of Decimal) Implements DalnoLix.Contract.ITankDataInfoContract.fTambient
        Get
            Return _view.fTambient
        End Get
        Set(ByVal value As System.Nullable(Of Decimal))
            _view.fTambient = value
        End Set
    End Property
End Class
